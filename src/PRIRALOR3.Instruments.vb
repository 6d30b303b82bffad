' Polls up to four measurement channels and drives a calibration power supply, all over GPIB
' through the VISA COM library. ReadValues visits channels 1 to 4 in order. Each enabled channel
' selects a meter session and front terminal, triggers a reading, and stores it scaled by one
' million with an optional sign flip. After each channel it records the seconds elapsed since that
' channel's start time. Init_Calib opens and resets the multimeter and supply sessions and
' classifies the supply model into APPARATUS; StopCalib later uses that same Power session to
' switch the output off.
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PRIRALOR3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub ReadValues()'Read actual values from Fluke Multimeter
        ' Int16 multiplier applied to the Double from Val, so each stored value keeps the
        ' reading's magnitude and only changes sign.
        Dim sign As Int16
        ' Any error in the sweep jumps to label 10, reports error 2 and abandons the rest of the
        ' sweep. Channels already read keep their new values, while later channels keep old values
        ' and old time stamps.
        On Error GoTo 10
        ' With Flag_1 False, CurrentVal1 keeps its previous value, but Time1 below is still
        ' refreshed.
        If Flag_1 = True Then
            ' "Ch1" routes this channel to front terminal 1, and any other text routes it to
            ' FRON2. COMMS_1 then picks Equip1 or Equip2.
            If Setup.Ch1.Text = "Ch1" Then
                ' The session for channel 1 is Equip1 when COMMS_1 equals COMM1, and Equip2
                ' otherwise.
                If COMMS_1 = COMM1 Then
                    Equip1.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    ' Only the exact text "YES" negates the reading; any other text, including
                    ' empty, keeps it positive.
                    If Setup.Endo1.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    ' The 50 ms pause separates the terminal switch from the READ? query. Each
                    ' enabled channel adds at least this delay to the sweep.
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    ' Val parses the leading numeric text of the reply, so a reply of 1.5E-06 with
                    ' sign -1 gives 1.5e-6 * 1000000 * -1 = -1.5. A non-numeric reply yields 0
                    ' rather than an error.
                    CurrentVal1 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    If Setup.Endo1.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal1 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            Else
                If COMMS_1 = COMM1 Then
                    Equip1.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo1.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    CurrentVal1 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo1.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal1 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            End If
        End If
        ' DateDiff "s" counts whole seconds, so Start_1 at 10:00:00 and now at 10:02:05 gives
        ' Time1 = 125. The value is taken after channel 1's read finishes.
        Curr_Exp = Now()
        Time1 = DateDiff("s", Start_1, Curr_Exp)
        ' Channel 2 repeats the pattern with Ch2, Endo2 and COMM2, filling CurrentVal2 and Time2.
        If Flag_2 = True Then
            If Setup.Ch2.Text = "Ch1" Then
                ' The session choice here still reads COMMS_1, compared against COMM2.
                If COMMS_1 = COMM2 Then
                    Equip1.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    If Setup.Endo2.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    CurrentVal2 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    If Setup.Endo2.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal2 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            Else
                If COMMS_1 = COMM2 Then
                    Equip1.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo2.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    CurrentVal2 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo2.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal2 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            End If
        End If
        Curr_Exp = Now()
        Time2 = DateDiff("s", Start_2, Curr_Exp)
        ' Channel 3 uses Ch3, Endo3 and COMM3 in the same way.
        If Flag_3 = True Then
            If Setup.Ch3.Text = "Ch1" Then
                If COMMS_1 = COMM3 Then
                    Equip1.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    If Setup.Endo3.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    CurrentVal3 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    If Setup.Endo3.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal3 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            Else
                If COMMS_1 = COMM3 Then
                    Equip1.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo3.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    CurrentVal3 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo3.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal3 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            End If
        End If
        Curr_Exp = Now()
        Time3 = DateDiff("s", Start_3, Curr_Exp)
        ' Channel 4 uses Ch4, Endo4 and COMM4 and is the last channel read in each sweep.
        If Flag_4 = True Then
            If Setup.Ch4.Text = "Ch1" Then
                If COMMS_1 = COMM4 Then
                    Equip1.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    If Setup.Endo4.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    CurrentVal4 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON1", True)  'if otherwise FRON2
                    If Setup.Endo4.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal4 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            Else
                If COMMS_1 = COMM4 Then
                    Equip1.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo4.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip1.WriteString("READ?", True)
                    CurrentVal4 = Val(Equip1.ReadString) * 1000000 * sign
                Else : Equip2.WriteString("ROUT:TERM FRON2", True)
                    If Setup.Endo4.Text = "YES" Then
                        sign = -1
                    Else
                        sign = 1
                    End If
                    Thread.Sleep(50)
                    Equip2.WriteString("READ?", True)
                    CurrentVal4 = Val(Equip2.ReadString) * 1000000 * sign
                End If
            End If
        End If
        Curr_Exp = Now()
        Time4 = DateDiff("s", Start_4, Curr_Exp)
        ' Keeps the success path from falling through into the error report.
        Exit Sub
