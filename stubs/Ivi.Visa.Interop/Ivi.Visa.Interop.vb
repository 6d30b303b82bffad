' Stand-in for the VISA COM library Ivi.Visa.Interop, with the members PRIRALOR3 calls. Each
' session talks to a stand-in instrument: the file GPIB0_22_INSTR.txt (for "GPIB0::22::INSTR") in
' the folder that VISA_STUB_DIR names, whose QUERY=REPLY lines give the replies to each query in
' turn. Every string written is logged to GPIB0_22_INSTR.log beside it.
Namespace Ivi.Visa.Interop

    Public Enum AccessMode
        NO_LOCK = 0
    End Enum

    Public Class ResourceManager
        ' Throws, as VISA does for an absent instrument, when the instrument has no file.
        Public Function Open(ResourceName As String, Optional mode As AccessMode = AccessMode.NO_LOCK, Optional openTimeout As Integer = 2000, Optional OptionString As String = "") As Session
            Return New Session(IO.Path.Combine(If(Environment.GetEnvironmentVariable("VISA_STUB_DIR"), "."), ResourceName.Replace("::", "_")))
        End Function
    End Class

    Public Class Session
        Public Timeout As Integer
        Private ReadOnly Instrument As String
        Private ReadOnly Replies As New Dictionary(Of String, List(Of String))
        Private ReadOnly Turn As New Dictionary(Of String, Integer)
        Private Waiting As String
        Private Closed As Boolean

        Friend Sub New(instrumentPath As String)
            Instrument = instrumentPath
            For Each line In IO.File.ReadAllLines(Instrument & ".txt")
                Dim at = line.IndexOf("="c)
                If at < 0 Then Continue For
                Dim query = line.Substring(0, at)
                If Not Replies.ContainsKey(query) Then Replies(query) = New List(Of String) : Turn(query) = 0
                Replies(query).Add(line.Substring(at + 1))
            Next
        End Sub

        Friend Sub Write(data As String)
            If Closed Then Throw New InvalidOperationException("Session closed")
            IO.File.AppendAllText(Instrument & ".log", data & vbLf)
            If Not data.EndsWith("?") Then Return
            Waiting = Nothing
            If Not Replies.ContainsKey(data) Then Return
            Waiting = Replies(data)(Turn(data))
            Turn(data) = (Turn(data) + 1) Mod Replies(data).Count
        End Sub

        Friend Function Read() As String
            If Closed Or Waiting Is Nothing Then Throw New TimeoutException("VISA: Timeout expired before operation completed")
            Read = Waiting
            Waiting = Nothing
        End Function

        Public Sub Clear()
            Waiting = Nothing
        End Sub

        Public Sub Close()
            Closed = True
        End Sub
    End Class

    Public Class FormattedIO488
        Public IO As Session

        Public Sub WriteString(data As String, Optional flushAndEND As Boolean = True)
            IO.Write(data)
        End Sub

        Public Function ReadString() As String
            Return IO.Read()
        End Function
    End Class

End Namespace
