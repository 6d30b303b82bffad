''' <summary>
''' Checks the program's start: stored settings and tab names loaded, multimeters reset, errors
''' shown when none answers, the About text, and closing while recording.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartLoadsSettingsNamesTabsAndOpensMultimeters()
        Start()
        ' With the registry cleared, these are the default tab names.
        Assert.Equal({"Flow Cell", "TAM 1", "TAM 2", "TAM 4"}, Main.TabControl.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.Equal("2", Setup.ComboBox1.Text)
        Assert.Equal(1500, ZENLALIA.Settings.Volt)
        Assert.Equal("", Main.Errors_Broad.Text)
        Assert.StartsWith("*RST", Sent(10))
        Assert.StartsWith("*RST", Sent(20))
    End Sub

    <Fact>
    Public Sub MissingMultimeterShowsError01()
        ' No instrument answers, so opening the multimeters fails with ERROR 01.
        Start(instruments:=False)
        Assert.StartsWith("ERROR 01", Main.Errors_Broad.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndBuildDate()
        Start()
        Answer("OK")
        Main.AboutToolStripMenuItem.PerformClick()
        ' The About message is built from the assembly version and the executable's file time.
        Assert.Contains("Version " & ZENLALIA.My.Application.Info.Version.ToString & ", built " & CStr(FileDateTime(Application.ExecutablePath)), Said)
    End Sub

    <Fact>
    Public Sub CloseWhileRecordingAsksAndYesSavesTheChannel()
        Start()
        Dim name = Record("run1.cbc")
        ' Answering No keeps the form open and writes no data file.
        Answer("No")
        Main.CloseToolStripMenuItem.PerformClick()
        Assert.False(Main.IsDisposed)
        Assert.False(File.Exists(name))
        ' Yes saves channel 1's file with its log and lets the form close.
        Answer("Yes")
        Main.CloseToolStripMenuItem.PerformClick()
        Assert.True(ZENLALIA.My.MyProject.Forms.m_PRIRALOR3.IsDisposed)
        Assert.Contains("OPEN FILE", File.ReadAllText(name))
    End Sub
End Class
