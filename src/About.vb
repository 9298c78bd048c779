''' <summary>
''' Fills the about box with the assembly's product name, version and company, and closes it as
''' cancelled when its button is clicked.
''' </summary>
Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nazev.Text = Application.ProductName
        verze.Text = "Verze: " & Application.ProductVersion
        vyrobce.Text = Application.CompanyName
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
