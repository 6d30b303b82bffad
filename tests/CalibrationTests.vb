Imports ZENLALIA

''' <summary>
''' Drives channel 1's calibration through the program's own forms and checks what goes to the
''' supply at address 6, the numbered calibration file, the event log, and the calibration timer and
''' Settings flags. Most tests call Start for a fresh registry, folder and instruments, then
''' Prepare, and then click Calibration.Start. Second then moves the run on by one second per tick.
''' Three seconds of a run with zero periods cover heating and reading, then output off with saving
''' and integrating, then the stop. The last test sets Settings by hand and calls
''' Calculation.Area_Calculator directly, without Start.
''' </summary>
Public Class CalibrationTests
    ' Records channel 1 and opens its Calibration Setup with no fore, main or after period.
    Private Function Prepare() As String
        ' Record returns the full path of channel 1's data file; handing it back lets tests find
        ' the calibration file beside it through Path.ChangeExtension.
        Prepare = Record("cal.cbc")
        Main.RunCalib1.PerformClick()
        Assert.True(Calibration.Visible)
        ' The cancel test shows these three boxes stored as 10, 5 and 90; zeroing them lets a
        ' whole calibration fit in three ticks.
        Calibration.TextBox3.Text = "0"
        Calibration.TextBox4.Text = "0"
        Calibration.TextBox5.Text = "0"
    End Function

    ' Lets a second pass on the calibration clock, then ticks the calibration timer.
    Private Sub Second()
        ' Backdating the start one second before each tick makes the timer see a second more pass
        ' on every call, so tests need no real waiting.
        Settings.Start_Calib = Now.AddSeconds(-1)
        Tick(Main.Calib_Timer)
    End Sub

    <Fact>
    Public Sub CalibrationHeatsReadsSavesAndIntegrates()
        Start()
        Dim name = Prepare()
        Calibration.Start.PerformClick()
        Assert.True(Main.Calib_Timer.Enabled)
        Second()
        ' The voltage may be written with a dot or a comma, so the check holds whatever decimal
        ' separator the culture uses; the trailing $ means nothing else followed the current
        ' query.
        Assert.Matches("VOLT (0|1)[.,]\d+" & vbLf & "OUTPUT ON" & vbLf & "MEASure:CURRENT\?" & vbLf & "$", Sent(6))
        Assert.Equal(FormatNumber(1000, 1), Main.ToolStripStatusLabel8.Text)
        Assert.Equal(FormatNumber(10, 1), Main.ToolStripStatusLabel10.Text)
        Second()
        Assert.EndsWith("OUTPUT OFF" & vbLf, Sent(6))
        Assert.Equal({"sep=;", "CALIBRATION DATA", "t/seg;P/W;V/V;I/A", "0;0.01;1;0.01", "1;0.01;1;0.01"}, File.ReadAllLines(Path.ChangeExtension(name, ".001")))
        ' Trapezoid over the two rows: (0.01 + 0.01) / 2 × 1 s = 0.01 J.
        Assert.EndsWith("s: Heat/J = 0.01", Main.Events_1.Items(Main.Events_1.Items.Count - 1))
        Second()
        Assert.False(Main.Calib_Timer.Enabled)
        Assert.False(Settings.CalibRun)
    End Sub

    <Fact>
    Public Sub NextCalibrationStartsAfterTheAfterPeriod()
        Start()
        Prepare()
        ' With TextBox1 at 2, three seconds end the first calibration, yet the timer stays on at
        ' Calib_State 1; the fourth second moves it to state 2.
        Calibration.TextBox1.Text = "2"
        Calibration.Start.PerformClick()
        Second()
        Second()
        Second()
        Assert.True(Main.Calib_Timer.Enabled)
        Assert.Equal(1, Settings.Calib_State)
        Second()
        Assert.Equal(2, Settings.Calib_State)
    End Sub

    <Fact>
    Public Sub SecondClickStopsCalibration()
        Start()
        Prepare()
        Calibration.Start.PerformClick()
        ' A second click on the same button while a calibration runs stops it: output off, timer
        ' off, CalibRun cleared.
        Main.RunCalib1.PerformClick()
        Assert.EndsWith("OUTPUT OFF" & vbLf, Sent(6))
        Assert.False(Main.Calib_Timer.Enabled)
        Assert.False(Settings.CalibRun)
        ' A supply that no longer answers: the calibration still stops, and says so.
        Main.RunCalib1.PerformClick()
        Calibration.Start.PerformClick()
        ' Closes the IO of the form's private Power field so the supply stops answering before the
        ' stop click.
        GetType(PRIRALOR3).GetField("Power", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main).IO.Close()
        Main.RunCalib1.PerformClick()
        ' The failed stop still clears the timer and CalibRun, and reports ERROR 04.
        Assert.StartsWith("ERROR 04", Main.Errors_Broad.Text)
        Assert.False(Main.Calib_Timer.Enabled)
        Assert.False(Settings.CalibRun)
    End Sub

    <Fact>
    Public Sub StoppingTheChannelStopsItsCalibrationWhileAnotherRecords()
        Start()
        Prepare()
        Calibration.Start.PerformClick()
        Choose("run2.cbc", Main.SelectFile2)
        Main.Run2.PerformClick()
        ' Stopping channel 1 must end its calibration even though channel 2 keeps recording on the
        ' shared timer.
        Main.Stop1.PerformClick()
        Assert.EndsWith("OUTPUT OFF" & vbLf, Sent(6))
        Assert.False(Main.Calib_Timer.Enabled)
        Assert.False(Settings.CalibRun)
    End Sub

    <Fact>
    Public Sub FailedReadingIsTakenAgainInTheSameSlot()
        Start()
        Dim name = Prepare()
        ' A leftover time in slot 1 shows whether the retried reading overwrites that slot or is
        ' appended after it.
        Settings.TimeCalib(1) = 9 ' left from an earlier calibration
        ' Meter 7 now answers only *IDN?, so the first second's reading fails with ERROR 04.
        Instrument(7, "*IDN?=Maker,34401A,0,1")
        Calibration.Start.PerformClick()
        Second()
        Assert.StartsWith("ERROR 04", Main.Errors_Broad.Text)
        Instrument(7, "READ?=1.0")
        ' Init_Calib reopens the instruments with READ? answering again; the next second fills
        ' slot 1 once, giving a single data row at t 1.
        Main.Init_Calib()
        Second()
        Assert.Equal({"t/seg;P/W;V/V;I/A", "1;0.01;1;0.01"}, File.ReadAllLines(Path.ChangeExtension(name, ".001")).Skip(2))
    End Sub

    <Fact>
    Public Sub StartWithAValueThatIsNotANumberSavesNone()
        Start()
        Prepare()
        Calibration.TextBox1.Text = "2"
        Calibration.TextBox4.Text = "five"
        ' Answer must be queued before the click, because the message box blocks until it is
        ' closed.
        Answer("OK")
        Calibration.Start.PerformClick()
        Assert.Equal("Calibration values must be numbers up to 32767!", Said)
        ' TextBox1's valid 2 is not stored either: one bad value keeps every value from being
        ' saved.
        Assert.Equal("", GetSetting("MyApp", "CALIB", "NUMBER_CAL"))
        Assert.False(Main.Calib_Timer.Enabled)
    End Sub

    <Fact>
    Public Sub CancelRestoresTheValues()
        Start()
        Prepare()
        Calibration.Cancel.PerformClick()
        ' Cancel puts back the stored values over Prepare's zeros, so the defaults read 1, 1500,
        ' 10, 5, 90 and 500.
        Assert.Equal({"1", "1500", "10", "5", "90", "500"}, {Calibration.TextBox1.Text, Calibration.TextBox2.Text,
                     Calibration.TextBox3.Text, Calibration.TextBox4.Text, Calibration.TextBox5.Text, Calibration.TextBox6.Text})
        Assert.True(Main.RunCalib1.Enabled)
        Assert.False(Main.Calib_Timer.Enabled)
    End Sub

    <Fact>
    Public Sub PowerSupplyModelComesFromItsIdentity()
        Start()
        ' The model is taken from the second field of the *IDN? reply: 6611C gives APPARATUS 2,
        ' E3631A gives 3.
        Instrument(6, "*IDN?=Maker,6611C,0,1.0")
        Main.Init_Calib()
        Assert.Equal(2, Settings.APPARATUS)
        Instrument(6, "*IDN?=Maker,E3631A,0,1.0")
        Main.Init_Calib()
        Assert.Equal(3, Settings.APPARATUS)
    End Sub

    <Fact>
    Public Sub CalibrationFileIsNumberedAfterEarlierRunsOfTheChannel()
        Start()
        ' The dot in the folder name checks that the number replaces only the file's extension and
        ' leaves the directory alone.
        Dim data = Path.Combine(Folder, "v1.2", "data.cbc")
        Directory.CreateDirectory(Path.GetDirectoryName(data))
        Settings.File2 = data
        Settings.CalibrationChannel = 2
        Settings.Current_Calib_Number = 3
        Settings.OldCalibNumber = 9
        Settings.PointCal = 1
        Settings.TimeCalib(1) = 4
        Settings.VoltCalib(1) = 2
        Settings.CurrCalib(1) = 0.5
        SaveModule.Save_Calib()
        ' The file is named data.012 here, with Current_Calib_Number 3 and OldCalibNumber 9; row 3
        ' follows sep, title and header, and P = 2 × 0.5 = 1.
        Assert.Equal("4;1;2;0.5", File.ReadAllLines(Path.Combine(Folder, "v1.2", "data.012"))(3))
    End Sub

    <Fact>
    Public Sub HeatIsTheTrapezoidIntegralOfThePower()
        ' Powers are 10, 14 and 0 W at 0, 2 and 3 s: (10 + 14) / 2 × 2 = 24 plus (14 + 0) / 2 × 1
        ' = 7 gives 31.
        Settings.PointCal = 3
        Settings.TimeCalib(1) = 0 : Settings.VoltCalib(1) = 2 : Settings.CurrCalib(1) = 5
        Settings.TimeCalib(2) = 2 : Settings.VoltCalib(2) = 2 : Settings.CurrCalib(2) = 7
        Settings.TimeCalib(3) = 3 : Settings.VoltCalib(3) = 1 : Settings.CurrCalib(3) = 0
        Calculation.Area_Calculator()
        Assert.Equal(24 + 7, Settings.Area)
        ' A single point leaves no interval, so the area is 0.
        Settings.PointCal = 1
        Calculation.Area_Calculator()
        Assert.Equal(0, Settings.Area)
    End Sub
End Class
