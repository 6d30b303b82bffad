Imports System.IO.Ports
Imports System.Windows.Forms.Label
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices

Partial Public Class PRIRALOR3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cursor readout for chart 1. Any exception after this line jumps to label 10. Moving over the
    ''' margins or an empty chart then leaves the previous readout in place and raises no error
    ''' dialog.
    ''' </summary>
    Private Sub Chart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseMove
        On Error GoTo 10 ' Exit if Data Area. Otherwise -> error message when X/Y < 0
        Dim valueY As Double = Chart1.ChartAreas(0).AxisX.PixelPositionToValue(e.Y)
        Dim valueX As Double = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
        ' "#.###" keeps at most three decimals and drops the leading zero. For example 0.5 shows
        ' as ".5", 12.34567 as "12.346", and 0 as an empty string.
        Dim ValStrX As String = Chart1.ChartAreas(0).AxisX.PixelPositionToValue(e.X).ToString("#.###")
        Dim ValStrY As String = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(e.Y).ToString("#.###")

        ' The labels are written only when all four checks pass. A NaN on the first test hits an
        ' empty branch and falls through to End If, so nothing is updated. xval and yval are
        ' shared by all four charts, so they show whichever chart was hovered last.
        If Double.IsNaN(valueY) Then
        ElseIf Double.IsNaN(valueX) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueY) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueX) Then
            GoTo 10
        Else
            xval.Text = ValStrX ' X axis string value
            yval.Text = ValStrY ' Y axis string value
        End If
10:
    End Sub


    ''' <summary>
    ''' ZoomReset(0) undoes every stacked zoom step at once and returns to the full view. A positive
    ''' count would step back only that many zooms.
    ''' </summary>
    Private Sub Chart1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.DoubleClick
        ' Reset the axis view
        Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset(0)
        Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)
    End Sub


    ''' <summary>
    ''' Picks a new data file for channel 1. The dialog starts in the folder of the current file,
    ''' and a name already used by another channel is refused.
    ''' </summary>
    Private Sub SelectFile1_Click(sender As Object, e As EventArgs) Handles SelectFile1.Click


        Dim ChosenFile As String, Folder As String, Jj As Integer
        Dim PathParts() As String
        Dim Replace As MsgBoxResult
        ' Folder is the current path minus its last part, so "C:\data\run.cbc" gives "C:\data\". A
        ' path with no "\" gives an empty Folder, and the dialog then uses its default directory.
        PathParts = Split(File1, "\")

        Folder = ""
        For Jj = 0 To UBound(PathParts) - 1
            Folder = Folder & PathParts(Jj) & "\"
        Next

        ' Repeats until the chosen name differs from the other three channels' files. The check is
        ' plain string equality on the full path.
        Do

            ' SaveFile1 is one dialog shared by all four channels, so every property it uses is
            ' set again on each pass.
            With SaveFile1
                .InitialDirectory = Folder
                .FileName = ""
                .Title = "Open File"
                .Filter = "CBC File|*.cbc"
                .ShowDialog()

            End With
            ChosenFile = SaveFile1.FileName
            Replace = DialogResult

            If Replace = MsgBoxResult.No Then Exit Sub
            If Replace = MsgBoxResult.Cancel Then Exit Sub
            ' FileName is cleared before ShowDialog, so an empty value means nothing was picked on
            ' this pass and an earlier pick cannot carry over.
            If ChosenFile = "" Then Exit Sub

            If ChosenFile = File2 Or ChosenFile = File3 Or ChosenFile = File4 Then
                MsgBox("Selected file name already in use!", MsgBoxStyle.Critical)
            Else
                File1 = ChosenFile
                Exit Do
            End If

        Loop

        ' Update app settings file
        SaveSetting("MyApp", "Main", "File1", File1)

        ' OldCalibNumber is a single counter that belongs to the calibration channel. It is reset
        ' only when that channel's file changes.
        If CalibrationChannel = 1 Then
            ' Reset the number of data points persaving for the Datafile 1 
            OldCalibNumber = 0
        End If

        ' Allow to run ?
        Run1.Enabled = True

        ' The event log restarts with entries 0 and 1 for the new file. Setting EventCount_1 to 1
        ' makes the next entry number 2.
        Events_1.Items.Clear()
        Events_1.Items.Add("0:  EXPERIMENT: " & Label_1)
        Events_1.Items.Add("1:  OPEN FILE: '" & File1 & "'")
        EventCount_1 = 1
        'Clean Chart
        Chart1.Series("SerieVal").Points.Clear()
    End Sub

    ''' <summary>
    ''' Toggles calibration for channel 1. Starting shows the setup form without waiting and
    ''' disables this button. While any calibration runs, a click stops it, whatever channel it
    ''' belongs to.
    ''' </summary>
    Private Sub RunCalib1_Click(sender As Object, e As EventArgs) Handles RunCalib1.Click

        If CalibRun = False Then
            ' The counter belongs to the previous calibration channel, so it is cleared when
            ' another channel takes over. Choosing the same channel again keeps it.
            If CalibrationChannel <> 1 Then
                OldCalibNumber = 0
            End If
            CalibrationChannel = 1


            Calibration_Setup.Show()
            RunCalib1.Enabled = False

        Else
            StopCalib()
        End If


    End Sub

    ''' <summary>
    ''' Starts recording on channel 2. File selection stays locked until Stop2, and Run2 stays
    ''' disabled until a file is chosen again.
    ''' </summary>
    Private Sub Run2_Click(sender As Object, e As EventArgs) Handles Run2.Click

        ' No Change File/Run Calib
        SelectFile2.Enabled = False
        Run2.Enabled = False
        Stop2.Enabled = True
        ' The calibration button is offered only if CALIB_2 is set and no calibration is running
        ' on any channel.
        If CALIB_2 Then If CalibRun = False Then RunCalib2.Enabled = True
        ' Activate the green light
        Light2.Image = My.Resources.botton_ok
        ' Activate Chart 2
        Chart2.Visible = True
        ' Acitivate Flag for Save a batch of data in file
        Appen_2.Enabled = True
        Event_2.Enabled = True
        ' Write start of data recording in the Events List Panel
        EventCount_2 = EventCount_2 + 1
        ' Entry numbers continue from EventCount_2, so the log keeps one increasing sequence
        ' across several start/stop cycles on the same file.
        Events_2.Items.Add(EventCount_2 & ":  RECORD START: " & DateString & " ; " & TimeOfDay)
        Events_2.SelectedIndex = Events_2.Items.Count - 1
        ' Activate the timer for collecting data
        DataCollectTimer.Enabled = True

        ' Initialise time and start
        Time2 = 0
        ' Time2 restarts at 0 here. Notes added with Appen_2 are stamped with Time2 in seconds.
        Start_2 = Now()
        ' Activate the Flag for collecting data
        Flag_2 = True

        ' bloqued the general configutation
        ConfigToolStripMenuItem.Enabled = False

        ' Allows the user to select a sub range and zoom into it.
        Chart2.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart2.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        ' Depends of the cursor accuracy
        Chart2.ChartAreas(0).CursorX.Interval = 10 ^ -5
        ' 10 ^ -5 is 0.00001. It is the step the cursor and the zoom selection snap to on both
        ' axes.
        Chart2.ChartAreas(0).CursorY.Interval = 10 ^ -5


    End Sub


    ''' <summary>
    ''' Run2 is left disabled, so the next recording needs a file to be selected again. That
    ''' selection also clears the event log and the chart.
    ''' </summary>
    Private Sub Stop2_Click(sender As Object, e As EventArgs) Handles Stop2.Click

        ' Activate change file
        SelectFile2.Enabled = True
        ' Start not used 
        Run2.Enabled = False
        Stop2.Enabled = False
        RunCalib2.Enabled = False
        ' Activate the red light
        Light2.Image = My.Resources.botton_old
        ' Write the end of data recording in the Events List Panel
        EventCount_2 = EventCount_2 + 1
        Events_2.Items.Add(EventCount_2 & ":  RECORD STOP: " & DateString & " ; " & TimeOfDay)
        Events_2.SelectedIndex = Events_2.Items.Count - 1
        ' Deactivate the event entry
        Appen_2.Enabled = False
        Event_2.Enabled = False

        ' Desactivate the Flag for collecting data
        Flag_2 = False
        ' Save data
        Save_Data(2)

        ' Stop automatiq calibration for this Channel
        If CalibRun = True And CalibrationChannel = 2 Then
            Calib_Timer.Enabled = False
            CalibRun = False
            StopCalib()
            ' Reinitialized the list of number of data acquisition before start the next calibration
            Settings_Calib()
        End If

        ' Update Timer/Flag_x only at the end of the channels Stop
        If Flag_1 = True Then Exit Sub
        ' DataCollectTimer and the configuration menu are shared by all channels, so everything
        ' after these checks runs only when the last recording channel stops.
        If Flag_3 = True Then Exit Sub
        If Flag_4 = True Then Exit Sub

        ' If no flag, deactivate the Timer.
        ' Timer is deactivated during the calibration
        DataCollectTimer.Enabled = False
        ' Reactivate the general configutation
        ConfigToolStripMenuItem.Enabled = True
        ' Resume state of the gree Light
        StatusLabel.Image = My.Resources.OK
        ' Initialised the number of data poits saving in the files of data
        OldCalibNumber = 0
        ' Initialised the number of channels where Calibration error
        Errors_Broad.Text = ""

    End Sub


    ''' <summary>
    ''' Empty notes are ignored. A note is logged with the elapsed Time2, and the box is cleared for
    ''' the next one.
    ''' </summary>
    Private Sub Appen_2_Click(sender As Object, e As EventArgs) Handles Appen_2.Click

        ' Add the value of Event_2.Text to the Events list
        If Event_2.Text = "" Then Exit Sub
        EventCount_2 = EventCount_2 + 1
        Events_2.Items.Add(EventCount_2 & ":  TIME = " & Time2 & "s: " & Event_2.Text)
        Events_2.SelectedIndex = Events_2.Items.Count - 1
        Event_2.Text = ""

    End Sub

    ''' <summary>
    ''' Same readout logic as Chart1_MouseMove, for chart 2.
    ''' </summary>
    Private Sub Chart2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart2.MouseMove
        On Error GoTo 10 ' Exit if Data Area. Otherwise -> error message when X/Y < 0
        Dim valueY As Double = Chart2.ChartAreas(0).AxisX.PixelPositionToValue(e.Y)
        Dim valueX As Double = Chart2.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
        Dim ValStrX As String = Chart2.ChartAreas(0).AxisX.PixelPositionToValue(e.X).ToString("#.###")
        Dim ValStrY As String = Chart2.ChartAreas(0).AxisY.PixelPositionToValue(e.Y).ToString("#.###")

        If Double.IsNaN(valueY) Then
        ElseIf Double.IsNaN(valueX) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueY) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueX) Then
            GoTo 10
        Else
            xval.Text = ValStrX ' X axis string value
            yval.Text = ValStrY ' Y axis string value
        End If
10:
    End Sub


    ''' <summary>
    ''' Returns chart 2 to its full, unzoomed view.
    ''' </summary>
    Private Sub Chart2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart2.DoubleClick
        ' Reset the axis view
        Chart2.ChartAreas(0).AxisX.ScaleView.ZoomReset(0)
        Chart2.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)
    End Sub

    ''' <summary>
    ''' Same selection loop as SelectFile1_Click. The chosen name must differ from File1, File3 and
    ''' File4.
    ''' </summary>
    Private Sub SelectFile2_Click(sender As Object, e As EventArgs) Handles SelectFile2.Click
        ' Open a new Save file. Get a file name without change the existing file name
        Dim ChosenFile As String, Folder As String, Jj As Integer
        Dim PathParts() As String
        Dim Replace As MsgBoxResult
        PathParts = Split(File2, "\")

        Folder = ""
        For Jj = 0 To UBound(PathParts) - 1
            Folder = Folder & PathParts(Jj) & "\"
        Next

        Do
            With SaveFile1
                .InitialDirectory = Folder
                .FileName = ""
                .Title = "Open File"
                .Filter = "CBC File|*.cbc"
                .ShowDialog()

            End With
            ChosenFile = SaveFile1.FileName
            Replace = DialogResult

            If Replace = MsgBoxResult.No Then Exit Sub
            If Replace = MsgBoxResult.Cancel Then Exit Sub
            If ChosenFile = "" Then Exit Sub

            If ChosenFile = File1 Or ChosenFile = File3 Or ChosenFile = File4 Then
                MsgBox("Selected file name already in use!", MsgBoxStyle.Critical)
            Else
                File2 = ChosenFile
                Exit Do
            End If
        Loop

        ' Update app settings file
        SaveSetting("MyApp", "Main", "File2", File2)
        ' Reset the number of data points persaving for the Datafile 2 
        If CalibrationChannel = 2 Then
            OldCalibNumber = 0
        End If
        ' Allow to run ?
        Run2.Enabled = True

        ' The log restarts at entries 0 and 1, so the next note is number 2.
        Events_2.Items.Clear()
        Events_2.Items.Add("0:  EXPERIMENT: " & Label_2)
        Events_2.Items.Add("1:  OPEN FILE: '" & File2 & "'")
        EventCount_2 = 1
        'Clean Chart
        Chart2.Series("SerieVal").Points.Clear()
    End Sub

    ''' <summary>
    ''' Same toggle as RunCalib1_Click. A switch from another channel clears the shared counter.
    ''' </summary>
    Private Sub RunCalib2_Click(sender As Object, e As EventArgs) Handles RunCalib2.Click

        If CalibRun = False Then
            If CalibrationChannel <> 2 Then OldCalibNumber = 0
            CalibrationChannel = 2
            Calibration_Setup.Show()
            RunCalib2.Enabled = False

        Else
            StopCalib()
        End If

    End Sub


    ''' <summary>
    ''' Starts recording on channel 3 with the same steps as Run2_Click. It locks file selection and
    ''' the configuration menu and starts the shared timer.
    ''' </summary>
    Private Sub Run3_Click(sender As Object, e As EventArgs) Handles Run3.Click

        ' No Change File/Run Calib
        SelectFile3.Enabled = False
        Run3.Enabled = False
        Stop3.Enabled = True
        ' Activate the actions butons
        If CALIB_3 Then If CalibRun = False Then RunCalib3.Enabled = True
        ' Activate the green light
        Light3.Image = My.Resources.botton_ok
        ' Activate Chart 3
        Chart3.Visible = True
        ' Acitivate Flag for Save a batch of data in file
        Appen_3.Enabled = True
        Event_3.Enabled = True
        ' Write start of data recording in the Events List Panel
        EventCount_3 = EventCount_3 + 1
        Events_3.Items.Add(EventCount_3 & ":  RECORD START: " & DateString & " ; " & TimeOfDay)
        Events_3.SelectedIndex = Events_3.Items.Count - 1
        ' Activate the timer for collecting data
        DataCollectTimer.Enabled = True

        ' Initialise time and start
        Time3 = 0
        Start_3 = Now()
        ' Activate the Flag for collecting data
        Flag_3 = True

        ' bloqued the general configutation
        ConfigToolStripMenuItem.Enabled = False

        ' Allows the user to select a sub range and zoom into it.
        Chart3.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart3.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        ' Depends of the cursor accuracy
        Chart3.ChartAreas(0).CursorX.Interval = 10 ^ -5
        ' The cursor snaps in steps of 0.00001 on both axes.
        Chart3.ChartAreas(0).CursorY.Interval = 10 ^ -5


    End Sub


    ''' <summary>
    ''' Stops channel 3 and saves its data. Run3 stays disabled until a new file is picked.
    ''' </summary>
    Private Sub Stop3_Click(sender As Object, e As EventArgs) Handles Stop3.Click

        ' Activate change file and Stop Clibration
        SelectFile3.Enabled = True
        Run3.Enabled = False
        Stop3.Enabled = False
        RunCalib3.Enabled = False
        ' Activate the red light
        Light3.Image = My.Resources.botton_old
        ' Write the end of data recording in the Events List Panel
        EventCount_3 = EventCount_3 + 1
        Events_3.Items.Add(EventCount_3 & ":  RECORD STOP: " & DateString & " ; " & TimeOfDay)
        Events_3.SelectedIndex = Events_3.Items.Count - 1
        ' Deactivate the event entry
        Appen_3.Enabled = False
        Event_3.Enabled = False

        ' Desactivate the Flag for collecting data
        Flag_3 = False
        ' Save data
        Save_Data(3)

        ' Stop automatiq calibration for this Channel
        If CalibRun = True And CalibrationChannel = 3 Then
            Calib_Timer.Enabled = False
            CalibRun = False
            StopCalib()
            ' Reinitialized the list of number of data acquisition before start the next calibration
            Settings_Calib()
        End If

        ' Update Timer/Flag_x only at the end of the channels Stop
        If Flag_1 = True Then Exit Sub
        ' The shared steps below run only when no other channel is still recording.
        If Flag_2 = True Then Exit Sub
        If Flag_4 = True Then Exit Sub

        ' If no flag, desactivate the Timer.
        ' Timer is deactivated during the calibration
        DataCollectTimer.Enabled = False
        ' Reactivate the general configutation
        ConfigToolStripMenuItem.Enabled = True
        ' ResumeState of the gree Light
        StatusLabel.Image = My.Resources.OK
        ' Initialised the number of data poits saving in the files of data
        OldCalibNumber = 0
        ' Initialised the number of channels where Calibration error
        Errors_Broad.Text = ""
    End Sub

    ''' <summary>
    ''' Empty notes are skipped. Each note is stamped with Time3 in seconds since Run3.
    ''' </summary>
    Private Sub Appen_3_Click(sender As Object, e As EventArgs) Handles Appen_3.Click

        ' Add the value of Event_3.Text to the Events list
        If Event_3.Text = "" Then Exit Sub
        EventCount_3 = EventCount_3 + 1
        Events_3.Items.Add(EventCount_3 & ":  TIME = " & Time3 & "s: " & Event_3.Text)
        Events_3.SelectedIndex = Events_3.Items.Count - 1
        Event_3.Text = ""

    End Sub

    ''' <summary>
    ''' Same readout logic as Chart1_MouseMove, for chart 3.
    ''' </summary>
    Private Sub Chart3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart3.MouseMove
        On Error GoTo 10 ' Exit if Data Area. Otherwise -> error message when X/Y < 0
        Dim valueY As Double = Chart3.ChartAreas(0).AxisX.PixelPositionToValue(e.Y)
        Dim valueX As Double = Chart3.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
        Dim ValStrX As String = Chart3.ChartAreas(0).AxisX.PixelPositionToValue(e.X).ToString("#.###")
        Dim ValStrY As String = Chart3.ChartAreas(0).AxisY.PixelPositionToValue(e.Y).ToString("#.###")

        If Double.IsNaN(valueY) Then
        ElseIf Double.IsNaN(valueX) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueY) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueX) Then
            GoTo 10
        Else
            xval.Text = ValStrX ' X axis string value
            yval.Text = ValStrY ' Y axis string value
        End If
