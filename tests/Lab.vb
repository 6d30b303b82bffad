Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the program's own forms for one test at a time: a clean registry, its own folder of stand-in
' instruments, dialogs answered from inside their own loop, and events raised as the controls do.
Module Lab
    Public Folder As String
    Public Said As String
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Lab).Assembly.Location), "../../../.."))

    Public ReadOnly Property Main As ZENLALIA.PRIRALOR3
        Get
            Return ZENLALIA.My.MyProject.Forms.PRIRALOR3
        End Get
    End Property

    Public ReadOnly Property Setup As ZENLALIA.Setup
        Get
            Return ZENLALIA.My.MyProject.Forms.Setup
        End Get
    End Property

    Public ReadOnly Property Calibration As ZENLALIA.Calibration_Setup
        Get
            Return ZENLALIA.My.MyProject.Forms.Calibration_Setup
        End Get
    End Property

    ' Starts the program afresh: multimeters at 10 and 20, the meter at 7 and the supply at 6 answer,
    ' unless left out.
    Public Sub Start(Optional instruments As Boolean = True)
        Try
            DeleteSetting("MyApp")
        Catch ex As ArgumentException
        End Try
        Folder = Path.Combine(Path.GetTempPath(), "lab" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("VISA_STUB_DIR", Folder)
        If instruments Then
            Instrument(10, "READ?=2.5E-6", "READ?=3.5E-6")
            Instrument(20, "READ?=-1.25E-6")
            Instrument(7, "READ?=1.0")
            Instrument(6, "*IDN?=Maker,E3642A,0,1.0", "MEASure:CURRENT?=0.01")
        End If
        Restart()
    End Sub

    ' Closes a dialog that no answer was given for and is still open five seconds on, so that a
    ' failing test fails rather than waits.
    Private Guard As Timer, Waiting As Form

    Private Sub CloseForgottenDialog()
        Dim dialog = OpenDialog()
        If dialog IsNot Nothing And dialog Is Waiting Then dialog.Close()
        Waiting = dialog
    End Sub

    Private Function OpenDialog() As Form
        Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal And f.Visible)
    End Function

    ' Starts the program again with the settings it stored.
    Public Sub Restart()
        If ZENLALIA.My.MyProject.Forms.m_PRIRALOR3 IsNot Nothing Then Main.Sp.Close()
        ZENLALIA.My.MyProject.Forms.PRIRALOR3 = Nothing
        ZENLALIA.My.MyProject.Forms.Setup = Nothing
        ZENLALIA.My.MyProject.Forms.Calibration_Setup = Nothing
        Guard?.Dispose()
        Guard = New Timer With {.Interval = 5000, .Enabled = True}
        AddHandler Guard.Tick, AddressOf CloseForgottenDialog
        Main.Show()
    End Sub

    Public Sub Instrument(address As Integer, ParamArray replies As String())
        File.WriteAllLines(Path.Combine(Folder, "GPIB0_" & address & "_INSTR.txt"), replies)
    End Sub

    ' What the program wrote to an instrument, a line a string.
    Public Function Sent(address As Integer) As String
        Return File.ReadAllText(Path.Combine(Folder, "GPIB0_" & address & "_INSTR.log"))
    End Function

    ' Raises a control's or a timer's event through its protected On... method.
    Public Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Public Sub Tick(timer As Timer)
        Raise(timer, "OnTick", EventArgs.Empty)
    End Sub

    ' Answers the next modal dialogs in turn, each with a button's text, or "Button=text" to type the
    ' text into the focused box first. Returns at once; a message box's text is kept in Said.
    Public Sub Answer(ParamArray clicks As String())
        Dim queue As New Queue(Of String)(clicks)
        Dim last As Form = Nothing
        Dim t As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler t.Tick, Sub()
                               If last IsNot Nothing AndAlso last.Visible Then Return
                               last = OpenDialog()
                               If last Is Nothing Then Return
                               Dim click = queue.Dequeue().Split({"="c}, 2)
                               If queue.Count = 0 Then t.Dispose()
                               Said = If(TryCast(last.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(last), String), Said)
                               If click.Length > 1 Then last.ActiveControl.Text = click(1)
                               Find(last, click(0)).PerformClick()
                           End Sub
    End Sub

    Private Function Find(parent As Control, text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return c
            Find = Find(c, text)
            If Find IsNot Nothing Then Return Find
        Next
        Return Nothing
    End Function

    ' Chooses a channel's data file through its Select File button, channel 1's where none is given.
    Public Function Choose(name As String, Optional selectFile As ToolStripButton = Nothing) As String
        Choose = Path.Combine(Folder, name)
        Answer("Save=" & Choose)
        Call If(selectFile, Main.SelectFile1).PerformClick()
    End Function

    ' Chooses a data file for channel 1 and starts recording it.
    Public Function Record(name As String) As String
        Record = Choose(name)
        Main.Run1.PerformClick()
    End Function
End Module
