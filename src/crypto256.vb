Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Keeps a licence record as type:value lines in licence.cry, each line Rijndael-encrypted with a
''' 256-bit key and block, CBC mode and zero padding, and stored as Base64. The IV string is kept
''' Base64-encoded in keyfile.cry. Building the object runs GetKeyFile, which either generates and
''' saves a random IV through Konfigurace or reads the stored one, so Encrypt and Decrypt depend on
''' it. GetLicence writes a trial record when licence.cry is absent; otherwise DecryptLic fills
''' LicType and LicValue. GetLicenceKey folds the encrypted Konfigurace.FyMacAddr into one XOR
''' number.
''' </summary>
Class crypto256
    'ENCRYPT
	Dim sKy as String = "YOUR-32-BYTE-ENCRYPTION-KEY-HERE" 'key
	''' <summary>
	''' The initializer calls GetKeyFile while the object is built, so creating a crypto256 reads or
	''' creates keyfile.cry. The string it yields, taken as ASCII bytes, is the IV for every Encrypt
	''' and Decrypt, and with BlockSize 256 it must come to 32 bytes.
	''' </summary>
	Dim sIV As String = GetKeyFile

    Dim errmsg As String = "" 'chybová zpráva

    Public LicType As String = "" 'typ licence
    Public LicValue As String = "" 'hodnota licence (datum, pocet vaziem, mac)

    Function GetKeyFile() As String
        'nacte soubor keyfile.cry
        Dim kliq As String = ""
        If IO.File.Exists(Application.StartupPath & "\keyfile.cry") = False Then
            'vypocitat novy random string
            Dim newrandom As String = Konfigurace.GetRandomString
            sIV = newrandom
            EncrytpKey(newrandom)
            kliq = newrandom
        Else
            ' DecryptKey appends a carriage return after each stored line, and that character
            ' becomes part of the IV string.
            kliq = DecryptKey()    'nacteni klice ze souboru keyfile.cry
        End If

        Return kliq

    End Function

    ''' <summary>
    ''' Overwrites licence.cry, because the writer is opened without append, and encrypts each input
    ''' line separately into one Base64 line. Any exception closes the writer and returns False.
    ''' </summary>
    Private Function EncrytpLic(ByVal retezec As String) As Boolean
        'zašifruje a uloží do licence.cry řetězec se vstupem type:value
        'zašifruje vstup po řádcích,
        Dim path As String = Application.StartupPath & "\licence.cry"
        Dim oStreamWriter As IO.StreamWriter = New IO.StreamWriter(path)

        Dim sr As New IO.StringReader(retezec)
        Dim inline As String = ""

        Dim enc As New System.Text.UTF8Encoding

        Try
            'prochazet po radcich
            Do
                'zapisovat
                inline = sr.ReadLine

                ' A Visual Basic string compared with Nothing is equal when empty, so a blank line
                ' ends the loop like end of input, and later lines are skipped; the other loops
                ' here behave the same.
                If (inline = Nothing) Then Exit Do
                Dim encr As String = Encrypt(inline)
                oStreamWriter.WriteLine(encr)
            Loop
        Catch ex As Exception
            oStreamWriter.Close()
            Return False
        End Try

        oStreamWriter.Close()
        Return True
    End Function

    Function DecryptLic() As String
        'desifruje licenci a naplní promenne LicType a LicValue

        Dim path As String = Application.StartupPath & "\licence.cry"
        ' Decrypts every line, joins them with carriage returns, then parses the joined text
        ' again; LicType and LicValue change only if no line failed.
        Dim lReader As New System.IO.StreamReader(path)

        Dim sr As New IO.StringReader(lReader.ReadToEnd)
        Dim inline As String = "" 'vstup
        Dim decoded As String = "" 'desifrovany radek
        Dim result As String = "" 'vystup

        Dim enc As New System.Text.UTF8Encoding

        Dim error_EX As Boolean = False

        Do
            inline = sr.ReadLine
            If (inline = Nothing) Then Exit Do

            decoded = Decrypt(inline)
            If (decoded Is Nothing) Then error_EX = True Else result = result & decoded & vbCr
        Loop

        lReader.Close()

        If (error_EX = True) Then
            MsgBox("Nepodařilo se dekódovat nastavení! Kontaktujte, prosím, technickou podporu.", "Chyba", "")
            Return result
        Else

            'poskladat
            'nacist
            Dim sra As New IO.StringReader(result)
            Dim inlinea As String = ""
            Dim type As String = ""
            Dim val As String = ""

            Do
                inlinea = sra.ReadLine
                If (inlinea = Nothing) Then Exit Do

                ' Splits at the first colon, so the value may contain colons; a line without one
                ' makes IndexOf return -1 and Substring throw. Later lines overwrite earlier ones,
                ' e.g. 'trial:1700000000' gives LicType 'trial' and LicValue '1700000000' plus the
                ' NUL characters Decrypt leaves.
                type = inlinea.Substring(0, inlinea.IndexOf(":"))
                val = inlinea.Substring(inlinea.IndexOf(":") + 1)

                LicType = type
                LicValue = val
            Loop

            Return result

        End If

    End Function

    Function GetLicenceKey() As String
        'poskladat platnou licenci ze vstupu (zjistit mac, serial disku?)
        'zjisteni MAC

        Dim srr As New IO.StringReader(Konfigurace.FyMacAddr)
        Dim inlinearr As String = ""

        Dim greal() As Byte = Nothing
        Try
            Do
                inlinearr = srr.ReadLine

                If (inlinearr = Nothing) Then Exit Do
                Dim decodedLine() As Byte = Convert.FromBase64String(Encrypt(inlinearr))
                greal = decodedLine
            Loop
        Catch ex As Exception
            Return ""
        End Try

        'XORing

        Dim cf As Integer = 0

        Dim ilencount As Integer = greal.Count
        Dim iarray As Integer = ilencount / 4

        ' Each byte widens to Integer, goes through ToString and converts back implicitly for Xor,
        ' so cf is the XOR of all bytes, from 0 to 255; bytes 15 and 240 give 255.
        For Each i As Integer In greal
            cf = cf Xor i.ToString()
        Next

        Return cf.ToString

    End Function

    Sub GetLicence()
        '1. kontrola jestli licence.cry existuje, pokud ne
        If IO.File.Exists(Application.StartupPath & "\licence.cry") = False Then
            'trial
            LicType = "trial"
            ' Seconds since the Unix epoch in UTC, as a Double string that may carry a fraction;
            ' it is saved at once so later runs read it through DecryptLic.
            LicValue = (DateTime.UtcNow - New DateTime(1970, 1, 1, 0, 0, 0)).TotalSeconds.ToString
            EncrytpLic(LicType & ":" & LicValue)
            Exit Sub
        Else
            DecryptLic()
        End If

    End Sub


    Private Function EncrytpKey(ByVal retezec As String) As Boolean
        'zakóduje (base64) a uloží do keyfile.cry zadaný řetězec
        'zakóduje vstup po řádcích,
        Dim path As String = Application.StartupPath & "\keyfile.cry"
        Dim oStreamWriter As IO.StreamWriter = New IO.StreamWriter(path)

        Dim sr As New IO.StringReader(retezec)
        Dim inline As String = ""

        Dim enc As New System.Text.UTF8Encoding

        Try
            'prochazet po radcich
            Do
                'zapisovat
                inline = sr.ReadLine

                If (inline = Nothing) Then Exit Do
                ' Characters outside ASCII become '?'; this step only encodes as Base64 and does
                ' not encrypt.
                Dim encr() As Byte = System.Text.Encoding.ASCII.GetBytes(inline)
                oStreamWriter.WriteLine(Convert.ToBase64String(encr))
            Loop
        Catch ex As Exception
            oStreamWriter.Close()
            Return False
        End Try

        oStreamWriter.Close()
        Return True
    End Function

    Private Function DecryptKey() As String
        'dekóduje klíč ze souboru keyfile.cry

        Dim path As String = Application.StartupPath & "\keyfile.cry"
        Dim lReader As New System.IO.StreamReader(path)

        Dim sr As New IO.StringReader(lReader.ReadToEnd)
        Dim inline As String = "" 'vstup
        Dim decoded As Byte() 'desifrovany radek
        Dim result As String = "" 'vystup

        Dim enc As New System.Text.UTF8Encoding

        Dim error_EX As Boolean = False

        Do
            inline = sr.ReadLine
            If (inline = Nothing) Then Exit Do

            decoded = Convert.FromBase64String(inline)
            If (decoded Is Nothing) Then error_EX = True Else result = result & enc.GetString(decoded) & vbCr
        Loop

        lReader.Close()

        If (error_EX = True) Then
            MsgBox("Nepodařilo se ověřit licenci! Kontaktujte, prosím, technickou podporu.", "Chyba", "--")
        End If

        Return result

    End Function

