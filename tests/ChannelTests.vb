Imports ZENLALIA

''' <summary>
''' Checks a channel's data file choice, its recording on the shared data timer, saving, event notes
''' and the chart's zoom through the main form's own buttons and events. Choose and Record from Lab
''' answer the save dialog and click the buttons. Backdating Settings.Start_1 before each Tick of
''' DataCollectTimer sets the time each reading is plotted at. The multimeter replies set in Start
''' are read in turn, so channel 1 plots 2.5 then 3.5 µV, each with its sign flipped.
''' </summary>
Public Class ChannelTests
    <Fact>
    Public Sub SelectFileStoresNameRestartsLogAndEnablesRun()
        Start()
        Dim name = Choose("run1.cbc")
        Assert.Equal(name, Settings.File1)
        Assert.Equal(name, GetSetting("MyApp", "Main", "File1"))
        ' Choosing a file restarts the log with the experiment line as 0 and the open file as 1.
        Assert.Equal({"0:  EXPERIMENT: Flow Cell", "1:  OPEN FILE: '" & name & "'"}, Main.Events_1.Items.Cast(Of String))
        Assert.True(Main.Run1.Enabled)
    End Sub

    <Fact>
    Public Sub FileNameOfAnotherChannelIsRefused()
        Start()
        Dim other = Choose("other.cbc")
        Dim name = Choose("shared.cbc", Main.SelectFile2)
        For Each selectFile In {Main.SelectFile1, Main.SelectFile3, Main.SelectFile4}
            ' The save dialog gets channel 2's file, the refusal message gets OK, and Cancel
            ' closes the next dialog, so the channel keeps no file.
            Answer("Save=" & name, "OK", "Cancel")
            selectFile.PerformClick()
            Assert.Equal("Selected file name already in use!", Said)
        Next
        ' Channel 2 may not take channel 1's file either, so File2 keeps its own name.
        Answer("Save=" & other, "OK", "Cancel")
        Main.SelectFile2.PerformClick()
        ' Channels that never chose a file keep c:\ and store nothing in the registry.
        Assert.Equal({other, name, "c:\", "c:\"}, {Settings.File1, Settings.File2, Settings.File3, Settings.File4})
        Assert.Equal("", GetSetting("MyApp", "Main", "File3"))
        Assert.False(Main.Run3.Enabled)
    End Sub

    <Fact>
    Public Sub RunPlotsEachReadingInMicrovoltsWithTheEndothermicSign()
        Start()
        Record("run1.cbc")
        ' Five seconds back, every reading on this tick and the next is plotted at t 5.
        Settings.Start_1 = Now.AddSeconds(-5)
        Tick(Main.DataCollectTimer)
        Tick(Main.DataCollectTimer)
        Dim points = Main.Chart1.Series("SerieVal").Points
        Assert.Equal(2, points.Count)
        ' Meter 10's 2.5E-6 V becomes 2.5 µV and is plotted as -2.5 under channel 1's endothermic
        ' sign.
        Assert.Equal({5.0, -2.5}, {points(0).XValue, points(0).YValues(0)})
        Assert.Equal(-3.5, points(1).YValues(0))
        Assert.Equal("5", Main.Time1_text.Text)
        Assert.Equal(FormatNumber(-3.5, 3), Main.HeatFlow_1.Text)
        ' Channel 1 selects front terminal 1 before each read on address 10.
        Assert.Contains("ROUT:TERM FRON1" & vbLf & "READ?" & vbLf, Sent(10))
    End Sub

    <Fact>
    Public Sub EachChannelReadsItsMeterAndTerminalWithItsOwnSign()
        Start()
        ' With Endo2 at NO, channel 2's -1.25E-6 V is plotted as -1.25 with no flip, read through
        ' terminal 2 of the meter at 20.
        Setup.Endo2.Text = "NO"
        Choose("run2.cbc", Main.SelectFile2)
        Main.Run2.PerformClick()
        Tick(Main.DataCollectTimer)
        Assert.Equal(-1.25, Main.Chart2.Series("SerieVal").Points(0).YValues(0))
        Assert.Contains("ROUT:TERM FRON2" & vbLf & "READ?", Sent(20))
    End Sub

    <Fact>
    Public Sub ReadFailureLogsError02()
        Start()
        ' Address 10 answers only *IDN?, so communications start but every READ? fails.
        Instrument(10, "*IDN?=Maker,34420A,0,1")
        Main.Start_Communications()
        Record("run1.cbc")
        Tick(Main.DataCollectTimer)
        Assert.StartsWith("ERROR 02", Main.Errors_Broad.Text)
        ' Item 3 follows the experiment, open file and record start lines.
        Assert.EndsWith("s : ERROR 02: Problem reading data", Main.Events_1.Items(3))
    End Sub

    <Fact>
    Public Sub StopLogsAndWritesTheDataFile()
        Start()
        Dim name = Record("run1.cbc")
        Settings.Start_1 = Now.AddSeconds(-5)
        Tick(Main.DataCollectTimer)
        Tick(Main.DataCollectTimer)
        ' Three ticks read 2.5, 3.5 and 2.5, so the meter's replies start again from the first
        ' after the last.
        Tick(Main.DataCollectTimer)
        Main.Stop1.PerformClick()
        Assert.StartsWith("3:  RECORD STOP: ", Main.Events_1.Items(3))
        Dim lines = File.ReadAllLines(name)
        Assert.Equal({"sep=;", "PRIRALOR3_0", "NUM_EVENTS=3", "0:  EXPERIMENT: Flow Cell", "1:  OPEN FILE: '" & name & "'"}, lines.Take(5))
        Assert.StartsWith("2:  RECORD START: ", lines(5))
        ' Data follow the header, the three events numbered 0 to 2 and the column line.
        Assert.Equal({"t/seg;V/uV", "5;-2.5", "5;-3.5", "5;-2.5"}, lines.Skip(6))
        Assert.False(Main.DataCollectTimer.Enabled)
        ' The configuration menu comes back only once no channel records.
        Assert.True(Main.ConfigToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub RecordingIsSavedEveryTenMinutes()
        Start()
        Dim name = Record("run1.cbc")
        ' At 599 s nothing is written yet; the 600 s tick writes the file with both readings.
        Settings.Start_1 = Now.AddSeconds(-599)
        Tick(Main.DataCollectTimer)
        Assert.False(File.Exists(name))
        Settings.Start_1 = Now.AddSeconds(-600)
        Tick(Main.DataCollectTimer)
        Assert.Equal({"t/seg;V/uV", "599;-2.5", "600;-3.5"}, File.ReadAllLines(name).Skip(5))
    End Sub

    <Fact>
    Public Sub TimerRunsUntilTheLastChannelStops()
        Start()
        Record("run1.cbc")
        Choose("run2.cbc", Main.SelectFile2)
        Main.Run2.PerformClick()
        ' Channel 2 still records, so the shared timer runs on and configuration stays locked.
        Main.Stop1.PerformClick()
        Assert.True(Main.DataCollectTimer.Enabled)
        Assert.False(Main.ConfigToolStripMenuItem.Enabled)
        Main.Stop2.PerformClick()
        Assert.False(Main.DataCollectTimer.Enabled)
    End Sub

    <Fact>
    Public Sub AppendLogsTheNoteAtChannelTimeAndIgnoresAnEmptyOne()
        Start()
        Record("run1.cbc")
        Settings.Start_1 = Now.AddSeconds(-7)
        Tick(Main.DataCollectTimer)
        Main.Event_1.Text = "salt added"
        Main.Appen_1.PerformClick()
        ' The second click finds the box emptied by the first and logs nothing, so the count stays
        ' 4.
        Main.Appen_1.PerformClick()
        Assert.Equal(4, Main.Events_1.Items.Count)
        ' The note is stamped with the channel's own elapsed 7 s.
        Assert.Equal("3:  TIME = 7s: salt added", Main.Events_1.Items(3))
        Assert.Equal("", Main.Event_1.Text)
    End Sub

    <Fact>
    Public Sub ChartShowsCursorValuesZoomsADragAndDoubleClickResets()
        Start()
        Record("run1.cbc")
        For Each seconds In {10, 20, 30}
            Settings.Start_1 = Now.AddSeconds(-seconds)
            Tick(Main.DataCollectTimer)
        Next
        Dim chart = Main.Chart1, scale = chart.GraphPane.XAxis.Scale
        ' GeneralTransform turns the axis values (15, -3) and (25, -3) into the pixel points the
        ' mouse events need.
        Dim from = chart.GraphPane.GeneralTransform(15, -3, ZedGraph.CoordType.AxisXYScale)
        Dim x1 = CInt(from.X), x2 = CInt(chart.GraphPane.GeneralTransform(25, -3, ZedGraph.CoordType.AxisXYScale).X), y = CInt(from.Y)
        ' Moving over the chart writes the cursor's axis values to xval and yval, checked to the
        ' nearest whole number.
        Raise(chart, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x1, y, 0))
        Assert.Equal(15, CDbl(Main.xval.Text), 0)
        Assert.Equal(-3, CDbl(Main.yval.Text), 0)
        Raise(chart, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y, 0))
        ' A left drag from x 15 to 25 zooms the X scale to that span.
        Raise(chart, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y, 0))
        Assert.Equal({15.0, 25.0}, {Math.Round(scale.Min), Math.Round(scale.Max)})
        Dim points = chart.Series("SerieVal").Points, yScale = chart.GraphPane.YAxis.Scale
        ' The Y scale is adjusted so every plotted value still lies inside it.
        Assert.All(Enumerable.Range(0, points.Count), Sub(i) Assert.InRange(points(i).YValues(0), yScale.Min, yScale.Max))
        Settings.Start_1 = Now.AddSeconds(-60)
        Tick(Main.DataCollectTimer)
        ' After a new point at 60 s, a double-click resets the X scale so every point shows again.
        Raise(chart, "OnDoubleClick", EventArgs.Empty)
        Assert.All(Enumerable.Range(0, points.Count), Sub(i) Assert.InRange(points(i).XValue, scale.Min, scale.Max))
    End Sub
End Class
