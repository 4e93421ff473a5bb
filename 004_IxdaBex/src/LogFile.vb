Module LogFile

    ' Appends one timestamped line (message and the IDs that are set) to <LogName>.log in SettupDir.
    ' A log that would pass MaxBytes is started again. Called from code with no error handler: never throws.
    Public Sub LogToFile(ByVal LogName As String, ByVal Message As String, ByVal ID1 As String, ByVal ID2 As String, ByVal ID3 As String, ByVal ID4 As String, ByVal ID5 As String, ByVal ID6 As String, ByVal ID7 As String, ByVal ID8 As String, ByVal ID9 As String, ByVal ID10 As String, ByVal MaxBytes As Long)
        Try
            Dim Line As String = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & Message
            For Each ID As String In New String() {ID1, ID2, ID3, ID4, ID5, ID6, ID7, ID8, ID9, ID10}
                If ID <> "" Then Line = Line & vbTab & ID
            Next
            Line = Line & vbCrLf
            Dim Filename As String = IO.Path.Combine(SettupDir, LogName & ".log")
            If IO.File.Exists(Filename) AndAlso New IO.FileInfo(Filename).Length + Len(Line) > MaxBytes Then IO.File.Delete(Filename)
            IO.File.AppendAllText(Filename, Line)
        Catch
        End Try
    End Sub

End Module
