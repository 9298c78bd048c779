''' <summary>
''' Appends a timestamped message block to a per-day file in the log folder, creating the folder
''' when needed, and ignores any write error.
''' </summary>
Public Class log
    Public Shared Sub WriteLog(ByVal zprava As String)
        If (IO.Directory.Exists(Form1.AppStartupPath & "\log") = False) Then IO.Directory.CreateDirectory(Form1.AppStartupPath & "\log")
        Dim tw As IO.StreamWriter
        Try
            ' Month and day are not zero-padded, so month 1 day 12 and month 11 day 2 give the
            ' same file name within a year.
            tw = My.Computer.FileSystem.OpenTextFileWriter(Form1.AppStartupPath & "\log" & "\log-" & Now.Year & Now.Month & Now.Day & ".txt", True)
            tw.WriteLine("=============================")
            tw.WriteLine(Now.ToString)
            tw.WriteLine("=============================")
            tw.Write(zprava & vbCr & vbCr)
            tw.Close()
        Catch ex As Exception

        End Try

    End Sub

End Class
