''' <summary>
''' Drives the program's list forms through their buttons on an emptied database with the main form
''' running. It then checks what the list view, the text boxes, the message boxes and the tables
''' show. ListAddsEditsAndDeletes creates each form from its type name, so one body serves tary,
''' adresy, kategorie and material, each with its own second field. The other two tests check the
''' validation messages of tary and adresy.
''' </summary>
Public Class ListTests
    ''' <summary>Each list adds, edits and deletes through its own buttons.</summary>
    <Theory>
    <InlineData("tary", "txtTara", "12,5", "7")>
    <InlineData("adresy", "txtAdres", "Praha 1", "Brno 2")>
    <InlineData("kategorie", "txtPozn", "sypké", "kusové")>
    <InlineData("material", "txtPozn", "drcené", "tříděné")>
    Sub ListAddsEditsAndDeletes(ByVal formName As String, ByVal secondField As String, ByVal first As String, ByVal second As String)
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        ' The form is made from its name in the program's assembly, and the same name is the table
        ' counted at the end.
        Dim list As Form = Activator.CreateInstance(GetType(Form1).Assembly.GetType("RegWeighing." & formName))
        Try
            list.Show()
            Dim popis As TextBox = Field(list, "txtPopis")
            Dim other As TextBox = Field(list, secondField)
            Dim rows As ListView = Field(list, "prehled")
            popis.Text = "Štěrk"
            other.Text = first
            ' A save that fails says so and keeps what was typed.
            Assert.NotEqual("", MessagesWithoutDatabase(Sub() Field(list, "Button1").PerformClick()))
            Assert.Equal({"Štěrk", first}, {popis.Text, other.Text})
            ' The same click, with the database back, saves the row, which then shows first in the
            ' list with popis in column 1 and the second field in column 2.
            Field(list, "Button1").PerformClick()
            Assert.Equal({"Štěrk", first}, {rows.Items(0).SubItems(1).Text, rows.Items(0).SubItems(2).Text})

            ' Selecting the row first makes the next save change it rather than add one, as the
            ' count of 1 checks.
            rows.Items(0).Selected = True
            popis.Text = "Písek"
            other.Text = second
            Field(list, "Button1").PerformClick()
            Assert.Equal(1, rows.Items.Count)
            Assert.Equal({"Písek", second}, {rows.Items(0).SubItems(1).Text, rows.Items(0).SubItems(2).Text})

            rows.Items(0).Selected = True
            ' Button4 deletes the selected row after a question, answered Yes here, that names the
            ' row's current popis.
            Dim asked As String = MessagesOf(Sub() Field(list, "Button4").PerformClick(), DialogResult.Yes)
            Assert.Equal("Opravdu smazat položku Písek ?" & vbLf, asked)
            Assert.Equal(0, rows.Items.Count)
            Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM " & formName)))
        Finally
            list.Dispose()
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Sub TareNeedsDescriptionAndNumericValue()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Dim list As New tary
        Try
            list.Show()
            list.txtTara.Text = "5"
            ' Each step leaves one field wrong in turn: an empty popis is reported before the
            ' tara, spaces alone count as empty, and a word is not a number.
            Assert.Equal("Popis musí být vyplněn." & vbLf, MessagesOf(Sub() list.Button1.PerformClick()))
            list.txtPopis.Text = "Valník"
            list.txtTara.Text = " "
            Assert.Equal("Hodnota táry musí být vyplněna." & vbLf, MessagesOf(Sub() list.Button1.PerformClick()))
            list.txtTara.Text = "pět"
            Assert.Equal("Hodnota táry musí být číslo." & vbLf, MessagesOf(Sub() list.Button1.PerformClick()))
            list.txtTara.Text = "5.5"
            list.Button1.PerformClick()
            Assert.Equal(5.5, CDbl(Sql("SELECT tara FROM tary")))
            ' What the numeric check takes, the save reads the same way.
            list.txtPopis.Text = "Vlek"
            ' The space between thousands passes the check and is saved as 1250.
            list.txtTara.Text = "1 250"
            list.Button1.PerformClick()
            Assert.Equal(1250.0, CDbl(Sql("SELECT tara FROM tary WHERE popis=@p0", "Vlek")))
        Finally
            list.Dispose()
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Sub AddressNeedsNameAndAddress()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Dim list As New adresy
        Try
            list.Show()
            list.txtAdres.Text = "Praha"
            Assert.Equal("Popis musí být vyplněn." & vbLf, MessagesOf(Sub() list.Button1.PerformClick()))
            list.txtPopis.Text = "Firma"
            list.txtAdres.Text = ""
            Assert.Equal("Adresa musí být vyplněna." & vbLf, MessagesOf(Sub() list.Button1.PerformClick()))
            ' Neither failed save adds a row to the list.
            Assert.Equal(0, list.prehled.Items.Count)
        Finally
            list.Dispose()
            main.Dispose()
        End Try
    End Sub
End Class
