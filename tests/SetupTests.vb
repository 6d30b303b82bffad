Imports ZENLALIA

''' <summary>
''' Checks that Setup's Done checks, stores and applies its values to the main form and instruments,
''' and that Cancel throws edits away and reloads the stored setup. Each test opens Setup from the
''' main form's configuration menu after a fresh Start.
''' </summary>
Public Class SetupTests
    <Fact>
    Public Sub DoneSavesAndAppliesTheSetup()
        Start()
        Main.ConfigToolStripMenuItem.PerformClick()
        Assert.True(Setup.Visible)
        ' A COM value that is not a number brings a message, keeps Setup open and stores nothing.
        Setup.COM1.Text = "x"
        Answer("OK")
        Setup.Done.PerformClick()
        Assert.True(Setup.Visible)
        Assert.Equal("", GetSetting("MyApp", "SETUP", "ComboBox1"))
        Setup.COM1.Text = "10"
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
        ' One *RST comes from Start and one from Done reopening the multimeter.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(Sent(10), "\*RST").Count)
        Choose("run2.cbc", Main.SelectFile2)
        Main.Run2.PerformClick()
        ' Checking Calib2 lets channel 2's calibration button be used once that channel records.
        Assert.True(Main.RunCalib2.Enabled)
    End Sub

    <Fact>
    Public Sub CancelReloadsTheStoredSetup()
        Start()
        Main.ConfigToolStripMenuItem.PerformClick()
        Setup.Cancel.PerformClick()
        ' The stored defaults read back are 2, 6 and 7, and Settings holds the same addresses.
        Assert.Equal({"2", "6", "7", "6", "7"}, {Setup.ComboBox1.Text, Setup.DCCOM.Text, Setup.MULTCOM.Text, CStr(Settings.DC_COM), CStr(Settings.MULTI_COM)})
        Main.ConfigToolStripMenuItem.PerformClick()
        Setup.ChLabel1.Text = "Cell A"
        Setup.UseChn4.Checked = False
        Setup.Done.PerformClick()
        Main.ConfigToolStripMenuItem.PerformClick()
        Setup.ChLabel1.Text = "Cell X"
        Setup.UseChn2.Checked = False
        Setup.CheckTRIT.Checked = True
        Setup.ComboBox1.Text = "1"
        ' These edits are dropped: Cancel reloads Cell A and the fourth channel unchecked from the
        ' earlier Done, and titration stays off.
        Setup.Cancel.PerformClick()
        Assert.False(Setup.Visible)
        Assert.Equal("Cell A", Setup.ChLabel1.Text)
        Assert.Equal("Cell A", Main.TabControl.TabPages(0).Text)
        Assert.Equal({True, True, True, False, False}, {Setup.UseChn1.Checked, Setup.UseChn2.Checked, Setup.UseChn3.Checked, Setup.UseChn4.Checked, Setup.CheckTRIT.Checked})
        Assert.False(Settings.Trit_Mem)
    End Sub
End Class
