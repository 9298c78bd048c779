' Lists weighing rows from the vazeni table for a chosen day range, optionally narrowed by
' category, material and customer. It also prints either the whole overview or a label for one
' selected row through FastReport. On load, LoadAdre, LoadKate and LoadMat fill three combos and
' their parallel lists, each starting with a placeholder entry whose id is -1. LoadData runs after
' them because it reads those lists by the combos' selected index, so combo index and list index
' must stay aligned. Database errors in the loaders are only written to the log.
Imports System.Data
Imports System.Data.SqlServerCe

Public Class prehledy
    ''' <summary>
    ''' SortArray, SkupArray and AdreArray each hold one ArrayList per combo item (id, first text
    ''' column, second text column), in the same order as the items of zboziSelect, kateSelect and
    ''' zakaznik.
    ''' </summary>
    Dim SortArray As New ArrayList
    Dim SkupArray As New ArrayList
    Dim AdreArray As New ArrayList
    ''' <summary>
    ''' Records whether the form was opened with a nonzero sestava value; it stays False for the
    ''' parameterless constructor.
    ''' </summary>
    Dim sestTyp As Boolean = False

    ''' <summary>
    ''' Both constructors start both date pickers at the current moment, so the first listing covers
    ''' only today.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.

        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        datumod.Value = Now()
        datumdo.Value = Now()
    End Sub

    ''' <summary>
    ''' Works like the parameterless constructor and also sets sestTyp: 0 gives False, and any other
    ''' value, e.g. 2, gives True.
    ''' </summary>
    Sub New(ByVal sestava As Integer)
        ' This call is required by the designer.

        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        datumod.Value = Now()
        datumdo.Value = Now()

        If sestava = 0 Then
            sestTyp = False
        Else
            sestTyp = True
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Setting DialogResult closes a modally shown form and reports Cancel to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The three combo loaders must run before LoadData, which indexes their lists. Each loader
    ''' leaves its combo at index 0, so the first listing has no category, material or customer
    ''' filter.
    ''' </summary>
    Private Sub prehledy_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadAdre()
        LoadKate()
        LoadMat()
        LoadData()
    End Sub

    ''' <summary>
    ''' Rebuilds the prehled list view from vazeni rows whose prijezd falls within the whole days of
    ''' the chosen range. An equality condition is added for each combo that is not on its
    ''' placeholder.
    ''' </summary>
    Private Sub LoadData()
        Dim datOd, datDo As String
        ' The bounds are built as unpadded text, e.g. month 3 and day 5 give Y-3-5 00:00:00. The
        ' end day gets 23:59:59, so both boundary days are included.
        datOd = datumod.Value.Year & "-" & datumod.Value.Month & "-" & datumod.Value.Day & " 00:00:00"
        datDo = datumdo.Value.Year & "-" & datumdo.Value.Month & "-" & datumdo.Value.Day & " 23:59:59"
        Dim pomCol As String = ""
        ' Index 0 is the placeholder, so only a real selection adds a filter; the id is element 0
        ' of the list entry at the same index.
        If kateSelect.SelectedIndex > 0 Then
            Dim Arr As ArrayList = SkupArray(kateSelect.SelectedIndex)
            pomCol = pomCol & " and kate=" & Arr(0)
        End If
        If zboziSelect.SelectedIndex > 0 Then
            Dim Arr As ArrayList = SortArray(zboziSelect.SelectedIndex)
            pomCol = pomCol & " and mate=" & Arr(0)
        End If
        If zakaznik.SelectedIndex > 0 Then
            Dim Arr As ArrayList = AdreArray(zakaznik.SelectedIndex)
            pomCol = pomCol & " and zak=" & Arr(0)
        End If
        ' rozdil is appended after all the columns of vazeni, so the reader finds it by name.
        Dim Sql As String = "SELECT *, ohm-phm as rozdil FROM vazeni WHERE prijezd>='" & datOd & "' and prijezd<='" & datDo & "'" & pomCol
        Dim reader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim sqlcmd As New SqlCeCommand(Sql, conn)

        Try 'zkusim otevrit spojeni 
            conn.Open() 'objekt tabulky 

            'nactu soubor 
            reader = sqlcmd.ExecuteReader
            Dim seznam As New ArrayList

            ' Columns are read by position (0 id, 3 prijezd, 4 phm, 5 odjezd, 6 ohm, 7 and 8
            ' text), so this depends on the column order of vazeni.
            While reader.Read()
                ' ID ITEMS
                Dim id As String = reader.GetInt32(0).ToString  'ID
                Dim reg As String = reader.GetString(2)            'registerId
                Dim prijezd As String = reader.GetDateTime(3).ToString 'prijezd
                Dim phm As String = reader.GetDecimal(4).ToString 'phmotnost

                Dim odjezd As String = ""
                If Not reader.IsDBNull(5) Then
                    odjezd = reader.GetDateTime(5).ToString 'odjezd
                End If

                Dim ohm As String = ""
                Dim rozdil As String = ""

                If Not reader.IsDBNull(6) Then
                    Dim test As String = reader.GetValue(6).ToString
                    ' The value is converted to text and its dots are replaced with commas before
                    ' IsNumeric and CDbl, so a comma is expected as the decimal separator.
                    ' Non-numeric text leaves ohm empty; 12,3456 rounds to 12,346.
                    If IsNumeric(test.Replace(".", ",")) Then
                        ohm = Math.Round(CDbl(test.Replace(".", ",")), 3).ToString
                    End If
                End If

                ' rozdil comes from SQL as ohm minus phm and is null when either value is null,
                ' which leaves the cell empty.
                If Not reader.IsDBNull(reader.GetOrdinal("rozdil")) Then
                    Dim test As String = reader.GetValue(reader.GetOrdinal("rozdil")).ToString
                    If IsNumeric(test.Replace(".", ",")) Then
                        rozdil = Math.Round(CDbl(test.Replace(".", ",")), 3).ToString
                    End If
                End If

                ' If the difference rounds to zero while both weights are nonzero, it is
                ' recomputed here as phm minus ohm and rounded to three places. phm is parsed back
                ' from the text of its decimal value.
                If rozdil <> "" AndAlso ohm <> "" Then
                    If CDbl(rozdil) = 0 And (CDbl(ohm) <> 0 And CDbl(phm) <> 0) Then
                        rozdil = Math.Round(CDbl(phm) - CDbl(ohm), 3).ToString
                    End If
                End If


                Dim zak As String = ""
                If Not reader.IsDBNull(7) Then
                    zak = reader.GetString(7).ToString
                End If

                Dim nak As String = ""
                If Not reader.IsDBNull(8) Then
                    nak = reader.GetString(8).ToString
                End If

                ' The id is subitem 0, which Button4_Click reads back to pick the row for a label.
                seznam.Add(New ListViewItem({id, reg, prijezd, phm, odjezd, ohm, rozdil, zak, nak}))
            End While

            ' Items are cleared only after every row has been read, so a read error keeps the
            ' earlier list. BeginUpdate/EndUpdate make the list repaint once for the whole batch.
            prehled.Items.Clear()
            prehled.BeginUpdate()
            prehled.Items.AddRange(seznam.ToArray(GetType(ListViewItem)))
            prehled.EndUpdate()
            reader.Close()
        Catch ex As Exception 'vyhodnotim chybu 
            ' The query text and message are logged only; the user sees no message.
            log.WriteLog("Chyba vykonání příkazu: " & Sql & vbCr & vbCr & ex.Message)
        Finally 'uzavru spojeni SQL, pokud je otevrene 
            conn.Close()
            conn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Refreshes the list for the current range and filters, and refuses a range whose end precedes
    ''' its start.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If datumdo.Value < datumod.Value Then
            MsgBox("Datum DO je vetší než datum OD", MsgBoxStyle.Critical, "Chyba")
            Exit Sub
        End If
        LoadData()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click


        ' These dd.MM.yyyy strings become the constant columns VyberOD and VyberDO, so the report
        ' can show the chosen range; month 3, day 5 gives 05.03.Y.
        Dim PVyberOD As String = datumod.Value.Day.ToString.PadLeft(2, "0"c) & "." & datumod.Value.Month.ToString.PadLeft(2, "0"c) & "." & datumod.Value.Year.ToString & ""
        Dim PVyberDO As String = datumdo.Value.Day.ToString.PadLeft(2, "0"c) & "." & datumdo.Value.Month.ToString.PadLeft(2, "0"c) & "." & datumdo.Value.Year.ToString & ""

        Dim report As New FastReport.Report
        Dim Sql As String = "SELECT *, ohm-phm AS rozdil, '" & PVyberOD & "' as VyberOD, '" & PVyberDO & "' as VyberDO FROM vazeni"
        Dim pomCol As String = ""
        ' With no row selected, the user is asked whether to print the whole overview, and
        ' answering No cancels. With a row selected, only that row's label is printed.
        If prehled.SelectedItems.Count = 0 Then
            Dim vypis As Boolean = MsgBox("Nebyla vybrána položka tisknout celý přehled?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Tisk") = MsgBoxResult.No
            If vypis Then
                Exit Sub
            End If
            ' The whole overview takes the days and filters chosen above the list, as Vybrat does.
            pomCol = " WHERE prijezd>=@od and prijezd<@do and (@kate=-1 or kate=@kate) and (@mate=-1 or mate=@mate) and (@zak=-1 or zak=@zak)"
            ' prehled.frx uses rows ordered by zakaznik, mate, datum, while prehledm.frx orders by
            ' mate first. The radio buttons choose which layout is loaded.
            Sql = "SELECT *, ohm-phm AS rozdil, '" & PVyberOD & "' as VyberOD, '" & PVyberDO & "' as VyberDO FROM vazeni" & pomCol & " order by zakaznik, mate, datum"

            If RadioButton1.Checked = True Then
                ' A missing layout file stops printing with a message instead of loading.
                If Not IO.File.Exists(Form1.AppStartupPath & "\prehled.frx") Then
                    MsgBox("Nebyl nalezen formulář přehledu, prosím vytvořte ho v nastavení aplikace.", MsgBoxStyle.Critical, "Chyba")
                    Exit Sub
                End If
                Sql = "SELECT *, ohm-phm AS rozdil, '" & PVyberOD & "' as VyberOD, '" & PVyberDO & "' as VyberDO FROM vazeni" & pomCol & " order by zakaznik, mate, datum"

                report.Load(Form1.AppStartupPath & "\prehled.frx")
            End If
            If RadioButton2.Checked = True Then
                If Not IO.File.Exists(Form1.AppStartupPath & "\prehledm.frx") Then
                    MsgBox("Nebyl nalezen formulář přehledu, prosím vytvořte ho v nastavení aplikace.", MsgBoxStyle.Critical, "Chyba")
                    Exit Sub
                End If
                Sql = "SELECT *, ohm-phm AS rozdil, '" & PVyberOD & "' as VyberOD, '" & PVyberDO & "' as VyberDO FROM vazeni" & pomCol & " order by mate, zakaznik, datum"

                report.Load(Form1.AppStartupPath & "\prehledm.frx")
            End If
        Else
            ' The label query picks the vazeni row whose id is the first subitem of the first
            ' selected row.
            pomCol = " WHERE id=" & prehled.SelectedItems(0).SubItems(0).Text
            If Not IO.File.Exists(Form1.AppStartupPath & "\stitek.frx") Then
                MsgBox("Nebyl nalezen formulář štítku, prosím vytvořte ho v nastavení aplikace.", MsgBoxStyle.Critical, "Chyba")
                Exit Sub
            End If

            Sql = "SELECT *, ohm-phm AS rozdil FROM vazeni" & pomCol
            report.Load(Form1.AppStartupPath & "\stitek.frx")
        End If
        Dim conn As New SqlCeConnection(database.ConnString)
        Try 'zkusim otevrit spojeni 
            conn.Open()
            Dim tableDataSet As New DataSet
            Dim tableCommand As New SqlCeDataAdapter(Sql, conn)
            ' Parameters are added only for the overview query, because only it contains
            ' placeholders.
            If prehled.SelectedItems.Count = 0 Then
                ' Index 0 of each combo is the placeholder id -1, which applies no filter.
                tableCommand.SelectCommand.Parameters.AddWithValue("@od", datumod.Value.Date)
                ' The end bound is midnight after datumdo and is compared with <. A range ending
                ' on day 5 therefore admits prijezd up to just before day 6 00:00.
                tableCommand.SelectCommand.Parameters.AddWithValue("@do", datumdo.Value.Date.AddDays(1))
                ' Math.Max turns a missing selection (-1) into the placeholder entry and its id
                ' -1.
                tableCommand.SelectCommand.Parameters.AddWithValue("@kate", SkupArray(Math.Max(kateSelect.SelectedIndex, 0))(0))
                tableCommand.SelectCommand.Parameters.AddWithValue("@mate", SortArray(Math.Max(zboziSelect.SelectedIndex, 0))(0))
                tableCommand.SelectCommand.Parameters.AddWithValue("@zak", AdreArray(Math.Max(zakaznik.SelectedIndex, 0))(0))
            End If
            ' Passthrough and Add let Fill create the stitky table with the query's own column
            ' names, including rozdil, VyberOD and VyberDO.
            tableCommand.MissingMappingAction = MissingMappingAction.Passthrough
            tableCommand.MissingSchemaAction = MissingSchemaAction.Add
            tableCommand.Fill(tableDataSet, "stitky")
            ' The layout must contain a data source named stitky, because its result is enabled
            ' directly. Prepare builds the pages and PrintPrepared prints them.
            report.RegisterData(tableDataSet, "stitky")
            report.GetDataSource("stitky").Enabled = True
            report.Prepare(True)
            report.PrintPrepared()
        Catch ex As Exception
            ' Unlike the loaders, printing errors are logged with the stack trace and also shown
            ' to the user.
            log.WriteLog(ex.Message & vbCr & vbCr & ex.StackTrace)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        Finally
            conn.Close()
            conn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Fills zakaznik and AdreArray from adresy ordered by jmeno, after a placeholder entry. Each
    ''' row stores the id, read as Int64, and columns 1 and 2 as text; the combo shows column 1
    ''' followed by the id in brackets.
    ''' </summary>
    Private Sub LoadAdre()
        Dim Sql As String = "SELECT * FROM adresy order by jmeno"

        Dim reader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim sqlcmd As New SqlCeCommand(Sql, conn)

        ' The list is rebuilt from scratch on each call, so repeated loads do not duplicate
        ' entries.
        AdreArray = New ArrayList
        Try 'zkusim otevrit spojeni 
            conn.Open() 'objekt tabulky 
            'nactu soubor 
            reader = sqlcmd.ExecuteReader

            zakaznik.Items.Clear()

            zakaznik.BeginUpdate()
            Dim _arr1 As New ArrayList
            _arr1.Add(-1)
            _arr1.Add("NEVYBRÁN")
            _arr1.Add("")
            AdreArray.Add(_arr1)
            zakaznik.Items.Add("NEVYBRÁN [0]")
            While reader.Read()
                Dim _arr As New ArrayList
                _arr.Add(reader.GetInt64(0))
                _arr.Add(reader.GetString(1))
                _arr.Add(reader.GetString(2))
                AdreArray.Add(_arr)
                zakaznik.Items.Add(reader.GetString(1) & " [" & reader.GetInt64(0).ToString & "]")
            End While
            zakaznik.EndUpdate()
            reader.Close()

        Catch ex As Exception 'vyhodnotim chybu 
            log.WriteLog("Chyba vykonání příkazu: " & Sql & vbCr & vbCr & ex.Message)
        Finally 'uzavru spojeni SQL, pokud je otevrene 
            conn.Close()
            conn.Dispose()
        End Try
        ' Selecting index 0 leaves the customer filter off.
        zakaznik.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Follows the same pattern as LoadAdre, filling kateSelect and SkupArray from kategorie
    ''' ordered by popis.
    ''' </summary>
    Private Sub LoadKate()
        Dim Sql As String = "SELECT * FROM kategorie order by popis"

        Dim reader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim sqlcmd As New SqlCeCommand(Sql, conn)

        SkupArray = New ArrayList
        Try 'zkusim otevrit spojeni 
            conn.Open() 'objekt tabulky 
            'nactu soubor 
            reader = sqlcmd.ExecuteReader

            kateSelect.Items.Clear()

            kateSelect.BeginUpdate()
            Dim _arr1 As New ArrayList
            _arr1.Add(-1)
            _arr1.Add("NEVYBRÁNA")
            _arr1.Add("")
            SkupArray.Add(_arr1)
            kateSelect.Items.Add("NEVYBRÁNA [0]")
            While reader.Read()
                Dim _arr As New ArrayList
                _arr.Add(reader.GetInt64(0))
                _arr.Add(reader.GetString(1))
                _arr.Add(reader.GetString(2))
                SkupArray.Add(_arr)
                kateSelect.Items.Add(reader.GetString(1) & " [" & reader.GetInt64(0).ToString & "]")
            End While
            kateSelect.EndUpdate()
            reader.Close()

        Catch ex As Exception 'vyhodnotim chybu 
            log.WriteLog("Chyba vykonání příkazu: " & Sql & vbCr & vbCr & ex.Message)
        Finally 'uzavru spojeni SQL, pokud je otevrene 
            conn.Close()
            conn.Dispose()
        End Try
        ' Index 0 leaves the category filter off.
        kateSelect.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Follows the same pattern as LoadAdre, filling zboziSelect and SortArray from material
    ''' ordered by popis.
    ''' </summary>
    Private Sub LoadMat()
        Dim Sql As String = "SELECT * FROM material order by popis"

        Dim reader As SqlCeDataReader = Nothing
        Dim conn As New SqlCeConnection(database.ConnString)
        Dim sqlcmd As New SqlCeCommand(Sql, conn)

        SortArray = New ArrayList
        Try 'zkusim otevrit spojeni 
            conn.Open() 'objekt tabulky 
            'nactu soubor 
            reader = sqlcmd.ExecuteReader

            zboziSelect.Items.Clear()

            zboziSelect.BeginUpdate()
            Dim _arr1 As New ArrayList
            _arr1.Add(-1)
            _arr1.Add("NEVYBRÁNA")
            _arr1.Add("")
            SortArray.Add(_arr1)
            zboziSelect.Items.Add("NEVYBRÁNA [0]")
            While reader.Read()
                Dim _arr As New ArrayList
                _arr.Add(reader.GetInt64(0))
                _arr.Add(reader.GetString(1))
                _arr.Add(reader.GetString(2))
                SortArray.Add(_arr)
                zboziSelect.Items.Add(reader.GetString(1) & " [" & reader.GetInt64(0).ToString & "]")
            End While
            zboziSelect.EndUpdate()
            reader.Close()

        Catch ex As Exception 'vyhodnotim chybu 
            log.WriteLog("Chyba vykonání příkazu: " & Sql & vbCr & vbCr & ex.Message)
        Finally 'uzavru spojeni SQL, pokud je otevrene 
            conn.Close()
            conn.Dispose()
        End Try
        ' Index 0 leaves the material filter off.
        zboziSelect.SelectedIndex = 0
    End Sub

End Class
