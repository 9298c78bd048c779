' Keeps the rows of the tary table (id, popis, tara) in a SQL Server Compact database and shows
' them in the prehled list view. LoadData fills the list sorted by popis. Selecting a row copies
' its three values into puvID, txtPopis and txtTara. Button1 saves those boxes, as an insert when
' puvID is empty and as an update otherwise, then clears them and reloads. Button4 deletes the
' selected row after confirmation and also reloads. Each database action opens and disposes its
' own connection and writes failures to log.
Imports System.Data.SqlServerCe

Public Class tary


    Private Sub tary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()


    End Sub

    ''' <summary>
    ''' Columns are read by position, so the table's column order must be an Int32 id, then a
    ''' string, then a Double. All rows are collected first and then added in one AddRange between
    ''' BeginUpdate and EndUpdate. If reading fails before Clear, the list keeps its old items and
    ''' the error is only logged.
    ''' </summary>
    Private Sub LoadData()
        Dim sSqlString As String
        sSqlString = "SELECT * FROM tary order by popis"
        Dim sqlDataReader As SqlCeDataReader
        sqlDataReader = Nothing
        Dim cnCeDatabase As New SqlCeConnection(database.ConnString)
        Dim cmdSQLCommand As New SqlCeCommand(sSqlString, cnCeDatabase)
        Dim seznam As ArrayList
        Try
            cnCeDatabase.Open()
            sqlDataReader = cmdSQLCommand.ExecuteReader

            seznam = New ArrayList
            Dim id As String
            Dim nazev As String
            Dim tara As String
            While sqlDataReader.Read
                id = sqlDataReader.GetInt32(0).ToString()
                nazev = sqlDataReader.GetString(1)
                ' ToString uses the current culture, so 12.5 may show as "12,5". Button1 parses
                ' that same text back after selection.
                tara = sqlDataReader.GetDouble(2).ToString()
                seznam.Add(New System.Windows.Forms.ListViewItem(New String() {id, nazev, tara}))

            End While
            prehled.Items.Clear()
            Me.prehled.BeginUpdate()
            prehled.Items.AddRange(seznam.ToArray(GetType(System.Windows.Forms.ListViewItem)))
            Me.prehled.EndUpdate()

            ' The reader is closed only on success, while the connection is closed in Finally on
            ' every path.
            sqlDataReader.Close()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sSqlString & vbCr & vbCr & ex.Message)
        Finally
            cnCeDatabase.Close()
            cnCeDatabase.Dispose()
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Setting DialogResult closes the form when it was shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub prehled_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prehled.SelectedIndexChanged
        ' The event also fires when the selection becomes empty, so the count is checked first.
        ' Subitems 0, 1 and 2 follow the id, nazev, tara order built in LoadData.
        If prehled.SelectedItems.Count > 0 Then
            puvID.Text = prehled.SelectedItems.Item(0).SubItems(0).Text
            txtPopis.Text = prehled.SelectedItems.Item(0).SubItems(1).Text
            txtTara.Text = prehled.SelectedItems.Item(0).SubItems(2).Text


        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' An empty puvID makes the next save an insert.
        puvID.Text = ""
        txtPopis.Text = ""
        txtTara.Text = ""
    End Sub


    ''' <summary>
    ''' The description and tare must be non-blank, and the tare must be numeric, before any
    ''' database work.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sSqlString As String

        If txtPopis.Text.Trim() = "" Then
            MsgBox("Popis musí být vyplněn.", MsgBoxStyle.Critical, "Chyba")
            Exit Sub
        End If

        If txtTara.Text.Trim() = "" Then
            MsgBox("Hodnota táry musí být vyplněna.", MsgBoxStyle.Critical, "Chyba")
            Exit Sub
        End If

        ' The check and the save below both turn dots into commas and read the text with the
        ' current culture, so input that passes here parses there.
        If Not IsNumeric(txtTara.Text.Trim().Replace(".", ",")) Then
            MsgBox("Hodnota táry musí být číslo.", MsgBoxStyle.Critical, "Chyba")
            Exit Sub
        End If
        sSqlString = ""
        ' puvID is the only thing that decides between insert and update. It is filled only by
        ' selecting a list row.
        If puvID.Text.Trim() = "" Then
            sSqlString = "insert into tary (popis, tara) values (@popis, @tara)"
        Else
            sSqlString = "update tary set popis=@popis, tara=@tara where id=@id"
        End If

        Dim cnCeDatabase As New SqlCeConnection(database.ConnString)
        Dim cmdSQLCommand As New SqlCeCommand(sSqlString, cnCeDatabase)
        Try
            cmdSQLCommand.Parameters.AddWithValue("@popis", txtPopis.Text.Trim())
            ' Dots become commas and CDbl parses with the current culture, so "12,5" and "12.5"
            ' both store 12.5.
            cmdSQLCommand.Parameters.AddWithValue("@tara", CDbl(txtTara.Text.Trim().Replace(".", ",")))
            If puvID.Text.Trim() <> "" Then
                ' The id text comes from the list, where LoadData wrote it from an Int32.
                cmdSQLCommand.Parameters.AddWithValue("@id", CInt(puvID.Text.Trim()))
            End If
            cnCeDatabase.Open()
            ' ExecuteScalar runs the statement, and its return value is ignored.
            cmdSQLCommand.ExecuteScalar()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " & sSqlString & vbCr & vbCr & ex.Message)
            ' A failed save keeps the typed entry.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
            Exit Sub
        Finally
            cnCeDatabase.Close()
            cnCeDatabase.Dispose()
        End Try
        ' On success the boxes are cleared, so the next save starts as a new insert.
        puvID.Text = ""
        txtPopis.Text = ""
        txtTara.Text = ""
        LoadData()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Me.prehled.SelectedItems.Count > 0 Then
            If MsgBox("Opravdu smazat položku " & prehled.SelectedItems.Item(0).SubItems(1).Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim sSqlString As String

                sSqlString = "delete from tary where id=@id"

                Dim cnCeDatabase As New SqlCeConnection(database.ConnString)
                Dim cmdSQLCommand As New SqlCeCommand(sSqlString, cnCeDatabase)
                Try
                    ' The key is the first subitem of the first selected row.
                    cmdSQLCommand.Parameters.AddWithValue("@id", CInt(prehled.SelectedItems.Item(0).SubItems(0).Text))
                    cnCeDatabase.Open()
                    cmdSQLCommand.ExecuteScalar()
                Catch ex As Exception
                    log.WriteLog("Chyba vykonání příkazu: " & sSqlString & vbCr & vbCr & ex.Message)
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
                Finally
                    cnCeDatabase.Close()
                    cnCeDatabase.Dispose()
                End Try
                ' There is no Exit Sub in the Catch, so the boxes are cleared and the list
                ' reloaded even when the delete failed.
                puvID.Text = ""
                txtPopis.Text = ""
                txtTara.Text = ""
                LoadData()
            End If

        End If
    End Sub
End Class
