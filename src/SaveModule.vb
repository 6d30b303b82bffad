' Writes acquisition and calibration data as semicolon-separated text files. Save_Data writes one
' channel's file: a header, the entries from that channel's event list, then every point of that
' channel's chart series "SerieVal" as time;value rows. Save_Calib writes the calibration arrays
' held in Settings to a numbered file next to the calibration channel's file. Both use the shared
' counter Settings.i as their loop variable. On failure they close any open writer and report
' through Settings.BroadCast_Error, with code 6 for Save_Data and 7 for Save_Calib.
Imports System.IO
Module SaveModule
    ''' <summary>
    ''' Canal picks one of four sets of file path, event count, event list and chart; any other
    ''' value writes nothing. Each save overwrites the existing file because append is False.
    ''' </summary>
    Public Sub Save_Data(ByVal Canal As Int16)
        ' Any runtime error, such as an unwritable path or an event count larger than the list's
        ' items, jumps to label 10.
        On Error GoTo 10
        Dim TotalEvents As Long
        Dim TimeA As Double
        Dim ValueA As Double
        Dim file_out As StreamWriter

        If Canal = 1 Then
            file_out = My.Computer.FileSystem.OpenTextFileWriter(Settings.File1, False)
            ' The "sep=;" line tells spreadsheet readers which delimiter the file uses.
            file_out.WriteLine("sep=;")
            file_out.WriteLine("PRIRALOR3_0")
            ' The count is written first so a reader knows how many event lines come before the
            ' "t/seg;V/uV" data header.
            file_out.WriteLine("NUM_EVENTS=" & Settings.EventCount_1)
            For Settings.i = 0 To Settings.EventCount_1 - 1
                file_out.WriteLine(PRIRALOR3.Events_1.Items(Settings.i))
            Next

            file_out.WriteLine("t/seg;V/uV")
            ' There is one data row per chart point, so an empty series leaves only the header
            ' lines.
            TotalEvents = PRIRALOR3.Chart1.Series("SerieVal").Points.Count
            For Settings.i = 0 To TotalEvents - 1
                TimeA = PRIRALOR3.Chart1.Series("SerieVal").Points(Settings.i).XValue
                ValueA = PRIRALOR3.Chart1.Series("SerieVal").Points(Settings.i).YValues(0)
                ' The & operator formats numbers with the current culture, so the decimal
                ' separator can be a comma, which does not clash with ";".
                file_out.WriteLine(TimeA & ";" & ValueA)
            Next Settings.i
            file_out.Close()
        End If

        If Canal = 2 Then
            ' Channels 2 to 4 repeat channel 1's layout with their own file, counter, list and
            ' chart.
            file_out = My.Computer.FileSystem.OpenTextFileWriter(Settings.File2, False)
            file_out.WriteLine("sep=;")
            file_out.WriteLine("PRIRALOR3_0")
            file_out.WriteLine("NUM_EVENTS=" & Settings.EventCount_2)
            For Settings.i = 0 To Settings.EventCount_2 - 1
                file_out.WriteLine(PRIRALOR3.Events_2.Items(Settings.i))
            Next

            file_out.WriteLine("t/seg;V/uV")
            TotalEvents = PRIRALOR3.Chart2.Series("SerieVal").Points.Count
            For Settings.i = 0 To TotalEvents - 1
                TimeA = PRIRALOR3.Chart2.Series("SerieVal").Points(Settings.i).XValue
                ValueA = PRIRALOR3.Chart2.Series("SerieVal").Points(Settings.i).YValues(0)
                file_out.WriteLine(TimeA & ";" & ValueA)
            Next Settings.i
            file_out.Close()


        End If

        If Canal = 3 Then
            file_out = My.Computer.FileSystem.OpenTextFileWriter(Settings.File3, False)
            file_out.WriteLine("sep=;")
            file_out.WriteLine("PRIRALOR3_0")
            file_out.WriteLine("NUM_EVENTS=" & Settings.EventCount_3)
            For Settings.i = 0 To Settings.EventCount_3 - 1
                file_out.WriteLine(PRIRALOR3.Events_3.Items(Settings.i))
            Next

            file_out.WriteLine("t/seg;V/uV")
            TotalEvents = PRIRALOR3.Chart3.Series("SerieVal").Points.Count
            For Settings.i = 0 To TotalEvents - 1
                TimeA = PRIRALOR3.Chart3.Series("SerieVal").Points(Settings.i).XValue
                ValueA = PRIRALOR3.Chart3.Series("SerieVal").Points(Settings.i).YValues(0)
                file_out.WriteLine(TimeA & ";" & ValueA)
            Next
            file_out.Close()
        End If

        If Canal = 4 Then
            file_out = My.Computer.FileSystem.OpenTextFileWriter(Settings.File4, False)
            file_out.WriteLine("sep=;")
            file_out.WriteLine("PRIRALOR3_0")
            file_out.WriteLine("NUM_EVENTS=" & Settings.EventCount_4)
            For Settings.i = 0 To Settings.EventCount_4 - 1
                file_out.WriteLine(PRIRALOR3.Events_4.Items(Settings.i))
            Next

            file_out.WriteLine("t/seg;V/uV")
            TotalEvents = PRIRALOR3.Chart4.Series("SerieVal").Points.Count
            For Settings.i = 0 To TotalEvents - 1
                TimeA = PRIRALOR3.Chart4.Series("SerieVal").Points(Settings.i).XValue
                ValueA = PRIRALOR3.Chart4.Series("SerieVal").Points(Settings.i).YValues(0)
                file_out.WriteLine(TimeA & ";" & ValueA)
            Next
            file_out.Close()

        End If
        Exit Sub