#Region "loolz"
    'CRYPTOOOOO
    Public Function Decrypt(ByVal prm_text_to_decrypt As String)

        Dim sEncryptedString As String = prm_text_to_decrypt

        Dim myRijndael As New System.Security.Cryptography.RijndaelManaged()

        ' Padding, mode, key size and block size must match Encrypt, or the ciphertext cannot be
        ' read back.
        myRijndael.Padding = Security.Cryptography.PaddingMode.Zeros
        myRijndael.Mode = Security.Cryptography.CipherMode.CBC
        myRijndael.KeySize = 256
        myRijndael.BlockSize = 256
        Dim key() As Byte = System.Text.Encoding.ASCII.GetBytes(sKy)
        Dim IV() As Byte = System.Text.Encoding.ASCII.GetBytes(sIV)

        Dim decryptor As ICryptoTransform = myRijndael.CreateDecryptor(key, IV)
        Dim sEncrypted As Byte() = Convert.FromBase64String(sEncryptedString)
        ' A Visual Basic array bound is the upper index, so this holds Length + 1 bytes, and zero
        ' padding is not stripped. A 10-character text encrypts to one 32-byte block and comes
        ' back as 33 characters, 23 of them NUL.
        Dim fromEncrypt() As Byte = New [Byte](sEncrypted.Length) {}
        Dim msDecrypt As MemoryStream = New MemoryStream(sEncrypted)

        Dim csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)
        csDecrypt.Read(fromEncrypt, 0, fromEncrypt.Length)

        Return System.Text.Encoding.ASCII.GetString(fromEncrypt)

    End Function

    '///////////////////////////FUNKCE ENCRYPT
    'VSTUPEM JE 1:POZADOVANY STRING ZASIFROVAT! 
    'VYSTUPEM JE STRING KTERY BYL ZASIFROVAN

    Public Function Encrypt(ByVal prm_text_to_encrypt As String)

        Dim sToEncrypt As String = prm_text_to_encrypt

        Dim myRijndael As New Security.Cryptography.RijndaelManaged
        myRijndael.Padding = Security.Cryptography.PaddingMode.Zeros
        myRijndael.Mode = Security.Cryptography.CipherMode.CBC
        myRijndael.KeySize = 256
        myRijndael.BlockSize = 256

        Dim key() As Byte = System.Text.Encoding.ASCII.GetBytes(sKy)
        Dim IV() As Byte = System.Text.Encoding.ASCII.GetBytes(sIV)

        Dim encryptor As ICryptoTransform = myRijndael.CreateEncryptor(key, IV)

        Dim msEncrypt As New System.IO.MemoryStream()
        Dim csEncrypt As New CryptoStream(msEncrypt,
             encryptor, CryptoStreamMode.Write)

        Dim toEncrypt() As Byte =
            System.Text.Encoding.ASCII.GetBytes(sToEncrypt)

        'Write all data to the crypto stream and flush it.
        csEncrypt.Write(toEncrypt, 0, toEncrypt.Length)
        ' FlushFinalBlock zero-pads the last block to 32 bytes: the 16-byte 'trial:1700000000'
        ' becomes 32 bytes and 44 Base64 characters, while input already a multiple of 32 gets no
        ' padding.
        csEncrypt.FlushFinalBlock()

        'Get encrypted array of bytes.
        Dim encrypted() As Byte = msEncrypt.ToArray

        Return Convert.ToBase64String(encrypted)

    End Function
#End Region

End Class
