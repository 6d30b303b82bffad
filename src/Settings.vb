''' <summary>
''' Holds the shared state for four measurement channels as public module-level variables that any
''' part of the program can read and write: file names, port numbers, labels, calibration and use
''' flags, event counters, elapsed times and current values. It also holds calibration buffers and
''' titration settings. Its subs act directly on the PRIRALOR3 form. Settings_Calib and
''' Settings_trit turn these flags into control states, and BroadCast_Error maps an error code to a
''' status message and adds numbered entries to the channels' event lists. The subs only read the
''' globals, so the flags, counters and times must be set before they are called.
''' </summary>
Module Settings
    Public File1 As String
    Public File2 As String
    Public File3 As String
    Public File4 As String

    Public COMM1 As Short
    Public COMM2 As Short
    Public COMM3 As Short
    Public COMM4 As Short

    Public CHAN1 As String
    Public CHAN2 As String
    Public CHAN3 As String
    Public CHAN4 As String

    Public Label_1 As String
    Public Label_2 As String
    Public Label_3 As String
    Public Label_4 As String

    Public ENDO_1 As String
    Public ENDO_2 As String
    Public ENDO_3 As String
    Public ENDO_4 As String

    Public CALIB_1 As Boolean
    Public CALIB_2 As Boolean
    Public CALIB_3 As Boolean
    Public CALIB_4 As Boolean

    Public DC_COM As Short
    Public MULTI_COM As Short

    Public Ch1Use As Boolean
    Public Ch2Use As Boolean
    Public Ch3Use As Boolean
    Public Ch4Use As Boolean

    ''' <summary>
    ''' Each counter goes up by one before each event entry is added, so an entry shows the new
    ''' count. Starting from the default of 0, the first entry is numbered 1.
    ''' </summary>
    Public EventCount_1 As Integer
    Public EventCount_2 As Integer
    Public EventCount_3 As Integer
    Public EventCount_4 As Integer

    ''' <summary>
    ''' This is the only variable in the module given an explicit initial value. The others start at
    ''' their type defaults (False, 0 or Nothing).
    ''' </summary>
    Public CalibRun As Boolean = False


    Public Time1 As Double
    Public Time2 As Double
    Public Time3 As Double
    Public Time4 As Double

    Public CalibTime As Double

    ''' <summary>
    ''' The upper bound is 80000, so each of these three parallel arrays has 80001 elements, indexed
    ''' 0 through 80000. One index refers to the same point in all three.
    ''' </summary>
    Public TimeCalib(80000) As Double
    Public VoltCalib(80000) As Double
    Public CurrCalib(80000) As Double

    ''' <summary>
    ''' These are declared with no type, so they are Object and hold whatever value is assigned to
    ''' them.
    ''' </summary>
    Public Start_1
    Public Start_2
    Public Start_3
    Public Start_4

    Public Start_Calib
    Public StartTit

    Public Curr_Calib
    Public Curr_Exp

    Public CurrentVal1 As Double
    Public CurrentVal2 As Double
    Public CurrentVal3 As Double
    Public CurrentVal4 As Double

    Public Flag_1 As Boolean
    Public Flag_2 As Boolean
    Public Flag_3 As Boolean
    Public Flag_4 As Boolean

    ''' <summary>
    ''' These counters are module-level. Their values persist between calls and are shared by every
    ''' routine that uses these names.
    ''' </summary>
    Public i As Long
    Public j As Integer
    Public k As Integer
    Public l As Integer

    Public TimerTit As Integer

    Public TargetTime As Integer
    Public Volt_i As Short
    Public NumCal As Short

    Public Volt As Short
    Public Fore As Short
    Public Main As Short
    Public After As Short

    Public CalibrationChannel As Short

    Public PointCal As Integer
    Public Vcal As Double
    Public CurrCal As Double
    Public Current_Calib_Number As Short

    Public TitInt As Integer
    Public Adds As Integer


    Public OldCalibNumber As Integer
    Public Calib_State As Short


    Public Current_time As Integer

    Public Area As Double
    Public Trit_Mem As Boolean


    Public RunningTrit As Boolean
    Public Running As Boolean

    Public NumMultimeters As Short
    Public COMMS_1 As Short
    Public COMMS_2 As Short
    Public APPARATUS As Short



    ''' <summary>
    ''' Recomputes the enabled state of all four run-calibration buttons each time it is called, so
    ''' it should be called again whenever a CALIB_n or Flag_n value changes.
    ''' </summary>
    Sub Settings_Calib()
        ' A button is enabled only when both its calibration flag and its channel flag are True.
        ' For example, CALIB_1 = True with Flag_1 = False disables RunCalib1.
        If CALIB_1 = True And Flag_1 = True Then
            PRIRALOR3.RunCalib1.Enabled = True
        Else
            PRIRALOR3.RunCalib1.Enabled = False
        End If
        If CALIB_2 = True And Flag_2 = True Then
            PRIRALOR3.RunCalib2.Enabled = True
        Else
            PRIRALOR3.RunCalib2.Enabled = False
        End If
        If CALIB_3 = True And Flag_3 = True Then
            PRIRALOR3.RunCalib3.Enabled = True
        Else
            PRIRALOR3.RunCalib3.Enabled = False
        End If
        If CALIB_4 = True And Flag_4 = True Then
            PRIRALOR3.RunCalib4.Enabled = True
        Else
            PRIRALOR3.RunCalib4.Enabled = False
        End If
    End Sub

    Sub Settings_trit()
        ' Both branches touch the same thirteen toolbar items, one hiding them and one showing
        ' them. A new titration control has to be added to both branches to stay in step.
        If Trit_Mem = False Then
            PRIRALOR3.ToolStripLabel2.Visible = False
            PRIRALOR3.Trit_Interval.Visible = False
            PRIRALOR3.ToolStripLabel3.Visible = False
            PRIRALOR3.NumAdd.Visible = False
            PRIRALOR3.ToolStripLabel1.Visible = False
            PRIRALOR3.RunTrit.Visible = False
            PRIRALOR3.Trit_Opt1.Visible = False
            PRIRALOR3.Trit_Opt2.Visible = False
            PRIRALOR3.Trit_Opt3.Visible = False
            PRIRALOR3.Trit_Opt4.Visible = False


            PRIRALOR3.ToolStripLabel12.Visible = False
            PRIRALOR3.ToolStripLabel17.Visible = False
            PRIRALOR3.ToolStripLabel22.Visible = False


        Else
            PRIRALOR3.ToolStripLabel2.Visible = True
            PRIRALOR3.Trit_Interval.Visible = True
            PRIRALOR3.ToolStripLabel3.Visible = True
            PRIRALOR3.NumAdd.Visible = True
            PRIRALOR3.ToolStripLabel1.Visible = True
            PRIRALOR3.RunTrit.Visible = True
            PRIRALOR3.Trit_Opt1.Visible = True
            PRIRALOR3.Trit_Opt2.Visible = True
            PRIRALOR3.Trit_Opt3.Visible = True
            PRIRALOR3.Trit_Opt4.Visible = True

            PRIRALOR3.ToolStripLabel12.Visible = True
            PRIRALOR3.ToolStripLabel17.Visible = True
            PRIRALOR3.ToolStripLabel22.Visible = True


        End If
    End Sub


    ''' <summary>
    ''' Random.Next(Min, Max) includes Min and excludes Max, so GetRandom(1, 4) yields 1, 2 or 3. It
    ''' returns Min when the two are equal and throws ArgumentOutOfRangeException when Min is
    ''' greater than Max.
    ''' </summary>
    Function GetRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer
        ' by making Generator static, we preserve the same instance '
        ' (i.e., do not create new instances with the same seed over and over) '
        ' between calls '
        Static Generator As System.Random = New System.Random()
        Return Generator.Next(Min, Max)
    End Function

    ''' <summary>
    ''' Every call sets the status image and the error text. Only codes 2 through 5 also write to
    ''' the channel event lists.
    ''' </summary>
    Sub BroadCast_Error(ByVal Erro As Short)
        ' A code outside 1 to 7 matches none of the tests below, so message keeps this initial
        ' value while the error image is still shown.
        Dim message As String = ""
        If Erro = 1 Then message = "ERROR 01: Problem with the nanomultimeters configuration"
        If Erro = 2 Then message = "ERROR 02: Problem reading data"

        If Erro = 3 Then message = "ERROR 03: Problem initiating calibration"
        If Erro = 4 Then message = "ERROR 04: Problem during calibration"

        If Erro = 5 Then message = "ERROR 05: Problem with titration COMMS"
        If Erro = 6 Then message = "ERROR 06: Problem saving data"
        If Erro = 7 Then message = "ERROR 07: Problem saving calibration data"

        With PRIRALOR3
            .StatusLabel.Image = My.Resources._ERROR
            .Errors_Broad.Text = message
            ' Code 2 is logged to every channel whose Flag_n is True. For example, with Flag_1
            ' True, EventCount_1 = 4 and Time1 = 12.5, Events_1 gains "5:  TIME = 12.5s : ERROR
            ' 02: Problem reading data".
            If Erro = 2 Then
                If Flag_1 = True Then
                    EventCount_1 += 1
                    .Events_1.Items.Add(EventCount_1 & ":  TIME = " & Time1 & "s : " & message)
                    ' Selecting the last index makes the newest entry the highlighted, visible
                    ' one.
                    .Events_1.SelectedIndex = .Events_1.Items.Count - 1
                End If
                If Flag_2 = True Then
                    EventCount_2 += 1
                    .Events_2.Items.Add(EventCount_2 & ":  TIME = " & Time2 & "s : " & message)
                    .Events_2.SelectedIndex = .Events_2.Items.Count - 1
                End If

                If Flag_3 = True Then
                    EventCount_3 += 1
                    .Events_3.Items.Add(EventCount_3 & ":  TIME = " & Time3 & "s : " & message)
                    .Events_3.SelectedIndex = .Events_3.Items.Count - 1
                End If
                If Flag_4 = True Then
                    EventCount_4 += 1
                    .Events_4.Items.Add(EventCount_4 & ":  TIME = " & Time4 & "s : " & message)
                    .Events_4.SelectedIndex = .Events_4.Items.Count - 1
                End If
            End If


            ' Calibration errors are logged only to the one channel named by CalibrationChannel.
            ' Any value other than 1 to 4 adds no event entry.
            If Erro = 3 Or Erro = 4 Then
                If CalibrationChannel = 1 Then
                    EventCount_1 += 1
                    .Events_1.Items.Add(EventCount_1 & ":  TIME = " & Time1 & "s : " & message)
                    .Events_1.SelectedIndex = .Events_1.Items.Count - 1
                End If
                If CalibrationChannel = 2 Then
                    EventCount_2 += 1
                    .Events_2.Items.Add(EventCount_2 & ":  TIME = " & Time2 & "s : " & message)
                    .Events_2.SelectedIndex = .Events_2.Items.Count - 1
                End If

                If CalibrationChannel = 3 Then
                    EventCount_3 += 1
                    .Events_3.Items.Add(EventCount_3 & ":  TIME = " & Time3 & "s : " & message)
                    .Events_3.SelectedIndex = .Events_3.Items.Count - 1
                End If
                If CalibrationChannel = 4 Then
                    EventCount_4 += 1
                    .Events_4.Items.Add(EventCount_4 & ":  TIME = " & Time4 & "s : " & message)
                    .Events_4.SelectedIndex = .Events_4.Items.Count - 1
                End If
            End If

            ' Titration errors are logged to channels whose Trit_Optn text equals "Yes" exactly
            ' and whose Flag_n is True. Both conditions are always evaluated, because And does not
            ' short-circuit.
            If Erro = 5 Then
                If .Trit_Opt1.Text = "Yes" And Flag_1 = True Then
                    EventCount_1 += 1
                    .Events_1.Items.Add(EventCount_1 & ":  TIME = " & Time1 & "s : " & message)
                    .Events_1.SelectedIndex = .Events_1.Items.Count - 1
                End If
                If .Trit_Opt2.Text = "Yes" And Flag_2 = True Then
                    EventCount_2 += 1
                    .Events_2.Items.Add(EventCount_2 & ":  TIME = " & Time2 & "s : " & message)
                    .Events_2.SelectedIndex = .Events_2.Items.Count - 1
                End If

                If .Trit_Opt3.Text = "Yes" And Flag_3 = True Then
                    EventCount_3 += 1
                    .Events_3.Items.Add(EventCount_3 & ":  TIME = " & Time3 & "s : " & message)
                    .Events_3.SelectedIndex = .Events_3.Items.Count - 1
                End If
                If .Trit_Opt4.Text = "Yes" And Flag_4 = True Then
                    EventCount_4 += 1
                    .Events_4.Items.Add(EventCount_4 & ":  TIME = " & Time4 & "s : " & message)
                    .Events_4.SelectedIndex = .Events_4.Items.Count - 1
                End If
            End If

        End With

    End Sub


End Module
