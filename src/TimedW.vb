' Runs a vehicle weighing station: weights come from a serial scale, or are typed in when
' konstanty.RucniVstup is set, and each save writes either an arrival row or a departure update to
' the vazeni table. TimedW_Load sets up the port and the poll timer, then fills the lookup combo
' boxes and the list of open records. DataReceivedHandler runs on the port's event thread, parses
' the frame for konstanty.ComProtocol and passes weight and status to the UI thread through
' Invoke. Each lookup ArrayList is parallel to its combo box, with a placeholder at index 0, so a
' selected index maps straight to its entry. aID decides whether Button1_Click inserts or updates.
Imports System.Data.SqlServerCe
Public Class TimedW
    ''' <summary>
    ''' The port is only stored here. TimedW_Load sets it to 9600 baud, 8 data bits, no parity and
    ''' one stop bit before opening it.
    ''' </summary>
    Public Sub New(ByVal sp As IO.Ports.SerialPort)
        InitializeComponent()
        SerialPort = sp
    End Sub
    Dim SerialPort As IO.Ports.SerialPort
    Dim actTB As TextBox
    ''' <summary>
    ''' One keyboard instance lives as long as the form. The Enter handlers below retarget its
    ''' defTextBox, and keybButt only shows it.
    ''' </summary>
    Dim keyb As New klavesnice
    ''' <summary>
    ''' Sleep time in milliseconds after a CAS ReadExisting. It stays 150 unless the CasTime setting
    ''' is numeric.
    ''' </summary>
    Dim tm As Integer = 150
    ''' <summary>
    ''' Note stored with a departure. It starts from the defPozn setting, is edited through
    ''' BPozn_Click and is reset after every successful save.
    ''' </summary>
    Dim aPozn As String = ""
    ''' <summary>
    ''' -1 means the next save inserts an arrival. Any other value is the vazeni id taken from the
    ''' row selected in prehled, and the save then updates that row.
    ''' </summary>
    Dim aID As Integer = -1
    ''' <summary>
    ''' Original GroupBox1 colour, captured at load so that leaving departure mode can restore it
    ''' after the Salmon highlight.
    ''' </summary>
    Dim pBG As Color
    Private Sub TimedW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Serial setup is skipped entirely in manual mode. The operator types the weight into aHm
        ' instead.
        If Not konstanty.RucniVstup Then
            If konstanty.ComProtocol <> Protocols.CONTINOUS Then
                ' Request-based protocols are polled by Timer1. For example, a CASTimer of 300
                ' gives a 450 ms poll interval. CONTINOUS frames arrive unrequested, so no timer
                ' runs for that protocol.
                Timer1.Interval = konstanty.CASTimer + 150
                Timer1.Enabled = True
            Else
                Timer1.Enabled = False
            End If
            With SerialPort
                .BaudRate = 9600
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
            End With
            ' The handler is attached before Open, so frames that arrive as soon as the port opens
            ' still raise it.
            AddHandler SerialPort.DataReceived, AddressOf DataReceivedHandler
            Try
                SerialPort.Open()
            Catch ex As Exception
                log.WriteLog(ex.Message & vbCr & vbCr & ex.StackTrace)
                MsgBox("Překontrolujte nastavení portu." & vbCrLf & ex.Message, vbCritical, "Chyba")
                ' If the port cannot be opened, the control disposes itself after the message and
                ' loads nothing more.
                Dispose()
                Exit Sub
            End Try
        Else
            aHm.ReadOnly = False
            aHm.Enabled = True
            aHm.BackColor = Color.White
        End If
        aTime.Text = Now.ToShortDateString & " " & Now.ToLongTimeString
        ' The registration text box is the keyboard's first target until another field gets focus.
        actTB = regID
        keyb.defTextBox = actTB
        SaveType.Text = "Příjezd"
        pBG = GroupBox1.BackColor

        ' A non-numeric CasTime value, for example "abc", is ignored and tm keeps 150.
        If Konfigurace.getKonf("CasTime", "") <> "" Then
            If IsNumeric(Konfigurace.getKonf("CasTime", "")) Then
                tm = CInt(Konfigurace.getKonf("CasTime", ""))
            End If
        End If

        ' The note button stays off until a record is picked in prehled or Button2_Click switches
        ' it on.
        BPozn.Enabled = False
        aPozn = Konfigurace.getKonf("defPozn", "")
        ' The lookups are filled before LoadData. Each one also selects its placeholder entry.
        LoadTara()
        LoadAdre()
        LoadKate()
        LoadMat()
        LoadData()
    End Sub
    ''' <summary>
    ''' Lists weighings that have no departure time yet, meaning vehicles that arrived but have not
    ''' left. Values are read by column position (0, 2, 3, 4, 5, 6, 7, 8), so the table's column
    ''' order must match. The sub-item order built here (id first, spz second, nak last) is what
    ''' prehled_SelectedIndexChanged reads back by index.
    ''' </summary>
    Private Sub LoadData()
        Dim sql As String = "SELECT * FROM vazeni WHERE odjezd is null"
        Dim Dreader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim command As New SqlCeCommand(sql, conn)
        Try
            conn.Open()
            Dreader = command.ExecuteReader()
            Dim Araylist As New ArrayList
            Dim id, spz, pr, phm, pohm, odj, zak, nak As String
            While Dreader.Read()
                id = Dreader.GetInt32(0).ToString
                spz = Dreader.GetString(2)
                pr = Dreader.GetDateTime(3).ToString
                phm = Dreader.GetDecimal(4).ToString
                odj = ""
                ' Nullable columns become empty strings, so each ListViewItem always has eight
                ' sub-items.
                If Not Dreader.IsDBNull(5) Then
                    odj = Dreader.GetDateTime(5).ToString
                End If
                pohm = ""
                If Not Dreader.IsDBNull(6) Then
                    pohm = Dreader.GetDecimal(6).ToString
                End If
                zak = ""
                If Not Dreader.IsDBNull(7) Then
                    zak = Dreader.GetString(7).ToString
                End If
                nak = ""
                If Not Dreader.IsDBNull(8) Then
                    nak = Dreader.GetString(8).ToString
                End If
                Araylist.Add(New ListViewItem(New String() {id, spz, pr, phm, odj, pohm, zak, nak}))
            End While
            ' The list is cleared only after every row has been read. A failure while reading
            ' skips straight to the Catch, and the previous contents stay visible.
            prehled.Items.Clear()
            prehled.BeginUpdate()
            prehled.Items.AddRange(Araylist.ToArray(GetType(ListViewItem)))
            prehled.EndUpdate()
            Dreader.Close()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
        Finally
            ' The connection is released on every path. The reader is closed only on the success
            ' path.
            conn.Close()
            conn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Each entry in these lists is a three-element ArrayList of id, description and a third value
    ''' (a tara weight, or a text column). Entry i belongs to combo item i.
    ''' </summary>
    Dim TaraArray As New ArrayList
    Dim SortArray As New ArrayList
    Dim SkupArray As New ArrayList
    Dim AdreArray As New ArrayList
    Dim rucne As Boolean = False
    ''' <summary>
    ''' Fills TaraArray and taraSelect together. The placeholder at index 0 has id -1 and weight 0,
    ''' so a save without a tara stores 0. Each row adds id (Int32), popis and a Double weight,
    ''' shown as "name [weight]".
    ''' </summary>
    Private Sub LoadTara()
        Dim sql As String = "SELECT * FROM tary order by popis"
        Dim Dreader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim command As New SqlCeCommand(sql, conn)
        TaraArray = New ArrayList
        Try
            conn.Open()
            Dreader = command.ExecuteReader()
            Dim Aitem As ArrayList
            taraSelect.Items.Clear()
            taraSelect.BeginUpdate()
            Aitem = New ArrayList
            Aitem.Add(-1)
            Aitem.Add("NEPOUŽITA")
            Aitem.Add(0)
            TaraArray.Add(Aitem)
            taraSelect.Items.Add("NEPOUŽITA [0]")
            While Dreader.Read()
                Aitem = New ArrayList
                Aitem.Add(Dreader.GetInt32(0))
                Aitem.Add(Dreader.GetString(1))
                Aitem.Add(Dreader.GetDouble(2))
                TaraArray.Add(Aitem)
                taraSelect.Items.Add(Dreader.GetString(1) & " [" & Dreader.GetDouble(2).ToString & "]")
            End While
            taraSelect.EndUpdate()
            Dreader.Close()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
        taraSelect.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' One query feeds three combos: zakaznik, puvod and prepravce. All three share AdreArray, so
    ''' the same index in any of them selects the same address entry. Ids are read as Int64 here,
    ''' unlike the Int32 used for tary.
    ''' </summary>
    Private Sub LoadAdre()
        Dim sql As String = "SELECT * FROM adresy order by jmeno"
        Dim Dreader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim command As New SqlCeCommand(sql, conn)
        AdreArray = New ArrayList
        Try
            conn.Open()
            Dreader = command.ExecuteReader()
            Dim Aitem As ArrayList
            zakaznik.Items.Clear()
            zakaznik.BeginUpdate()
            puvod.Items.Clear()
            puvod.BeginUpdate()
            prepravce.Items.Clear()
            prepravce.BeginUpdate()
            Aitem = New ArrayList
            Aitem.Add(-1)
            Aitem.Add("NEVYBRÁN")
            Aitem.Add("")
            AdreArray.Add(Aitem)
            zakaznik.Items.Add("NEVYBRÁN [0]")
            puvod.Items.Add("NEVYBRÁN [0]")
            prepravce.Items.Add("NEVYBRÁN [0]")
            While Dreader.Read()
                Aitem = New ArrayList
                Aitem.Add(Dreader.GetInt64(0))
                Aitem.Add(Dreader.GetString(1))
                Aitem.Add(Dreader.GetString(2))
                AdreArray.Add(Aitem)
                zakaznik.Items.Add(Dreader.GetString(1) & " [" & Dreader.GetInt64(0).ToString & "]")
                puvod.Items.Add(Dreader.GetString(1) & " [" & Dreader.GetInt64(0).ToString & "]")
                prepravce.Items.Add(Dreader.GetString(1) & " [" & Dreader.GetInt64(0).ToString & "]")
            End While
            zakaznik.EndUpdate()
            puvod.EndUpdate()
            prepravce.EndUpdate()
            Dreader.Close()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
        ' All three address combos start on the shared placeholder, whose id is -1.
        zakaznik.SelectedIndex = 0
        puvod.SelectedIndex = 0
        prepravce.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same pattern as LoadTara: the rows from kategorie go to SkupArray and kateSelect. The
    ''' placeholder's third value is an empty string instead of a weight.
    ''' </summary>
    Private Sub LoadKate()
        Dim sql As String = "SELECT * FROM kategorie order by popis"
        Dim Dreader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim command As New SqlCeCommand(sql, conn)
        SkupArray = New ArrayList
        Try
            conn.Open()
            Dreader = command.ExecuteReader()
            Dim Aitem As ArrayList
            kateSelect.Items.Clear()
            kateSelect.BeginUpdate()
            Aitem = New ArrayList
            Aitem.Add(-1)
            Aitem.Add("NEVYBRÁNA")
            Aitem.Add("")
            SkupArray.Add(Aitem)
            kateSelect.Items.Add("NEVYBRÁNA [0]")
            While Dreader.Read()
                Aitem = New ArrayList
                Aitem.Add(Dreader.GetInt64(0))
                Aitem.Add(Dreader.GetString(1))
                Aitem.Add(Dreader.GetString(2))
                SkupArray.Add(Aitem)
                kateSelect.Items.Add(Dreader.GetString(1) & " [" & Dreader.GetInt64(0).ToString & "]")
            End While
            kateSelect.EndUpdate()
            Dreader.Close()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
        kateSelect.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Rows from material go to SortArray and zboziSelect, with the same placeholder and layout as
    ''' LoadKate.
    ''' </summary>
    Private Sub LoadMat()
        Dim sql As String = "SELECT * FROM material order by popis"
        Dim Dreader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim command As New SqlCeCommand(sql, conn)
        SortArray = New ArrayList
        Try
            conn.Open()
            Dreader = command.ExecuteReader()
            Dim Aitem As ArrayList
            zboziSelect.Items.Clear()
            zboziSelect.BeginUpdate()
            Aitem = New ArrayList
            Aitem.Add(-1)
            Aitem.Add("NEVYBRÁNA")
            Aitem.Add("")
            SortArray.Add(Aitem)
            zboziSelect.Items.Add("NEVYBRÁNA [0]")
            While Dreader.Read()
                Aitem = New ArrayList
                Aitem.Add(Dreader.GetInt64(0))
                Aitem.Add(Dreader.GetString(1))
                Aitem.Add(Dreader.GetString(2))
                SortArray.Add(Aitem)
                zboziSelect.Items.Add(Dreader.GetString(1) & " [" & Dreader.GetInt64(0).ToString & "]")
            End While
            zboziSelect.EndUpdate()
            Dreader.Close()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
        zboziSelect.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' SerialPort raises this on a secondary thread, so controls are touched only through Invoke at
    ''' the end. A raw result of "0" skips parsing and is shown directly with an empty status.
    ''' </summary>
    Private Sub DataReceivedHandler(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        ' This method will be called when there is data waiting in the port's buffer
        Dim sp As IO.Ports.SerialPort = sender
        ' Display whatever is in the buffer as text
        Dim str As String = ""

        ' Every protocol except CAS reads up to a CR. If that fails, whatever is buffered is used,
        ' and "0" is used if even that fails.
        If konstanty.ComProtocol <> Protocols.CAS Then
            Try
                ' ReadTo waits for a CR, up to the port's ReadTimeout. A timeout falls through to
                ' ReadExisting.
                str = sp.ReadTo(vbCr)
            Catch ex As Exception
                Try
                    str = sp.ReadExisting
                Catch f As Exception
                    str = "0"
                End Try
            End Try
        Else
            Try
                str = sp.ReadExisting
                ' CAS reads whatever is buffered and then pauses tm milliseconds (150
                ' unless CasTime is numeric).
                Threading.Thread.Sleep(tm)
            Catch ex As Exception
                str = "0"
            End Try
        End If
        ' Inside this block the local string aHm hides the form's aHm text box. Parsing works on
        ' the string, and only UpdateAVal writes the control.
        If str <> "0" Then
            Dim aHm As String = "0"
            Dim stav As String = ""
            If konstanty.ComProtocol = Protocols.CONTINOUS Then
                Try
                    Dim bz As String() = str.Split(","c)
                    If bz.Length = 3 Then
                        ' CONTINOUS frame example: "ST,GS,  12.50kg" gives status "ST" and weight
                        ' "12,50". "kg" is removed before "g".
                        aHm = bz(2).Replace(".", ",").Trim.Replace("kg", "").Replace("g", "")
                        stav = bz(0).Trim
                    End If
                Catch ex As Exception

                End Try
            ElseIf konstanty.ComProtocol = Protocols.ASC Then
                Try
                    Dim bz As String() = str.Split(","c)
                    ' ASC expects exactly two fields, status and weight. Any other count
                    ' leaves the weight at "0".
                    If bz.Length = 2 Then
                        aHm = Konfigurace.RemoveAplhaChars(bz(1)).Replace(".", ",").Trim.Replace("kg", "").Replace("g", "")
                        stav = bz(0).Trim
                    End If
                Catch ex As Exception

                End Try
            ElseIf konstanty.ComProtocol = Protocols.ONDE Then
                Try
                    Dim bz As String() = str.Split(","c)
                    ' ONDE expects four fields, with the weight in the third.
                    If bz.Length = 4 Then
                        ' The third field holds the weight and the first holds the status. The
                        ' same dot-to-comma and unit stripping as ASC is applied.
                        aHm = Konfigurace.RemoveAplhaChars(bz(2)).Replace(".", ",").Trim.Replace("kg", "").Replace("g", "")
                        stav = bz(0).Trim
                    End If
                Catch ex As Exception

                End Try
            ElseIf konstanty.ComProtocol = Protocols.SMART Then
                Try
                    ' Frames of five characters or fewer are ignored, leaving "0". A "?" at index
                    ' 1 or later marks the reading "US", otherwise "ST". A "?" at index 0 is not
                    ' counted, because IndexOf returns 0 and the test is > 0.
                    If str.Length > 5 Then
                        stav = IIf(str.IndexOf("?") > 0, "US", "ST")
                        aHm = Konfigurace.RemoveAplhaChars(str.Replace("?", ""))
                        If Not IsNumeric(aHm.Replace(".", ",")) Then
                            aHm = "0"
                        Else
                            ' Converting through Double rewrites the number in its shortest form,
                            ' for example without leading zeros.
                            Dim dval As Double = CDbl(aHm)
                            aHm = dval.ToString
                        End If
                    End If
                Catch ex As Exception

                End Try
            ElseIf konstanty.ComProtocol = Protocols.PRECIA Then
                Try
                    ' PRECIA ignores the first 8 characters and always clears the status.
                    Dim val As String = str.Substring(8).Trim()
                    aHm = Konfigurace.RemoveAplhaChars(val.Trim.Replace("kg", "").Replace("g", ""))
                    If Not IsNumeric(aHm.Replace(".", ",")) Then
                        aHm = "0.0"
                    Else
                        Dim splt As String() = aHm.Split("."c)
                        ' An integer part made only of zeros collapses to "0", so "000.5" becomes
                        ' "0.5". Any other integer part is kept unchanged, for example "0012".
                        aHm = IIf(splt(0).Replace("0", "").Length < 1, "0", splt(0))
                        If splt.Length > 1 Then
                            If splt(1).Length > 0 Then
                                aHm &= "." & splt(1)
                            End If
                        End If
                        Try
                            Dim dval As Double = CDbl(aHm)
                            aHm = dval.ToString
                        Catch ex As Exception

                        End Try
                    End If
                    stav = ""
                Catch ex As Exception

                End Try
            ElseIf konstanty.ComProtocol = Protocols.CAS Then
                ' A lone Chr(6) reply means the full frame has not arrived yet. The handler writes
                ' Chr(17), waits CASTimer milliseconds, and reads up to Chr(4) on the same event
                ' thread.
                If str = Chr(6) Then
                    'pokud auto print pak odeslat enter
                    SerialPort.Write(Chr(17))
                    Threading.Thread.Sleep(konstanty.CASTimer)
                    Dim pv As String
                    Try
                        str = sp.ReadTo(Chr(4))
                        pv = str.Replace(Chr(1), "")
                        pv = pv.Replace(Chr(2), "")
                        ' Trace: after Chr(1) and Chr(2) are removed, "S  12.5kgXY" loses its last
                        ' two characters, giving "S  12.5kg". The first character "S" becomes the
                        ' status. The rest loses two more characters and its spaces, giving
                        ' "12.5".
                        pv = pv.Substring(0, pv.Length - 2)
                        stav = pv.Substring(0, 1)
                        pv = pv.Substring(1)
                        aHm = pv.Substring(0, pv.Length - 2).Replace(" ", "")
                    Catch ex As Exception
                        aHm = "0"
                    End Try
                Else
                    Try
                        ' Otherwise the buffer may hold several CR-separated lines. The first line
                        ' with exactly four comma fields wins. For example, "ST,GS,01,  45.0kg"
                        ' gives status "ST" and weight "45.0".
                        Dim bz As String() = str.Split(ControlChars.Cr)
                        If bz.Length > 0 Then
                            For Each itx As String In bz
                                Dim rdr As String() = itx.Split(","c)
                                If rdr.Length = 4 Then
                                    stav = rdr(0).Trim.Substring(0, 2)
                                    aHm = rdr(3).Substring(0, rdr(3).Length - 2).Replace(" ", "")
                                    Exit For
                                End If
                            Next
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' Invoke blocks this thread until the UI thread has applied each value. The weight is
            ' shown before the status.
            Me.Invoke(New HmDelegate(AddressOf UpdateAVal), aHm)
            Me.Invoke(New StDelegate(AddressOf UpdateStab), stav)
        Else
            Me.Invoke(New HmDelegate(AddressOf UpdateAVal), str)
            Me.Invoke(New StDelegate(AddressOf UpdateStab), "")
        End If
    End Sub

    Public Delegate Sub HmDelegate(ByVal str As String)
    Private Sub UpdateAVal(ByVal str As String)
        ' This method will update the text boxes
        aHm.Text = str
    End Sub
    Public Delegate Sub StDelegate(ByVal str As String)
    Private Sub UpdateStab(ByVal str As String)
        Stat.Text = str
    End Sub
    ''' <summary>
    ''' Refreshes the clock label shown since load.
    ''' </summary>
    Private Sub Cas_Tick(sender As Object, e As EventArgs) Handles Cas.Tick
        aTime.Text = Now.ToShortDateString & " " & Now.ToLongTimeString
    End Sub

    Private Sub keybButt_Click(sender As Object, e As EventArgs) Handles keybButt.Click
        keyb.Show()
    End Sub
    ''' <summary>
    ''' Saves the current weighing. It inserts an arrival when aID is -1, otherwise it closes the
    ''' selected record as a departure. The form is reset only after the command succeeds.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If regID.Text.Trim.Length() < 1 Then
            MsgBox("Doplňte registrační značku", vbCritical + vbOKOnly, "Chyba")
            Exit Sub
        End If
        If aHm.Text.Trim.Length() < 1 Then
            MsgBox("Není načtena hmotnost", vbCritical + vbOKOnly, "Chyba")
            Exit Sub
        End If
        ' The weight must parse once dots become commas. For example, "12.5" is checked as "12,5".
        If Not IsNumeric(aHm.Text.Trim.Replace(".", ",")) Then
            MsgBox("Není načtena hmotnost", vbCritical + vbOKOnly, "Chyba")
            Exit Sub
        End If
        ' The combos and lists were filled in step, so SelectedIndex picks the matching entry.
        ' Index 0 gives the placeholder values (id -1, empty or zero).
        Dim Tara As ArrayList = TaraArray.Item(taraSelect.SelectedIndex)
        Dim skup As ArrayList = SkupArray.Item(kateSelect.SelectedIndex)
        Dim mat As ArrayList = SortArray.Item(zboziSelect.SelectedIndex)
        Dim Adre As ArrayList = AdreArray.Item(zakaznik.SelectedIndex)
        Dim puv As ArrayList = AdreArray.Item(puvod.SelectedIndex)
        Dim prv As ArrayList = AdreArray.Item(prepravce.SelectedIndex)
        ' The departure flag is derived only from aID, which row selection and the reset paths
        ' maintain.
        Dim pri As Boolean = aID = -1
        Dim sql As String = ""
        ' Parts are not zero-padded. For example, a minute of 7 is written as "7", not "07".
        Dim datumCas As String = CStr(Now.Year) & "-" & CStr(Now.Month) & "-" & CStr(Now.Day) & " " & CStr(Now.Hour) & ":" & CStr(Now.Minute) & ":" & CStr(Now.Second)
        If pri Then
            ' Numeric values (the weight, the tara weight and the lookup ids) go into the SQL
            ' text, with commas turned into dots for the decimal point. Text values go in as
            ' parameters. The customer's id goes to zak and its name to zakaznik.
            sql = "INSERT INTO vazeni (datum, spz, prijezd, phm, zakaznik, naklad, tara, tarapopis, " & _
                    "kate, katepopis, mate, matepopis, prep, preppopis, puvod, puvodpopis, zak) values ('" & datumCas & "', " & _
                    "@spz, '" & datumCas & "', " & aHm.Text.Replace(",", ".") & "," & _
                    " @zakaznik, @naklad, " & _
                    Tara(2).ToString.Replace(",", ".") & ",@tarapopis," & _
                    skup(0) & ", @katepopis, " & _
                    mat(0) & ", @matepopis, " & _
                    prv(0) & ", @preppopis, " & _
                    puv(0) & ", @puvodpopis, " & _
                    Adre(0) & ")"
        Else
            ' A departure writes only the time, the second weight and the note. This is why the
            ' lookup combos are disabled while a record is selected.
            sql = "UPDATE vazeni SET odjezd='" & datumCas & "', ohm=" & aHm.Text.Replace(",", ".") & _
                    ", poznamka=@poznamka WHERE id=" & CStr(aID)
        End If

        Dim conn As New SqlCeConnection(database.ConnString)
        Dim command As New SqlCeCommand(sql, conn)
        If pri Then
            command.Parameters.AddWithValue("@spz", regID.Text)
            command.Parameters.AddWithValue("@zakaznik", Adre(1))
            command.Parameters.AddWithValue("@naklad", naklad.Text)
            command.Parameters.AddWithValue("@tarapopis", Tara(1))
            command.Parameters.AddWithValue("@katepopis", skup(1))
            command.Parameters.AddWithValue("@matepopis", mat(1))
            command.Parameters.AddWithValue("@preppopis", prv(1))
            command.Parameters.AddWithValue("@puvodpopis", puv(1))
        Else
            command.Parameters.AddWithValue("@poznamka", aPozn)
        End If

        ' A failed command keeps the form as it is, so the weighing can be saved again.
        Try
            conn.Open()
            ' The statement returns no rows, and the result of ExecuteScalar is ignored.
            command.ExecuteScalar()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sql & vbCr & vbCr & ex.Message)
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Chyba")
            Exit Sub
        Finally
            conn.Close()
            conn.Dispose()
        End Try

        ' After a save the form returns to arrival mode. In manual mode the typed weight is also
        ' cleared to "0".
        If konstanty.RucniVstup Then aHm.Text = "0"
        regID.Text = ""
        regID.ReadOnly = False
        naklad.Text = ""
        aID = -1
        ' The next departure starts again from the configured note.
        aPozn = Konfigurace.getKonf("defPozn", "")
        taraSelect.SelectedIndex = 0
        zakaznik.SelectedIndex = 0
        kateSelect.SelectedIndex = 0
        zboziSelect.SelectedIndex = 0
        prepravce.SelectedIndex = 0
        puvod.SelectedIndex = 0
        GroupBox1.BackColor = pBG
        SaveType.Text = "Příjezd"
        ' Reloading drops a departed record, whose odjezd is now set, from the open list and shows
        ' a new arrival.
        LoadData()
    End Sub

    ''' <summary>
    ''' Exit runs in bg1's DoWork. The IsBusy check stops a second click from starting it again
    ''' while it is already running.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("Opravdu ukončit aplikaci ?", vbYesNo + vbQuestion, "Kone") = MsgBoxResult.Yes Then
            Try
                If Not bg1.IsBusy Then bg1.RunWorkerAsync()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Exceptions from closing the port are swallowed, so shutdown always reaches the exit calls.
    ''' </summary>
    Private Sub bg1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bg1.DoWork
        Try
            SerialPort.Close()

        Catch ex As Exception

        End Try
        Application.ExitThread()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Abandons departure mode without saving. It clears aID, restores the arrival look and
    ''' re-enables the lookups. Of the combos, only zakaznik is reset to its placeholder, and aPozn
    ''' keeps its current value.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        aID = -1
        If konstanty.RucniVstup Then aHm.Text = "0"
        regID.Text = ""
        zakaznik.SelectedIndex = 0
        naklad.Text = ""
        regID.ReadOnly = False
        GroupBox1.BackColor = pBG
        SaveType.Text = "Příjezd"
        BPozn.Enabled = True
        zakaznik.Enabled = True
        kateSelect.Enabled = True
        zboziSelect.Enabled = True
        taraSelect.Enabled = True
        puvod.Enabled = True
        prepravce.Enabled = True
    End Sub

    ''' <summary>
    ''' Picking an open record switches to departure mode. Sub-items 0, 1 and 7 are read in the
    ''' order LoadData built them. When the selection is cleared, Count is 0 and the current mode is
    ''' kept.
    ''' </summary>
    Private Sub prehled_SelectedIndexChanged(sender As Object, e As EventArgs) Handles prehled.SelectedIndexChanged
        If prehled.SelectedItems.Count > 0 Then
            If konstanty.RucniVstup Then aHm.Text = "0"
            aID = CInt(prehled.SelectedItems(0).SubItems(0).Text)
            regID.Text = prehled.SelectedItems(0).SubItems(1).Text
            naklad.Text = prehled.SelectedItems(0).SubItems(7).Text
            regID.ReadOnly = True
            GroupBox1.BackColor = Color.Salmon
            SaveType.Text = "Odjezd"
            BPozn.Enabled = True
            ' The lookups are locked because the departure UPDATE does not write them.
            zakaznik.Enabled = False
            kateSelect.Enabled = False
            zboziSelect.Enabled = False
            taraSelect.Enabled = False
            puvod.Enabled = False
            prepravce.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sends the poll request for the active protocol while the port is open. The replies are
    ''' parsed in DataReceivedHandler.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If SerialPort.IsOpen Then
            ' Poll request per protocol. CONTINOUS never gets here, because Timer1 is disabled
            ' for it at load.
            If konstanty.ComProtocol = Protocols.ASC Or konstanty.ComProtocol = Protocols.ONDE Then
                SerialPort.Write("R" & vbCrLf)
            ElseIf konstanty.ComProtocol = Protocols.CAS Then
                ' CAS sends Chr(5), waits 50 ms, then sends Chr(17). A failure on that second
                ' write is ignored.
                SerialPort.Write(Chr(5))
                Threading.Thread.Sleep(50)
                Try
                    SerialPort.Write(Chr(17))
                Catch ex As Exception

                End Try

            ElseIf konstanty.ComProtocol = Protocols.PRECIA Then
                SerialPort.Write(Chr(1) & Chr(5) & "01L" & vbCrLf)
            ElseIf konstanty.ComProtocol = Protocols.SMART Then
                SerialPort.Write("P" & vbCr)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens prehledy modally, so the weighing form waits until it closes.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim add As New prehledy()
        add.ShowDialog()
    End Sub

    Private Sub TextBox1_Enter(sender As Object, e As EventArgs)
        keyb.defTextBox = sender
    End Sub
    Private Sub naklad_Enter(sender As Object, e As EventArgs) Handles naklad.Enter
        keyb.defTextBox = sender
    End Sub
    Private Sub regID_Enter(sender As Object, e As EventArgs) Handles regID.Enter
        keyb.defTextBox = sender
    End Sub
    ''' <summary>
    ''' The weight box becomes the keyboard target only in manual mode, when the scale is not
    ''' filling it.
    ''' </summary>
    Private Sub aHM_Enter(sender As Object, e As EventArgs) Handles aHm.Enter
        If konstanty.RucniVstup Then keyb.defTextBox = sender
    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' The dialog starts from the current note. Only an OK result replaces it, and Cancel keeps the
    ''' previous text. The dialog is disposed explicitly because a form shown with ShowDialog is not
    ''' disposed when it closes.
    ''' </summary>
    Private Sub BPozn_Click(sender As Object, e As EventArgs) Handles BPozn.Click
        Dim ins As New insPozn(aPozn)
        If ins.ShowDialog() = Windows.Forms.DialogResult.OK Then
            aPozn = ins.poznamka
        End If
        ins.Dispose()
    End Sub
End Class
