''' <summary>
''' A form for maintaining the material table: it lists the rows, ordered by popis, in the prehled
''' list view and edits one row at a time through the puvID, txtPopis and txtPozn fields. Selecting
''' a row copies its id, popis and pozn into those fields. Saving inserts when puvID is blank and
''' otherwise updates that id, and deleting removes the selected row after a yes/no prompt. Each
''' database action opens and disposes its own connection from database.ConnString, and save and
''' delete then clear the fields and call LoadData so the list follows the table.
''' </summary>
Public Class material

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Setting DialogResult closes a form shown with ShowDialog and reports Cancel to the
        ' caller.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub material_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadData()
    End Sub

    ''' <summary>
    ''' Columns are read by position: column 0 as a 64-bit integer id, and columns 1 and 2 as
    ''' strings, so the table's column order and types must match. A null popis or pozn makes
    ''' GetString throw, and any error is only logged, with no message shown.
    ''' </summary>
    Private Sub LoadData()
        Dim sqlstr As String = "SELECT * FROM material order by popis"
        Dim dr As SqlServerCe.SqlCeDataReader = Nothing
        Dim conn = New SqlServerCe.SqlCeConnection(database.ConnString)
        Dim command = New SqlServerCe.SqlCeCommand(sqlstr, conn)

        Try
            conn.Open()
            dr = command.ExecuteReader()

            ' Rows are gathered first, so the list view is cleared and refilled only after the
            ' whole read has succeeded, and a failed read leaves the old list in place.
            Dim listViewItems As ArrayList = New ArrayList
            While dr.Read()
                Dim id As String = dr.GetInt64(0).ToString
                Dim Popis As String = dr.GetString(1)
                Dim Pozn As String = dr.GetString(2)
                listViewItems.Add(New ListViewItem(New String() {id, Popis, Pozn}))
            End While

            'A clean, time-saving way to add the items to the ListView control in one go.
            prehled.Items.Clear()
            prehled.BeginUpdate()
            prehled.Items.AddRange(DirectCast(listViewItems.ToArray(GetType(ListViewItem)), ListViewItem()))
            prehled.EndUpdate()

            dr.Close()

        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " + sqlstr + vbCr + vbCr + ex.Message)
        Finally
            conn.Close()
            conn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Blanking puvID turns the next save from an update back into an insert.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        puvID.Text = ""
        txtPopis.Text = ""
        txtPozn.Text = ""
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If prehled.SelectedItems.Count > 0 Then
            ' Only the first selected row is used, and the prompt names it by its popis column.
            If MsgBox("Opravdu smazat položku " + prehled.SelectedItems(0).SubItems(1).Text + " ?", vbYesNo + vbQuestion) = vbYes Then

                Dim sqlstr As String = "delete from material where id=@id"
                Dim conn As New SqlServerCe.SqlCeConnection(database.ConnString)
                Dim sqlCommand As New SqlServerCe.SqlCeCommand(sqlstr, conn)
                ' The id comes from the first column of the selected row, as it was shown in the
                ' list.
                sqlCommand.Parameters.AddWithValue("@id", prehled.SelectedItems(0).SubItems(0).Text)
                Try
                    conn.Open()
                    ' ExecuteScalar runs the delete, and its return value is ignored.
                    sqlCommand.ExecuteScalar()
                Catch ex As Exception
                    log.WriteLog("Chyba vykonání příkazu: " + sqlstr + vbCr + vbCr + ex.Message)
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
                Finally
                    conn.Close()
                    conn.Dispose()
                End Try
                ' The fields are cleared and the list reloaded even when the delete failed, after
                ' its message.
                puvID.Text = ""
                txtPopis.Text = ""
                txtPozn.Text = ""
                LoadData()
            End If
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'první kontrola - prázdné pole
        If txtPopis.Text.Trim() = "" Then
            MsgBox("Popis musí být vyplněn.", MsgBoxStyle.Critical, "Chyba")
            Exit Sub
        End If

        Dim sqlstr As String = ""
        'nový záznam
        If puvID.Text.Trim() = "" Then
            sqlstr = "insert into material (popis, pozn) values (@popis, @pozn)"
            'editace stávajícího
        Else
            sqlstr = "update material set popis=@popis, pozn=@pozn where id=@id"
        End If

        Dim conn As New SqlServerCe.SqlCeConnection(database.ConnString)
        Dim sqlCommand As New SqlServerCe.SqlCeCommand(sqlstr, conn)
        sqlCommand.Parameters.AddWithValue("@popis", txtPopis.Text.Trim())
        sqlCommand.Parameters.AddWithValue("@pozn", txtPozn.Text.Trim())
        ' @id is added only for the update, because the insert statement has no @id placeholder.
        If puvID.Text.Trim() <> "" Then
            sqlCommand.Parameters.AddWithValue("@id", puvID.Text.Trim())
        End If
        Try
            conn.Open()
            sqlCommand.ExecuteScalar()
        Catch ex As Exception
            log.WriteLog("Chyba vykonání příkazu: " + sqlstr + vbCr + vbCr + ex.Message)
            ' A failed save keeps the typed fields.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
            Exit Sub
        Finally
            conn.Close()
            conn.Dispose()
        End Try


        ' After a successful save the form resets and reloads.
        puvID.Text = ""
        txtPopis.Text = ""
        txtPozn.Text = ""
        LoadData()

    End Sub

    ''' <summary>
    ''' Nothing changes when the selection empties, so the fields keep the last row, and a later
    ''' save still updates that row.
    ''' </summary>
    Private Sub prehled_SelectedIndexChanged(sender As Object, e As EventArgs) Handles prehled.SelectedIndexChanged
        If prehled.SelectedItems.Count > 0 Then
            puvID.Text = prehled.SelectedItems(0).SubItems(0).Text
            txtPopis.Text = prehled.SelectedItems(0).SubItems(1).Text
            txtPozn.Text = prehled.SelectedItems(0).SubItems(2).Text
        End If
    End Sub
End Class
