' Keeps an address table in a SQL Server Compact database. LoadData fills the prehled list, and
' selecting a row copies it into the edit fields. The handlers then save, insert or delete that
' row with parameterized commands. Each command opens its own connection from database.ConnString
' and closes it in Finally. puvID holds the id of the row being edited, and when it is empty the
' next save inserts a new row.
Imports System.Data.SqlServerCe


Public Class adresy
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Cancel ends the dialog without saving anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub adresy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' jména
        Call LoadData()
    End Sub
    ''' <summary>
    ''' Columns are read by position, so the query must return id as Int64 in column 0, jmeno in
    ''' column 1 and adresa in column 2. A NULL text value makes GetString throw before the list is
    ''' cleared, so the old items stay shown.
    ''' </summary>
    Private Sub LoadData()
        Dim strSQL As String = "SELECT * FROM adresy order by jmeno"
        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection
        Dim rdr As SqlCeDataReader = Nothing

        conn = New SqlCeConnection(database.ConnString)
        cmd = New SqlCeCommand(strSQL, conn)

        Try
            Dim id, jmeno, adresa As String

            conn.Open()
            rdr = cmd.ExecuteReader()

            ' Rows are gathered first so the list is emptied and refilled in one batch between
            ' BeginUpdate and EndUpdate.
            Dim lvi As ArrayList = New ArrayList()

            Do While rdr.Read()
                id = rdr.GetInt64(0).ToString
                jmeno = rdr.GetString(1)
                adresa = rdr.GetString(2)
                lvi.Add(New ListViewItem(New String() {id, jmeno, adresa}))
            Loop

            prehled.Items.Clear()
            prehled.BeginUpdate()
            prehled.Items.AddRange(lvi.ToArray(GetType(ListViewItem)))
            prehled.EndUpdate()

            rdr.Close()

        Catch exp As Exception
            ' A load failure is only logged, and the user sees no message.
            log.WriteLog("Chyba vykonání příkazu: " + strSQL + vbCr + vbCr + exp.Message)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clearing puvID turns the next save into an insert.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        puvID.Text = ""
        txtPopis.Text = ""
        txtAdres.Text = ""
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If (prehled.SelectedItems.Count > 0) Then
            ' Only the first selected row is used, and it is named by its jmeno column.
            If (MsgBox("Opravdu smazat položku " + prehled.SelectedItems(0).SubItems(1).Text + " ?", vbQuestion + vbYesNo) = vbYes) Then
                Dim strSQL As String = "delete from adresy where id=@id"
                Dim cmd As SqlCeCommand
                Dim conn As SqlCeConnection

                conn = New SqlCeConnection(database.ConnString)
                cmd = New SqlCeCommand(strSQL, conn)

                Try
                    ' CLng runs inside Try, so a non-numeric id is caught and logged like a
                    ' database error.
                    cmd.Parameters.AddWithValue("@id", CLng(prehled.SelectedItems(0).SubItems(0).Text))
                    conn.Open()
                    cmd.ExecuteScalar()
                Catch exp As Exception
                    log.WriteLog("Chyba vykonání příkazu: " + strSQL + vbCr + vbCr + exp.Message)
                    MsgBox(exp.Message, vbOKOnly + vbCritical, "Chyba")
                Finally
                    conn.Close()
                    conn.Dispose()
                End Try

                ' The fields are cleared and the list reloaded even after a failed delete.
                puvID.Text = ""
                txtPopis.Text = ""
                txtAdres.Text = ""
                Call LoadData()
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtPopis.Text.Trim = "" Then
            MsgBox("Popis musí být vyplněn.", vbOKOnly + vbCritical, "Chyba")
        ElseIf txtAdres.Text.Trim = "" Then
            MsgBox("Adresa musí být vyplněna.", vbOKOnly + vbCritical, "Chyba")
        Else
            Dim strSQL As String = ""
            ' An empty puvID selects the insert, and any other value updates that id. For example,
            ' after selecting the row with id 7, puvID is "7" and the update runs with id=7.
            If puvID.Text.Trim = "" Then
                strSQL = "insert into adresy (jmeno, adresa) values (@jmeno, @adresa)"
            Else
                strSQL = "update adresy set jmeno=@jmeno, adresa=@adresa where id=@id"
            End If

            Dim cmd As SqlCeCommand
            Dim conn As SqlCeConnection

            conn = New SqlCeConnection(database.ConnString)
            cmd = New SqlCeCommand(strSQL, conn)

            Try
                cmd.Parameters.AddWithValue("@jmeno", txtPopis.Text.Trim)
                cmd.Parameters.AddWithValue("@adresa", txtAdres.Text.Trim)
                If puvID.Text.Trim <> "" Then
                    cmd.Parameters.AddWithValue("@id", CLng(puvID.Text.Trim))
                End If
                conn.Open()
                ' ExecuteScalar only runs the statement here, and its result is ignored.
                cmd.ExecuteScalar()
            Catch exp As Exception
                log.WriteLog("Chyba vykonání příkazu: " + strSQL + vbCr + vbCr + exp.Message)
                ' A failed save keeps the typed fields.
                MsgBox(exp.Message, vbOKOnly + vbCritical, "Chyba")
                Exit Sub
            Finally
                conn.Close()
                conn.Dispose()
            End Try

            puvID.Text = ""
            txtPopis.Text = ""
            txtAdres.Text = ""
            Call LoadData()
        End If
    End Sub

    Private Sub prehled_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prehled.SelectedIndexChanged
        If (prehled.SelectedItems.Count > 0) Then
            ' The sub-item indices follow the column order built in LoadData.
            puvID.Text = prehled.SelectedItems(0).SubItems(0).Text
            txtPopis.Text = prehled.SelectedItems(0).SubItems(1).Text
            txtAdres.Text = prehled.SelectedItems(0).SubItems(2).Text
        End If
    End Sub
End Class
