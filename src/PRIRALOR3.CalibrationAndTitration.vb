Partial Public Class PRIRALOR3
    Inherits System.Windows.Forms.Form

#Region "Calibration"
    ''' <summary>
    ''' This subroutine is related with the Calib_Timer that performs the calibration procedure in all 4 channels.
    ''' 4 states of calibration:
    ''' Calib_State=Non Calibration
    ''' Calib_State=1 START CALIBRATION ->FORE waiting for stabilization 
    ''' Calib_State=2 PERFORMINC THE CALIBRATION -> Main measure  
    ''' Calib_State=3 STOP CALIBRATION PERIOD -> AFTER wait for the calibration 
    ''' 
    ''' </summary>
    Sub Calib_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calib_Timer.Tick

        'We assume that when an error occurs in this subroutine the user will notice the problem and intermedite.
        On Error GoTo SomethingWentWrong


        'Schedule option 1 - FROC for the calibration
        If Calib_State = 1 Then 'SCHEDULE FORE CALIBRATION

            'This code was included to prevent problems with midnigth when day changes, it uses the difference in seconds.
            Current_time = DateDiff("s", Start_Calib, Now)

            ToolStripStatusLabel8.Text = "-"
            ToolStripStatusLabel10.Text = "-"

            ' Fore is in minutes and Current_time in seconds. Fore = 5 starts the heating once
            ' more than 300 s have passed.
            If Current_time > Fore * 60 Then
                'Reset data to clear status of power supply

                Power.WriteString("*RST")
                ' After the reset, the status registers are cleared and the service-request and
                ' event-status enables are zeroed.
                Power.WriteString("*CLS")
                Power.WriteString("STATus:PRESet")
                Power.WriteString("*SRE 0")
                Power.WriteString("*ESE 0")

                If APPARATUS = 2 Then
                    ' For APPARATUS 2 the supply sweeps 1024 points at 15 µs, about 15.4 ms per
                    ' current measurement, on the lowest current range.
                    Power.WriteString("SENS:SWE:POIN 1024")
                    Power.WriteString("SENS:SWE:TINT 15E-6")
                    Power.WriteString("SENS:CURR:RANG MIN")
                End If


                'Generate a random voltage from Volt_i to Volt and send it to the power supply.
                ' The bounds are divided by 1000 to get volts. A value of 1500 from GetRandom
                ' sends VOLT 1.5.
                Dim calibVolt As Double = GetRandom(Volt_i, Volt) / 1000

                'Send voltage 
                Power.WriteString("VOLT " & calibVolt)

                Power.WriteString("OUTPUT ON")

                PointCal = 0
                ' The state blocks are separate Ifs, not ElseIf, so switching to 2 here lets the
                ' block below take the first reading in this same tick, just after the output
                ' turns on.
                Calib_State = 2

                ' Restarting Start_Calib makes TimeCalib count from the moment the output turns
                ' on.
                Start_Calib = Now 'To save the start of the calibration

                If CalibrationChannel = 1 Then
                    EventCount_1 = EventCount_1 + 1
                    Events_1.Items.Add(CStr(EventCount_1) + ":  TIME = " + CStr(Time1) + "s: CALIBRATION STARTED.")
                    Events_1.SelectedIndex = Events_1.Items.Count - 1
                ElseIf CalibrationChannel = 2 Then
                    EventCount_2 = EventCount_2 + 1
                    Events_2.Items.Add(CStr(EventCount_2) + ":  TIME = " + CStr(Time2) + "s: CALIBRATION STARTED")
                    Events_2.SelectedIndex = Events_2.Items.Count - 1
                ElseIf CalibrationChannel = 3 Then
                    EventCount_3 = EventCount_3 + 1
                    Events_3.Items.Add(CStr(EventCount_3) + ":  TIME = " + CStr(Time3) + "s: CALIBRATION STARTED")
                    Events_3.SelectedIndex = Events_3.Items.Count - 1
                ElseIf CalibrationChannel = 4 Then
                    EventCount_4 = EventCount_4 + 1
                    Events_4.Items.Add(CStr(EventCount_4) + ":  TIME = " + CStr(Time4) + "s: CALIBRATION STARTED")
                    Events_4.SelectedIndex = Events_4.Items.Count - 1
                End If

            End If
        End If


        'Schedule Option 2 - Main for the calibration 
        If Calib_State = 2 Then 'CALIBRATION RUNNING

            ' Both readings go to the next slot, and PointCal advances only once they have arrived,
            ' so samples fill the arrays from index 1 and a failed read leaves no half-filled slot.
            potencial.WriteString("READ?") 'Read the Voltage

            ' Val returns 0 for text that does not start with a number, so a bad reply is stored
            ' as 0 rather than raising.
            VoltCalib(PointCal + 1) = Val(potencial.ReadString)

            Curr_Calib = Now

            If APPARATUS = 2 Then
                Power.WriteString("MEASure:CURRENT?") 'Measures the current also MEAS:VOLT?
            Else
                Power.WriteString("MEASure:CURRENT?") 'Measures the current
            End If

            CurrCalib(PointCal + 1) = Val(Power.ReadString)
            PointCal = PointCal + 1
            ' DateDiff("s") gives whole seconds, which is why repeated times can occur.
            TimeCalib(PointCal) = DateDiff("s", Start_Calib, Curr_Calib)

            'If repeat point the time 2 points the same time fix
            If TimeCalib(PointCal) = TimeCalib(PointCal - 1) And PointCal <> 1 Then
                ' When two readings land in the same whole second, the new one is averaged into
                ' the previous slot and PointCal steps back, so each second keeps one point. For
                ' example, 0.010 A and 0.012 A both at t = 5 s are stored as 0.011 A.
                PointCal = PointCal - 1
                CurrCalib(PointCal) = (CurrCalib(PointCal) + CurrCalib(PointCal + 1)) / 2
                VoltCalib(PointCal) = (VoltCalib(PointCal) + VoltCalib(PointCal + 1)) / 2
            End If


            ' Readings in V and A are shown ×1000 with one decimal, so 0.0123 is shown as 12.3.
            ToolStripStatusLabel8.Text = FormatNumber(VoltCalib(PointCal) * 1000, 1)
            ToolStripStatusLabel10.Text = FormatNumber(CurrCalib(PointCal) * 1000, 1)

            'End of calibration checking
            If Main * 60 < TimeCalib(PointCal) Then 'End of calibration

                'SENDS THE COMMAND TO THE POWER SUPPLY
                Power.WriteString("OUTPUT OFF")

                ' The output is switched off before saving and integrating, so the heating stops
                ' at the last stored point.
                Save_Calib()

                ' The Heat/J lines below print Area, so this call must come before them.
                Area_Calculator()

                If CalibrationChannel = 1 Then
                    EventCount_1 = EventCount_1 + 1
                    Events_1.Items.Add(CStr(EventCount_1) + ":  TIME = " + CStr(Time1) + "s: CALIBRATION FINISHED.")
                    Events_1.SelectedIndex = Events_1.Items.Count - 1

                    EventCount_1 = EventCount_1 + 1
                    Events_1.Items.Add(CStr(EventCount_1) + ":  TIME = " + CStr(Time1) + "s: Heat/J = " + CStr(Area))
                    Events_1.SelectedIndex = Events_1.Items.Count - 1
                End If
                If CalibrationChannel = 2 Then
                    EventCount_2 = EventCount_2 + 1
                    Events_2.Items.Add(CStr(EventCount_2) + ":  TIME = " + CStr(Time2) + "s: CALIBRATION FINISHED")
                    Events_2.SelectedIndex = Events_2.Items.Count - 1


                    EventCount_2 = EventCount_2 + 1
                    Events_2.Items.Add(CStr(EventCount_2) + ":  TIME = " + CStr(Time2) + "s: Heat/J = " + CStr(Area))
                    Events_2.SelectedIndex = Events_2.Items.Count - 1
                End If
                If CalibrationChannel = 3 Then
                    EventCount_3 = EventCount_3 + 1
                    Events_3.Items.Add(CStr(EventCount_3) + ":  TIME = " + CStr(Time3) + "s: CALIBRATION FINISHED")
                    Events_3.SelectedIndex = Events_3.Items.Count - 1


                    EventCount_3 = EventCount_3 + 1
                    Events_3.Items.Add(CStr(EventCount_3) + ":  TIME = " + CStr(Time3) + "s: Heat/J = " + CStr(Area))
                    Events_3.SelectedIndex = Events_3.Items.Count - 1
                End If
                If CalibrationChannel = 4 Then
                    EventCount_4 = EventCount_4 + 1
                    Events_4.Items.Add(CStr(EventCount_4) + ":  TIME = " + CStr(Time4) + "s: CALIBRATION FINISHED")


                    EventCount_4 = EventCount_4 + 1
                    Events_4.Items.Add(CStr(EventCount_4) + ":  TIME = " + CStr(Time4) + "s: Heat/J = " + CStr(Area))
                    Events_4.SelectedIndex = Events_4.Items.Count - 1
                End If
                ' Because the state-3 block follows, it also runs in this tick, with Current_time
                ' near 0.
                Calib_State = 3
                Start_Calib = Now
            End If
        End If

        'Schedule Option 3 - AFTER FOR THE CALIBRATION
        If Calib_State = 3 Then 'SCHEDULE AFTER CALIBRATION

            Current_time = DateDiff("s", Start_Calib, Now)

            ToolStripStatusLabel8.Text = "-"
            ToolStripStatusLabel10.Text = "-"

            ' After is in minutes, like Fore and Main.
            If After * 60 < Current_time Then
                'Start another calibration

                Current_Calib_Number = Current_Calib_Number + 1

                ' Another cycle starts while Current_Calib_Number does not exceed NumCal.
                If Not (Current_Calib_Number > NumCal) Then
                    Calib_State = 1
                    Start_Calib = Now
                Else

                    Calib_Timer.Enabled = False
                    CalibRun = False 'add to indicate that we are no longer running calibrations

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

                    Settings_Calib()

                End If
            End If
        End If

        ' Running is cleared on both the normal and the error exit.
        Running = False

        Exit Sub

SomethingWentWrong:
        ' Calib_State and Calib_Timer are left unchanged, so the next tick resumes the same state.
        BroadCast_Error(4)
        Running = False

    End Sub

    Private Sub RunTrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunTrit.Click

        ' Any click that does not start a titration, including one while data collection is off,
        ' takes the stop path.
        If RunningTrit = False And DataCollectTimer.Enabled = True Then 'Start titration
            ' Int truncates the text, so "10.7" becomes 10. Both boxes are checked before anything
            ' is saved, so non-numeric text starts nothing.
            Try
                Dim Values = {CInt(Int(Trit_Interval.Text)), CInt(Int(NumAdd.Text))}
            Catch
                MsgBox("Titration interval and additions must be numbers!", MsgBoxStyle.Critical)
                Exit Sub
            End Try
            'Save configuration
            SaveSetting("MyApp", "TIT", "TitInt", CStr(Int(Trit_Interval.Text)))
            TitInt = CInt(Int(Trit_Interval.Text))
            Trit_Interval.Enabled = False

            SaveSetting("MyApp", "TIT", "Adds", CStr(Int(NumAdd.Text)))
            Adds = CInt(Int(NumAdd.Text))
            NumAdd.Enabled = False

            SaveSetting("MyApp", "TIT", "Trit_Opt1", Trit_Opt1.Text)
            SaveSetting("MyApp", "TIT", "Trit_Opt2", Trit_Opt2.Text)
            SaveSetting("MyApp", "TIT", "Trit_Opt3", Trit_Opt3.Text)
            SaveSetting("MyApp", "TIT", "Trit_Opt4", Trit_Opt4.Text)

            RunTrit.Image = My.Resources._Stop

            StartTit = Now
            TimerTit.Enabled = True 'Starts addition schedule
            RunningTrit = True
            ' TargetTime is in seconds since StartTit, so the first addition comes once more than
            ' TitInt seconds have passed.
            TargetTime = TitInt

        Else 'Stop titration

            Trit_Interval.Enabled = True
            NumAdd.Enabled = True

            TimerTit.Enabled = False

            RunTrit.Image = My.Resources.Start

            RunningTrit = False

        End If
    End Sub


    'Code to add solvent
    Private Sub TimerTit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTit.Tick

        Dim Time_elapsed

        Dim Flag_String As String

        On Error GoTo SomethingWentWrong

        Time_elapsed = DateDiff("s", StartTit, Now)

        If Time_elapsed > TargetTime Then 'Add schedule

            Sp.WriteLine("A" & vbCr)
            ' ReadLine waits until Sp.NewLine arrives or ReadTimeout expires. It strips only
            ' NewLine, so with the default LF a reply of "OK" CR LF reads as "OK" CR, which is
            ' what the check below expects.
            Flag_String = Sp.ReadLine()


            If Flag_String = "OK" & vbCr Then ' We sucessfully sent Addition command and we confirmed that the pump is available.

                'Register the event. Solvent added
                If Trit_Opt1.Text = "Yes" And Flag_1 = True Then
                    EventCount_1 = EventCount_1 + 1
                    ' The addition number counts up while Adds counts down. With NumAdd = 5, the
                    ' first addition (Adds = 5) is Nº1 and the last (Adds = 1) is Nº5. NumAdd is
                    ' disabled during the run, so its text stays fixed.
                    Events_1.Items.Add(CStr(EventCount_1) + ":  TIME = " + CStr(Time1) + "s: SOLVENT ADDED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_1.SelectedIndex = Events_1.Items.Count - 1
                End If

                If Trit_Opt2.Text = "Yes" And Flag_2 = True Then
                    EventCount_2 = EventCount_2 + 1
                    Events_2.Items.Add(CStr(EventCount_2) + ":  TIME = " + CStr(Time2) + "s: SOLVENT ADDED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_2.SelectedIndex = Events_2.Items.Count - 1
                End If

                If Trit_Opt3.Text = "Yes" And Flag_3 = True Then
                    EventCount_3 = EventCount_3 + 1
                    Events_3.Items.Add(CStr(EventCount_3) + ":  TIME = " + CStr(Time3) + "s: SOLVENT ADDED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_3.SelectedIndex = Events_3.Items.Count - 1
                End If

                If Trit_Opt4.Text = "Yes" And Flag_4 = True Then
                    EventCount_4 = EventCount_4 + 1
                    Events_4.Items.Add(CStr(EventCount_4) + ":  TIME = " + CStr(Time4) + "s: SOLVENT ADDED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_4.SelectedIndex = Events_4.Items.Count - 1
                End If

            Else ' There was a problem sending the addition command and/or we connot confirmed that the pump was available

                If Trit_Opt1.Text = "Yes" And Flag_1 = True Then
                    EventCount_1 = EventCount_1 + 1
                    Events_1.Items.Add(CStr(EventCount_1) + ":  TIME = " + CStr(Time1) + "s: ADDITION NOT CONFIRMED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_1.SelectedIndex = Events_1.Items.Count - 1
                End If

                If Trit_Opt2.Text = "Yes" And Flag_2 = True Then
                    EventCount_2 = EventCount_2 + 1
                    Events_2.Items.Add(CStr(EventCount_2) + ":  TIME = " + CStr(Time2) + "s: ADDITION NOT CONFIRMED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_2.SelectedIndex = Events_2.Items.Count - 1
                End If

                If Trit_Opt3.Text = "Yes" And Flag_3 = True Then
                    EventCount_3 = EventCount_3 + 1
                    Events_3.Items.Add(CStr(EventCount_3) + ":  TIME = " + CStr(Time3) + "s: ADDITION NOT CONFIRMED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_3.SelectedIndex = Events_3.Items.Count - 1
                End If

                If Trit_Opt4.Text = "Yes" And Flag_4 = True Then
                    EventCount_4 = EventCount_4 + 1
                    Events_4.Items.Add(CStr(EventCount_4) + ":  TIME = " + CStr(Time4) + "s: ADDITION NOT CONFIRMED. Nº" & ((Int(NumAdd.Text) - Adds) + 1))
                    Events_4.SelectedIndex = Events_4.Items.Count - 1
                End If
            End If

            ' Counts down whether or not the pump confirmed, so an unconfirmed addition is logged
            ' but not retried.
            Adds = Adds - 1

            If Adds <= 0 Then
                Trit_Interval.Enabled = True
                NumAdd.Enabled = True
                TimerTit.Enabled = False
                RunTrit.Image = My.Resources.Start
                RunningTrit = False
            Else
                ' Targets advance in fixed steps from StartTit, not from this tick, so a late tick
                ' does not delay later additions. With TitInt = 60 the targets are 60, 120, 180 s.
                TargetTime = TargetTime + TitInt
            End If

        End If

        Exit Sub

SomethingWentWrong:
        ' An error raised before the countdown, such as a ReadLine timeout, leaves Adds and
        ' TargetTime unchanged, so the next tick sends the addition again.
        BroadCast_Error(5)

    End Sub

#End Region
#Region "VISA_CONFIGURE_TO_INTERFACE_EQUIPMENT"
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim txt As String
        Dim version As String = My.Application.Info.Version.ToString
        Dim compile As String = CStr(FileDateTime(Application.ExecutablePath))
        txt = "PRIRALOR 3.0 Developed by Jane Doe (jane.doe@lab.example)  Version " + version + ", built " + compile + ". To cite this program, please use the reference at https://citation.example/calorimetry-software"
        MsgBox(txt, MsgBoxStyle.Information)

    End Sub
    'RM is the driver to communicate to each option

    ''' <summary>
    ''' This subroutine Interfaces the equipment. We are using a naming schema for the instruments
    ''' </summary>
    Public Sub Start_Communications()


        On Error GoTo Start_Problems

        'uniquely identifies VISA resource manager COm Object
        ioMgr = New Ivi.Visa.Interop.ResourceManager


        'ID for HP34401A -  Uniquely identifies VISA 488.2 Formatted I/O COM Object 
        Equip1 = New Ivi.Visa.Interop.FormattedIO488
        ' Equip2 is always created but only opened when there are two multimeters.
        Equip2 = New Ivi.Visa.Interop.FormattedIO488

        'GPIB definition
        Dim ResourceStr As String
        ' With COMMS_1 = 22 the resource is "GPIB0::22::INSTR".
        ResourceStr = "GPIB0::" + CStr(COMMS_1) + "::INSTR"
        ' The open waits up to 2000 ms, and the I/O timeout of 2000 ms then applies to each read
        ' and write.
        Equip1.IO = ioMgr.Open(ResourceStr, Ivi.Visa.Interop.AccessMode.NO_LOCK, 2000, "")
        Equip1.IO.Timeout = 2000
        Equip1.IO.Clear()


        'Maels things simpler
        Equip1.WriteString("*RST")
        ' Both front inputs are set to DC volts with autorange in a single string, joined by ";:".
        Equip1.WriteString("CONF:VOLT:DC AUTO,DEF,(@FRON1);:CONF:VOLT:DC AUTO,DEF,(@FRON2)")

        If NumMultimeters = 2 Then
            Dim ResourceStr1 As String
            ResourceStr1 = "GPIB0::" + CStr(COMMS_2) + "::INSTR"
            Equip2.IO = ioMgr.Open(ResourceStr1, Ivi.Visa.Interop.AccessMode.NO_LOCK, 2000, "")
            Equip2.IO.Timeout = 2000
            Equip2.IO.Clear()

            Equip2.WriteString("*RST")
            Equip2.WriteString("CONF:VOLT:DC AUTO,DEF,(@FRON1);:CONF:VOLT:DC AUTO,DEF,(@FRON2)")
        End If
        Exit Sub
        'The error will appear ONLY if the VISA instalation was not done before the PRIRALOR3 instalation
Start_Problems:
        ' Any failure in the sequence reports error 1, even one after Equip1 has opened.
        BroadCast_Error(1)

    End Sub

#End Region
End Class
