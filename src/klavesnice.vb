''' <summary>
''' An on-screen keyboard form. Its constructor builds one button for each digit and letter, plus
''' space and backspace, and each button carries in its Tag the text it types. One shared click
''' handler writes that text into defTextBox, which the owner must set before the keys do anything.
''' </summary>
Public Class klavesnice
    ''' <summary>The text box the keys type into; the owner sets it when a box gets focus.</summary>
    Public defTextBox As TextBox

    Public Sub New()
        InitializeComponent()
        For Each znak As Char In "1234567890QWERTYUIOPASDFGHJKLZXCVBNM"
            PridejKlavesu(znak, znak)
        Next
        PridejKlavesu("Mezera", " ")
        PridejKlavesu("<-", vbBack)
    End Sub

    Private Sub PridejKlavesu(ByVal popis As String, ByVal znak As String)
        Dim klavesa As New Button
        klavesa.Text = popis
        klavesa.Tag = znak
        ' Single letters and digits get 52-pixel square keys; Mezera and <- are 110 pixels wide.
        klavesa.Size = New Size(IIf(znak.Length = 1 AndAlso Char.IsLetterOrDigit(znak), 52, 110), 52)
        klavesa.Font = New Font("Segoe UI", 14.25!, FontStyle.Bold)
        klavesa.FlatStyle = FlatStyle.Flat
        klavesa.BackColor = Color.White
        AddHandler klavesa.Click, AddressOf Klavesa_Click
        klavesy.Controls.Add(klavesa)
    End Sub

    Private Sub Klavesa_Click(ByVal sender As Object, ByVal e As EventArgs)
        If defTextBox Is Nothing OrElse defTextBox.ReadOnly Then Exit Sub
        Dim znak As String = sender.Tag
        If znak <> vbBack Then
            defTextBox.AppendText(znak)
        ElseIf defTextBox.TextLength > 0 Then
            ' Backspace cuts the last character of the whole text, not the one at the caret; on an
            ' empty box it does nothing.
            defTextBox.Text = defTextBox.Text.Remove(defTextBox.TextLength - 1)
        End If
    End Sub

    ''' <summary>Closing only hides the keyboard, since its owner shows the same one again.</summary>
    Private Sub klavesnice_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user is turned into hiding; closes from code or from Windows
        ' shutting down still close the form.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
