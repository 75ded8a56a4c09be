''' <summary>
''' Appends the current time and a comment as one line to the named file, ignoring any error; the
''' writer is closed only if opening succeeded.
''' </summary>
Module Module1
    Public Sub WriteToLog(ByVal Filename As String, ByVal Comment As String)
        Dim fsOutFile As System.IO.StreamWriter
        Try
            fsOutFile = New System.IO.StreamWriter(Filename, True)
            fsOutFile.WriteLine(Date.Now & "     " & Comment)
        Catch ex As Exception

        Finally
            If Not fsOutFile Is Nothing Then
                fsOutFile.Close()
            End If
        End Try
    End Sub
End Module
