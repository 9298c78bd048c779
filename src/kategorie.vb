' Maintains the kategorie table in a SQL Server Compact database: every row is listed in the
' prehled list view sorted by popis, and the user can edit the selected row, add a new one or
' delete one. The list and the editor are linked through puvID: selecting a row copies its id
' there, and saving inserts when puvID is blank and updates that id otherwise. Each database
' action opens and disposes its own connection. A successful save, or any delete attempt, empties
' the editor and calls LoadData to rebuild the list. Failures go to log.WriteLog, and the write
' actions also show them in a message box.
Imports System.Data.SqlServerCe


Public Class kategorie

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub kategorie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadData()
    End Sub
    ''' <summary>
    ''' Rows are gathered into an ArrayList first and then put into the list view in one AddRange
    ''' between BeginUpdate and EndUpdate. Clear comes only after the read loop, so a failed read
    ''' leaves the old items in place.
    ''' </summary>
    Private Sub LoadData()
        Dim sql As String
        Dim sqlCMD As SqlCeCommand
        Dim sqlCon As SqlCeConnection
        Dim rdr As SqlCeDataReader

        'sql prikaz
        sql = "SELECT * FROM kategorie order by popis"

        'otevreni pripojeni
        rdr = Nothing
        sqlCon = New SqlCeConnection(database.ConnString)
        sqlCMD = New SqlCeCommand(sql, sqlCon)
        Try
            'pripojeni k DB
            sqlCon.Open()
            'cteni dat
            rdr = sqlCMD.ExecuteReader()
            'naplneni ListView
            Dim items As New ArrayList
            Dim Popis, poznamka, id As String
            Do While rdr.Read()
                ' Columns are read by position: 0 must be a 64-bit integer id, 1 the popis and 2
                ' the note. GetString throws on a NULL value, which sends loading to the catch
                ' before the list is cleared.
                id = rdr.GetInt64(0).ToString
                Popis = rdr.GetString(1)
                poznamka = rdr.GetString(2)
                items.Add(New ListViewItem(New String() {id, Popis, poznamka}))
            Loop
            prehled.Items.Clear()
            prehled.BeginUpdate()
            prehled.Items.AddRange(CType(items.ToArray(GetType(ListViewItem)), ListViewItem()))
            prehled.EndUpdate()
            'zavreni Reader
            rdr.Close()

        Catch ex As Exception
            'Log
            log.WriteLog("Chyba vykonání příkazu: " + sql + vbCr + vbCr + ex.Message)
        Finally
            sqlCon.Close()
            sqlCon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Emptying puvID here means the next save inserts a new row instead of updating one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        puvID.Text = ""
        txtPopis.Text = ""
        txtPozn.Text = ""
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim sql As String
        Dim sqlCMD As SqlCeCommand
        Dim sqlCon As SqlCeConnection

        ' Only the first selected item is used. Its subitem 0 holds the id as text, which CLng
        ' turns back into the key, so "12" becomes 12.
        If prehled.SelectedItems.Count > 0 Then
            If MsgBox("Opravdu smazat položku " + prehled.SelectedItems(0).SubItems(1).Text + " ?", vbYesNo + vbQuestion) = vbYes Then
                'sql prikaz
                sql = "delete from kategorie where id=@id"

                'otevreni pripojeni

                sqlCon = New SqlCeConnection(database.ConnString)
                sqlCMD = New SqlCeCommand(sql, sqlCon)
                Try
                    sqlCMD.Parameters.AddWithValue("@id", CLng(prehled.SelectedItems(0).SubItems(0).Text))
                    'pripojeni k DB
                    sqlCon.Open()
                    'spusteni vkladaciho prikazu
                    sqlCMD.ExecuteScalar()
                Catch ex As Exception
                    'Log
                    log.WriteLog("Chyba vykonání příkazu: " + sql + vbCr + vbCr + ex.Message)
                    MsgBox(ex.Message, vbCritical, "Chyba")
                Finally
                    sqlCon.Close()
                    sqlCon.Dispose()
                End Try
                ' The form is cleared and reloaded even if the delete failed, after its message.
                puvID.Text = ""
                txtPopis.Text = ""
                txtPozn.Text = ""
                LoadData()
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The text is trimmed before the check, so a popis of only spaces counts as empty.
        If txtPopis.Text.Trim = "" Then
            MsgBox("Popis musí být vyplněn.", vbCritical, "Chyba")
            Exit Sub
        End If

        Dim sql As String
        Dim sqlCMD As SqlCeCommand
        Dim sqlCon As SqlCeConnection

        sql = ""
        ' The blank test on puvID chooses insert or update. The same test later decides whether
        ' @id is bound, so the two must stay in step.
        If puvID.Text.Trim = "" Then
            'novy
            sql = "insert into kategorie (popis, pozn) values (@popis, @pozn)"
        Else
            'povodni
            sql = "update kategorie set popis=@popis, pozn=@pozn where id=@id"
        End If

        'otevreni pripojeni

        sqlCon = New SqlCeConnection(database.ConnString)
        sqlCMD = New SqlCeCommand(sql, sqlCon)
        Try
            sqlCMD.Parameters.AddWithValue("@popis", txtPopis.Text.Trim)
            sqlCMD.Parameters.AddWithValue("@pozn", txtPozn.Text.Trim)
            If puvID.Text.Trim <> "" Then
                ' CLng throws on non-numeric text, and the catch reports that like a database
                ' error.
                sqlCMD.Parameters.AddWithValue("@id", CLng(puvID.Text.Trim))
            End If
            'pripojeni k DB
            sqlCon.Open()
            'spusteni vkladaciho prikazu
            sqlCMD.ExecuteScalar()
        Catch ex As Exception
            'Log
            log.WriteLog("Chyba vykonání příkazu: " + sql + vbCr + vbCr + ex.Message)
            ' A failed save keeps the typed fields.
            MsgBox(ex.Message, vbCritical, "Chyba")
            Exit Sub
        Finally
            sqlCon.Close()
            sqlCon.Dispose()
        End Try
        puvID.Text = ""
        txtPopis.Text = ""
        txtPozn.Text = ""
        LoadData()
    End Sub

    ''' <summary>
    ''' When the selection becomes empty the fields keep the last row, so a save at that point still
    ''' updates that row.
    ''' </summary>
    Private Sub prehled_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prehled.SelectedIndexChanged
        If prehled.SelectedItems.Count > 0 Then
            puvID.Text = prehled.SelectedItems(0).SubItems(0).Text
            txtPopis.Text = prehled.SelectedItems(0).SubItems(1).Text
            txtPozn.Text = prehled.SelectedItems(0).SubItems(2).Text
        End If
    End Sub

End Class