10:

        ' If the error occurred before a file was opened, file_out is still Nothing and only the
        ' error is broadcast.
        If file_out IsNot Nothing Then file_out.Close()
        Settings.BroadCast_Error(6)
        Exit Sub
    End Sub

    Public Sub Save_Calib()

        ' Any error jumps to errorsc, which closes the writer if it was opened and reports error
        ' code 7.
        On Error GoTo errorsc

        Dim Power As Double
        Dim File As String
        ' Any CalibrationChannel other than 1, 2 or 3 falls through to File4.
        If Settings.CalibrationChannel = 1 Then
            File = Settings.File1

        ElseIf Settings.CalibrationChannel = 2 Then
            File = Settings.File2

        ElseIf Settings.CalibrationChannel = 3 Then
            File = Settings.File3
        Else
            File = Settings.File4
        End If
        ' FILEA is the path without the file name's extension.
        Dim FILEA As String = Path.ChangeExtension(File, Nothing)


        ' The extension is the sum of Current_Calib_Number and OldCalibNumber, padded to three
        ' digits. The + is evaluated before &, so 3+4 gives "run.007" and 12 gives "run.012". A
        ' sum above 999 gives more digits.
        If Settings.Current_Calib_Number + Settings.OldCalibNumber > 99 Then
            File = FILEA & "." & Settings.Current_Calib_Number + Settings.OldCalibNumber
        ElseIf Settings.Current_Calib_Number + Settings.OldCalibNumber > 9 Then
            File = FILEA & ".0" & Settings.Current_Calib_Number + Settings.OldCalibNumber
        Else
            File = FILEA & ".00" & Settings.Current_Calib_Number + Settings.OldCalibNumber
        End If
        ' An existing calibration file with the same number is overwritten.
        Dim file_out As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(File, False)
        file_out.WriteLine("sep=;")
        file_out.WriteLine("CALIBRATION DATA")
        file_out.WriteLine("t/seg;P/W;V/V;I/A")
        ' Rows use the same 1-based indexes as Area_Calculator, and the power column is the same
        ' product that is integrated there.
        For Settings.i = 1 To Settings.PointCal

            Power = Settings.VoltCalib(Settings.i) * Settings.CurrCalib(Settings.i)
            file_out.WriteLine(Settings.TimeCalib(Settings.i) & ";" & Power & ";" & Settings.VoltCalib(Settings.i) & ";" & Settings.CurrCalib(Settings.i))

        Next Settings.i
        file_out.Close()

        Exit Sub

10:

errorsc:

        ' file_out is Nothing if the failure happened before OpenTextFileWriter succeeded.
        If file_out IsNot Nothing Then file_out.Close()
        Settings.BroadCast_Error(7)
        Exit Sub

    End Sub

End Module
