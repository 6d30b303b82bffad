Imports ZENLALIA

''' <summary>
''' Checks titration additions on channel 1 through a pump process that answers on a serial port
''' path. Titrate starts that process, waits for its port, connects it in Setup, records, and starts
''' a titration every 60 s. Pass backdates Settings.StartTit before each tick of TimerTit. Dispose
''' runs after each test, killing the process and removing the port.
''' </summary>
Public Class TitrationTests
    Implements IDisposable
    Private Const Port = "/dev/ttyUSB8"
    Private Pump As Process

    ' Starts the pump stand-in on Port, answering each line with the replies in turn, and the
    ' program; connects the port in Setup, records channel 1 with titration on it, and starts a
    ' titration of the given additions every 60 s.
    Private Sub Titrate(additions As String, ParamArray replies As String())
        ' An old port path left behind would end the wait below before the new process is ready.
        File.Delete(Port)
        Dim info As New ProcessStartInfo("bash", Path.Combine(Root, "stubs/pump/pump.sh") & " " & String.Join(" ", replies)) With {.UseShellExecute = False}
        info.EnvironmentVariables("PUMP_PORT") = Port
        Pump = Process.Start(info)
        ' The process may take up to 20 s to create the port.
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(Port), 20000))
        Start()
        Main.ConfigToolStripMenuItem.PerformClick()
        Setup.CheckTRIT.Checked = True
        Setup.cmbPort.Text = Port
        Setup.BtnConnect.PerformClick()
        Assert.True(Main.Sp.IsOpen)
        Setup.Done.PerformClick()
        Record("run1.cbc")
        Main.Trit_Opt1.Text = "Yes"
        Main.Trit_Interval.Text = "60"
        Main.NumAdd.Text = additions
        Main.RunTrit.PerformClick()
        Assert.True(Main.TimerTit.Enabled)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Pump.Kill()
        File.Delete(Port)
    End Sub

    ' Lets the titration clock pass the given seconds, then ticks the titration timer.
    Private Sub Pass(seconds As Integer)
        Settings.StartTit = Now.AddSeconds(-seconds)
        Tick(Main.TimerTit)
    End Sub

    <Fact>
    Public Sub TitrationAddsAtEachIntervalAndEndsAfterTheLast()
        Titrate("2")
        ' At 30 s the first 60 s interval has not passed, so the log keeps its three lines.
        Pass(30)
        Assert.Equal(3, Main.Events_1.Items.Count)
        Pass(61)
        Assert.EndsWith("s: SOLVENT ADDED. Nº1", Main.Events_1.Items(3))
        ' At 121 s the second addition is the last of 2, so the timer stops and the interval is
        ' stored.
        Pass(121)
        Assert.EndsWith("s: SOLVENT ADDED. Nº2", Main.Events_1.Items(4))
        Assert.False(Main.TimerTit.Enabled)
        Assert.False(Settings.RunningTrit)
        Assert.Equal("60", GetSetting("MyApp", "TIT", "TitInt"))
    End Sub

    <Fact>
    Public Sub AnswerOtherThanOkIsLoggedUnconfirmed()
        ' The pump answers BUSY in place of OK, so the addition is logged as not confirmed.
        Titrate("3", "BUSY")
        Pass(61)
        Assert.EndsWith("s: ADDITION NOT CONFIRMED. Nº1", Main.Events_1.Items(3))
        ' Clicking again while titrating stops it.
        Main.RunTrit.PerformClick()
        Assert.False(Main.TimerTit.Enabled)
        ' A count that is not a number is refused with a message and no timer.
        Main.NumAdd.Text = "many"
        Answer("OK")
        Main.RunTrit.PerformClick()
        Assert.Equal("Titration interval and additions must be numbers!", Said)
        Assert.False(Main.TimerTit.Enabled)
    End Sub

    <Fact>
    Public Sub StoredPortOpensAtTheNextStart()
        Titrate("1")
        ' Restart reads the stored port and opens it without going through Setup.
        Restart()
        Assert.True(Main.Sp.IsOpen)
        Assert.Equal(Port, Main.Sp.PortName)
    End Sub
End Class
