''' <summary>
''' Holds the licence state in shared fields and reads and writes key-value settings in the
''' konfigurace table. The constructor must run before the shared licence fields mean anything. It
''' picks this computer's MAC address, asks crypto256 for the licence, and from the licence's type
''' and value sets isTrial, MacAddr and, for a trial, TrialDays. getKonf and setKonf each open and
''' close their own connection through database.ConnString. They log failures instead of throwing,
''' and then return the given default or False.
''' </summary>
Public Class Konfigurace
    Public Shared isTrial As Boolean = True
    Public Shared TrialPeriod As Integer = 30 'počet dní trial verze
    Public Shared TrialDays As Integer = 0 'dní od začátku trial verze
    Public Shared MacAddr As String = "" 'mac adresa z licence
    Public Shared FyMacAddr As String = "" 'mac adresa tohoto počítače

    Public Sub New()
        FyMacAddr = ""
        ' Takes the first non-loopback interface with a non-empty address, in the order the system
        ' lists them; if none has one, FyMacAddr stays empty.
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            Dim mac As String = nic.GetPhysicalAddress().ToString()
            If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso mac <> "" Then
                FyMacAddr = mac
                Exit For
            End If
        Next
        'načtení licence (první start zapíše trial)
        Dim lic As New crypto256
        lic.GetLicence()
        isTrial = lic.LicType = "trial"
        ' For a trial the same value holds the start time, so MacAddr then carries that number
        ' rather than an address.
        MacAddr = lic.LicValue.TrimEnd(Chr(0))
        If isTrial Then
            ' LicValue holds the trial's start in Unix seconds; Val reads its whole part.
            TrialDays = Int(((DateTime.UtcNow - New DateTime(1970, 1, 1, 0, 0, 0)).TotalSeconds - Val(lic.LicValue)) / 86400)
        End If
    End Sub

    Public Shared Function getKonf(ByVal klic As String, ByVal vychozi As String) As String
        Dim sql As String = "SELECT hodnota FROM konfigurace WHERE klic=@klic"
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim command As New SqlCeCommand(sql, conn)
        command.Parameters.AddWithValue("@klic", klic)
        Try
            conn.Open()
            Dim hodnota As Object = command.ExecuteScalar()
            ' A missing key (Nothing) or a NULL value falls through to vychozi, as does any error
            ' caught below.
            If hodnota IsNot Nothing AndAlso Not IsDBNull(hodnota) Then Return hodnota.ToString
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
        Return vychozi
    End Function

    Public Shared Function setKonf(ByVal klic As String, ByVal hodnota As String) As Boolean
        Dim sql As String = "SELECT COUNT(*) FROM konfigurace WHERE klic=@klic"
        Dim conn As New SqlCeConnection(database.ConnString)
        Try
            conn.Open()
            Dim command As New SqlCeCommand(sql, conn)
            command.Parameters.AddWithValue("@klic", klic)
            ' The count decides between UPDATE and INSERT, so a key written through here is stored
            ' only once.
            If CInt(command.ExecuteScalar()) > 0 Then
                sql = "UPDATE konfigurace SET hodnota=@hodnota WHERE klic=@klic"
            Else
                sql = "INSERT INTO konfigurace (klic, hodnota) VALUES (@klic, @hodnota)"
            End If
            ' A new command is built because the SQL text changed; the parameters are matched by
            ' name, so their order need not follow the statement.
            command = New SqlCeCommand(sql, conn)
            command.Parameters.AddWithValue("@klic", klic)
            command.Parameters.AddWithValue("@hodnota", hodnota)
            command.ExecuteScalar()
            Return True
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
            ' A failure in either the count or the write is logged and reported as False.
            Return False
        Finally
            conn.Close()
            conn.Dispose()
        End Try
    End Function

    ''' <summary>32 random letters and digits, the IV that crypto256 keeps in keyfile.cry.</summary>
    Public Shared Function GetRandomString() As String
        Const znaky As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Dim bajty(31) As Byte
        Dim vysledek As String = ""
        Security.Cryptography.RandomNumberGenerator.Create().GetBytes(bajty)
        For Each b As Byte In bajty
            ' Each random byte picks a character by its remainder over 62: a byte of 200 gives 200
            ' Mod 62 = 14, the letter O.
            vysledek &= znaky(b Mod znaky.Length)
        Next
        Return vysledek
    End Function

    Public Shared Function RemoveAplhaChars(ByVal s As String) As String
        ' Keeps every character that is not a letter, so digits, separators and spaces stay:
        ' "AB-12:cd" gives "-12:".
        Return New String(s.Where(Function(c) Not Char.IsLetter(c)).ToArray())
    End Function
End Class
