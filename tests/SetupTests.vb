Imports ZENLALIA

Public Class SetupTests
    <Fact>
    Public Sub DoneSavesAndAppliesTheSetup()
        Start()
        Main.ConfigToolStripMenuItem.PerformClick()
        Assert.True(Setup.Visible)
        Setup.ChLabel2.Text = "Cell B"
        Setup.Calib2.Checked = True
        Setup.UseChn4.Checked = False
        Setup.Done.PerformClick()
        Assert.False(Setup.Visible)
        Assert.Equal("Cell B", Main.TabControl.TabPages(1).Text)
        Assert.Equal("Cell B", Main.COMM_2_Label.Text)
        Assert.False(Main.TabControl.TabPages(3).Enabled)
        Assert.Equal("Cell B", GetSetting("MyApp", "SETUP", "LABL2"))
        Assert.True(Settings.CALIB_2)
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(Sent(10), "\*RST").Count)
        Choose("run2.cbc", Main.SelectFile2)
        Main.Run2.PerformClick()
        Assert.True(Main.RunCalib2.Enabled)
    End Sub

    <Fact>
    Public Sub CancelReloadsTheStoredSetup()
        Start()
        Main.ConfigToolStripMenuItem.PerformClick()
        Setup.ChLabel1.Text = "Cell A"
        Setup.Done.PerformClick()
        Main.ConfigToolStripMenuItem.PerformClick()
        Setup.ChLabel1.Text = "Cell X"
        Setup.Cancel.PerformClick()
        Assert.False(Setup.Visible)
        Assert.Equal("Cell A", Setup.ChLabel1.Text)
        Assert.Equal("Cell A", Main.TabControl.TabPages(0).Text)
    End Sub
End Class