10:
    End Sub

    Private Sub Chart3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart3.DoubleClick
        ' Reset the axis view
        Chart3.ChartAreas(0).AxisX.ScaleView.ZoomReset(0)
        Chart3.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)
    End Sub

    ''' <summary>
    ''' Same selection loop as SelectFile1_Click. The chosen name must differ from File1, File2 and
    ''' File4.
    ''' </summary>
    Private Sub SelectFile3_Click(sender As Object, e As EventArgs) Handles SelectFile3.Click
        ' Open a new Save file. Get a file name without change the existing file name
        Dim ChosenFile As String, Folder As String, Jj As Integer
        Dim PathParts() As String
        Dim Replace As MsgBoxResult
        PathParts = Split(File3, "\")

        Folder = ""
        For Jj = 0 To UBound(PathParts) - 1
            Folder = Folder & PathParts(Jj) & "\"
        Next

        Do
            With SaveFile1
                .InitialDirectory = Folder
                .FileName = ""
                .Title = "Open File"
                .Filter = "CBC File|*.cbc"
                .ShowDialog()

            End With
            ChosenFile = SaveFile1.FileName
            Replace = DialogResult

            If Replace = MsgBoxResult.No Then Exit Sub
            If Replace = MsgBoxResult.Cancel Then Exit Sub
            If ChosenFile = "" Then Exit Sub

            If ChosenFile = File1 Or ChosenFile = File2 Or ChosenFile = File4 Then
                MsgBox("Selected file name already in use!", MsgBoxStyle.Critical)
            Else
                File3 = ChosenFile
                Exit Do
            End If
        Loop

        ' Update app settings file
        SaveSetting("MyApp", "Main", "File3", File3)
        ' Reset the number of data points persaving for the Datafile 3 
        If CalibrationChannel = 3 Then
            OldCalibNumber = 0
        End If

        ' Allow to run ?
        Run3.Enabled = True

        ' The log restarts at entries 0 and 1, so the next note is number 2.
        Events_3.Items.Clear()
        Events_3.Items.Add("0:  EXPERIMENT: " & Label_3)
        Events_3.Items.Add("1:  OPEN FILE: '" & File3 & "'")
        EventCount_3 = 1
        'Clean Chart
        Chart3.Series("SerieVal").Points.Clear()
    End Sub

    ''' <summary>
    ''' Same toggle as RunCalib1_Click, for channel 3.
    ''' </summary>
    Private Sub RunCalib3_Click(sender As Object, e As EventArgs) Handles RunCalib3.Click

        If CalibRun = False Then
            If CalibrationChannel <> 3 Then OldCalibNumber = 0
            CalibrationChannel = 3
            Calibration_Setup.Show()
            RunCalib3.Enabled = False


        Else
            StopCalib()
        End If


    End Sub

    ''' <summary>
    ''' Starts recording on channel 4 with the same steps as Run2_Click.
    ''' </summary>
    Private Sub Run4_Click(sender As Object, e As EventArgs) Handles Run4.Click


        ' No Change File/Run Calib
        SelectFile4.Enabled = False
        Run4.Enabled = False
        Stop4.Enabled = True

        ' Offered only when CALIB_4 is set and no calibration is running.
        If CALIB_4 Then If CalibRun = False Then RunCalib4.Enabled = True
        ' Activate the green light
        Light4.Image = My.Resources.botton_ok
        ' Activate Chart 4
        Chart4.Visible = True
        ' Acitivate Flag for Save a batch of data in file
        Appen_4.Enabled = True
        Event_4.Enabled = True
        ' Write start of data recording in the Events List Panel
        EventCount_4 = EventCount_4 + 1
        Events_4.Items.Add(EventCount_4 & ":  RECORD START: " & DateString & " ; " & TimeOfDay)
        Events_4.SelectedIndex = Events_4.Items.Count - 1
        ' Activate the timer for collecting data
        DataCollectTimer.Enabled = True

        ' Initialise time and start
        Time4 = 0
        Start_4 = Now()
        ' Activate the Flag for collecting data
        Flag_4 = True

        ' bloqued the general configutation
        ConfigToolStripMenuItem.Enabled = False

        ' Allows the user to select a sub range and zoom into it.
        Chart4.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart4.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        ' Depends of the cursor accuracy
        Chart4.ChartAreas(0).CursorX.Interval = 10 ^ -5
        Chart4.ChartAreas(0).CursorY.Interval = 10 ^ -5


    End Sub

    ''' <summary>
    ''' Stops channel 4 and saves its data. Run4 stays disabled until a new file is picked.
    ''' </summary>
    Private Sub Stop4_Click(sender As Object, e As EventArgs) Handles Stop4.Click


        ' Activate change file and Stop Clibration
        SelectFile4.Enabled = True
        Run4.Enabled = False
        Stop4.Enabled = False
        RunCalib4.Enabled = False
        ' Activate the red light
        Light4.Image = My.Resources.botton_old
        ' Write the end of data recording in the Events List Panel
        EventCount_4 = EventCount_4 + 1
        Events_4.Items.Add(EventCount_4 & ":  RECORD STOP: " & DateString & " ; " & TimeOfDay)
        Events_4.SelectedIndex = Events_4.Items.Count - 1
        ' Deactivate the event entry
        Appen_4.Enabled = False
        Event_4.Enabled = False

        ' Desactivate the Flag for collecting data
        Flag_4 = False
        ' Save data
        Save_Data(4)

        ' Stop automatiq calibration for this Channel
        If CalibRun = True And CalibrationChannel = 4 Then
            Calib_Timer.Enabled = False
            CalibRun = False
            StopCalib()
            ' Reinitialized the list of number of data acquisition before start the next calibration
            Settings_Calib()
        End If

        ' Update Timer/Flag_x only at the end of the channels Stop
        If Flag_1 = True Then Exit Sub
        ' The shared steps below run only when no other channel is still recording.
        If Flag_2 = True Then Exit Sub
        If Flag_3 = True Then Exit Sub

        ' If no flag, deactivate the Timer.
        ' Timer is deactivated during the calibration
        DataCollectTimer.Enabled = False
        ' Reactivate the general configutation
        ConfigToolStripMenuItem.Enabled = True
        ' Resume state of the gree Light
        StatusLabel.Image = My.Resources.OK
        ' Initialised the number of data poits saving in the files of data
        OldCalibNumber = 0
        ' Initialised the number of channels where Calibration error
        Errors_Broad.Text = ""
    End Sub

    ''' <summary>
    ''' Empty notes are skipped. Each note is stamped with Time4 in seconds since Run4.
    ''' </summary>
    Private Sub Appen_4_Click(sender As Object, e As EventArgs) Handles Appen_4.Click
        ' Add the value of Event_4.Text to the Events list
        If Event_4.Text = "" Then Exit Sub
        EventCount_4 = EventCount_4 + 1
        Events_4.Items.Add(EventCount_4 & ":  TIME = " & Time4 & "s: " & Event_4.Text)
        Events_4.SelectedIndex = Events_4.Items.Count - 1
        Event_4.Text = ""

    End Sub

    ''' <summary>
    ''' Same readout logic as Chart1_MouseMove, for chart 4.
    ''' </summary>
    Private Sub Chart4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart4.MouseMove
        On Error GoTo 10 ' Exit if Data Area. Otherwise -> error message when X/Y < 0
        Dim valueY As Double = Chart4.ChartAreas(0).AxisX.PixelPositionToValue(e.Y)
        Dim valueX As Double = Chart4.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
        Dim ValStrX As String = Chart4.ChartAreas(0).AxisX.PixelPositionToValue(e.X).ToString("#.###")
        Dim ValStrY As String = Chart4.ChartAreas(0).AxisY.PixelPositionToValue(e.Y).ToString("#.###")

        If Double.IsNaN(valueY) Then
        ElseIf Double.IsNaN(valueX) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueY) Then
            GoTo 10
        ElseIf Double.IsInfinity(valueX) Then
            GoTo 10
        Else
            xval.Text = ValStrX ' X axis string value
            yval.Text = ValStrY ' Y axis string value
        End If
10:
    End Sub

    Private Sub Chart4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart4.DoubleClick
        ' Reset the axis view
        Chart4.ChartAreas(0).AxisX.ScaleView.ZoomReset(0)
        Chart4.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)
    End Sub

    ''' <summary>
    ''' Same selection loop as SelectFile1_Click. The chosen name must differ from File1, File2 and
    ''' File3.
    ''' </summary>
    Private Sub SelectFile4_Click(sender As Object, e As EventArgs) Handles SelectFile4.Click
        ' Open a new Save file. Get a file name without change the existing file name
        Dim ChosenFile As String, Folder As String, Jj As Integer
        Dim PathParts() As String
        Dim Replace As MsgBoxResult
        PathParts = Split(File4, "\")

        Folder = ""
        For Jj = 0 To UBound(PathParts) - 1
            Folder = Folder & PathParts(Jj) & "\"
        Next


        Do
            With SaveFile1
                .InitialDirectory = Folder
                .FileName = ""
                .Title = "Open File"
                .Filter = "CBC File|*.cbc"
                .ShowDialog()

            End With
            ChosenFile = SaveFile1.FileName
            Replace = DialogResult

            If Replace = MsgBoxResult.No Then Exit Sub
            If Replace = MsgBoxResult.Cancel Then Exit Sub
            If ChosenFile = "" Then Exit Sub

            If ChosenFile = File1 Or ChosenFile = File2 Or ChosenFile = File3 Then
                MsgBox("Selected file name already in use!", MsgBoxStyle.Critical)
            Else
                File4 = ChosenFile
                Exit Do
            End If
        Loop

        ' Update app settings file
        SaveSetting("MyApp", "Main", "File4", File4)
        ' Reset the number of data points persaving for the Datafile 4 
        If CalibrationChannel = 4 Then
            OldCalibNumber = 0
        End If

        ' Allow to run ?
        Run4.Enabled = True

        Events_4.Items.Clear()
        Events_4.Items.Add("0:  EXPERIMENT: " & Label_4)
        Events_4.Items.Add("1:  OPEN FILE: '" & File4 & "'")
        EventCount_4 = 1
        'Clean Chart
        Chart4.Series("SerieVal").Points.Clear()
    End Sub

    ''' <summary>
    ''' Same toggle as RunCalib1_Click, for channel 4.
    ''' </summary>
    Private Sub RunCalib4_Click(sender As Object, e As EventArgs) Handles RunCalib4.Click


        If CalibRun = False Then
            If CalibrationChannel <> 4 Then OldCalibNumber = 0

            CalibrationChannel = 4
            Calibration_Setup.Show()
            RunCalib4.Enabled = False


        Else
            StopCalib()
        End If

    End Sub
End Class
