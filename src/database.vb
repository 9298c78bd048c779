Imports System.Data.SqlServerCe

Public Class database
    ''' <summary>
    ''' As a Shared initializer this is built once on first use of the class, so
    ''' konstanty.StartupPath must already be set.
    ''' </summary>
    Public Shared ConnString As String = "Persist Security Info = False; Data Source = '" & konstanty.StartupPath & "\database.sdf'; File Mode = 'shared read'; Max Database Size = 256; Max Buffer Size = 1024"
    Public Shared Function getReader(ByVal sql As String) As SqlCeDataReader
        'spusteni prikazu GET
        Dim reader As SqlCeDataReader = Nothing
        Dim connection As New SqlCeConnection(ConnString)
        Dim command As New SqlCeCommand(sql, connection)
        Try
            connection.Open()
            ' CloseConnection ties the connection to the reader, so the caller must close the
            ' reader to release it.
            reader = command.ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
            connection.Close()
            connection.Dispose()
        End Try
        ' After a logged failure this is Nothing, and callers must check for it.
        Return reader
    End Function


End Class
