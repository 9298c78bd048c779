' Stand-in for SQL Server Compact 4 (System.Data.SqlServerCe), Microsoft's Windows-only embedded
' engine. Only the members RegWeighing calls; each hands on to MySqlConnector against MariaDB.
' The program's connection string (a .sdf file) is not used: server, database and login come from
' the environment variable REGWEIGHING_DB, by default the database on this machine.
Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Implements IDisposable
        Friend ReadOnly Inner As MySqlConnection

        Public Sub New(ByVal connectionString As String)
            Dim setting As String = Environment.GetEnvironmentVariable("REGWEIGHING_DB")
            If String.IsNullOrEmpty(setting) Then setting = "Server=localhost;Database=regweighing;User ID=regweighing;Password=regweighing"
            Inner = New MySqlConnection(setting)
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeCommand
        Friend ReadOnly Inner As MySqlCommand

        Public Sub New(ByVal sql As String, ByVal connection As SqlCeConnection)
            Inner = New MySqlCommand(ToMariaDb(sql), connection.Inner)
        End Sub

        ''' <summary>SQL Server Compact's "SELECT TOP n ..." is "SELECT ... LIMIT n" in MariaDB.</summary>
        Friend Shared Function ToMariaDb(ByVal sql As String) As String
            ' Unlike the real engine, which takes the SQL as it is, this rewrites a TOP at the
            ' very start: "SELECT TOP (5) * FROM t" becomes "SELECT * FROM t LIMIT 5".
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s*\(?\s*(\d+)\s*\)?\s+", RegexOptions.IgnoreCase)
            If Not top.Success Then Return sql
            Return "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
        End Function

        Public ReadOnly Property Parameters As MySqlParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Inner.ExecuteReader())
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As SqlCeDataReader
            Return New SqlCeDataReader(Inner.ExecuteReader(behavior))
        End Function

        ''' <summary>
        ''' A COUNT(*) comes back from MariaDB as a Long, where SQL Server Compact gives an Integer;
        ''' the callers' CInt and CLng take either.
        ''' </summary>
        Public Function ExecuteScalar() As Object
            Return Inner.ExecuteScalar()
        End Function
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly Inner As MySqlDataReader

        Friend Sub New(ByVal reader As MySqlDataReader)
            Inner = reader
        End Sub

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            Return Inner.GetInt32(i)
        End Function

        Public Function GetInt64(ByVal i As Integer) As Long
            Return Inner.GetInt64(i)
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return Inner.GetString(i)
        End Function

        Public Function GetDouble(ByVal i As Integer) As Double
            Return Inner.GetDouble(i)
        End Function

        Public Function GetDecimal(ByVal i As Integer) As Decimal
            Return Inner.GetDecimal(i)
        End Function

        Public Function GetDateTime(ByVal i As Integer) As DateTime
            Return Inner.GetDateTime(i)
        End Function

        Public Function IsDBNull(ByVal i As Integer) As Boolean
            Return Inner.IsDBNull(i)
        End Function

        Public Function GetOrdinal(ByVal name As String) As Integer
            Return Inner.GetOrdinal(name)
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            Return Inner.GetValue(i)
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Private ReadOnly Inner As MySqlDataAdapter
        Public ReadOnly Property SelectCommand As SqlCeCommand

        Public Sub New(ByVal sql As String, ByVal connection As SqlCeConnection)
            SelectCommand = New SqlCeCommand(sql, connection)
            Inner = New MySqlDataAdapter(SelectCommand.Inner)
        End Sub

        Public Property MissingMappingAction As MissingMappingAction
            Get
                Return Inner.MissingMappingAction
            End Get
            Set(ByVal value As MissingMappingAction)
                Inner.MissingMappingAction = value
            End Set
        End Property

        Public Property MissingSchemaAction As MissingSchemaAction
            Get
                Return Inner.MissingSchemaAction
            End Get
            Set(ByVal value As MissingSchemaAction)
                Inner.MissingSchemaAction = value
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Fill(dataSet, srcTable)
        End Function
    End Class
End Namespace