10: BroadCast_Error(2)
    End Sub


    ''' <summary>
    ''' Builds fresh VISA sessions on each call. This routine has no error handler, so a bad address
    ''' or missing instrument raises to the caller.
    ''' </summary>
    Sub Init_Calib()
        ioPower = New Ivi.Visa.Interop.ResourceManager
        Power = New Ivi.Visa.Interop.FormattedIO488
        iopotencial = New Ivi.Visa.Interop.ResourceManager
        potencial = New Ivi.Visa.Interop.FormattedIO488
        Dim Textinit As String
        ' Int truncates the numeric address text, so "22" gives GPIB0::22::INSTR. Non-numeric text
        ' throws here.
        Textinit = "GPIB0::" & Int(Setup.MULTCOM.Text) & "::INSTR"
        potencial.IO = iopotencial.Open(Textinit)
        ' Each read or write on this session fails after 2000 ms instead of waiting indefinitely.
        potencial.IO.Timeout = 2000
        potencial.IO.Clear()
        potencial.WriteString("*RST", True)
        ' Sets the meter to DC voltage with automatic range and default resolution after the
        ' reset.
        potencial.WriteString("CONF:VOLT:DC AUTO,DEF", True)
        Textinit = "GPIB0::" & Int(Setup.DCCOM.Text) & "::INSTR"
        Power.IO = ioPower.Open(Textinit)
        Power.IO.Timeout = 2000
        Power.WriteString("*RST", True)
        ' An IEEE 488.2 *IDN? reply is comma-separated fields with the model second, which is why
        ' index 1 is tested below. A reply without a comma throws an index error.
        Power.WriteString("*IDN?", True)
        Dim POWER_Model As String
        Dim sResponseArray() As String
        POWER_Model = Power.ReadString
        sResponseArray = POWER_Model.Split(New Char() {","c})
        ' The match is exact, so the first model code gives 1, the second gives 2, and any other
        ' reply gives 3.
        If sResponseArray(1) = "E3642A" Then
            APPARATUS = 1
        ElseIf sResponseArray(1) = "6611C" Then
            APPARATUS = 2
        Else : APPARATUS = 3
        End If
    End Sub
    Sub StopCalib()
        ' A failure is reported as error 4 and the next step runs, so the calibration still stops
        ' when OUTPUT OFF fails.
        On Error GoTo 10
        ' The supply output is switched off before the timer and interface state are reset.
        Power.WriteString("OUTPUT OFF", True)
        Calib_Timer.Enabled = False
        CalibRun = False
        ' Only the panel matching CalibrationChannel returns to its idle images; a value outside 1
        ' to 4 resets none of them.
        If CalibrationChannel = 1 Then
            Light1.Image = My.Resources.botton_ok
            RunCalib1.Image = My.Resources.Start
        End If
        If CalibrationChannel = 2 Then
            Light2.Image = My.Resources.botton_ok
            RunCalib2.Image = My.Resources.Start
        End If
        If CalibrationChannel = 3 Then
            Light3.Image = My.Resources.botton_ok
            RunCalib3.Image = My.Resources.Start
        End If
        If CalibrationChannel = 4 Then
            Light4.Image = My.Resources.botton_ok
            RunCalib4.Image = My.Resources.Start
        End If
        ' OldCalibNumber is set before Settings_Calib runs, so that routine sees the current
        ' calibration number as the old one.
        OldCalibNumber = Current_Calib_Number
        Settings_Calib()
        Exit Sub
10:
        BroadCast_Error(4)
        ' Execution continues at the line after the failure. Each further failing line reports
        ' error 4 again, so several reports can appear.
        Resume Next
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' Closes the form, which leads to the Dispose override below.
        Me.Close()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are released only on an explicit dispose. The Finally block
            ' ensures the base form is disposed even if that release throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
