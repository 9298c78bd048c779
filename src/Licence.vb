Public Class Licence
    ''' <summary>Shows this machine's MAC address and its licence key for the supplier.</summary>
    Private Sub Licence_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        macText.Text = Konfigurace.FyMacAddr
        klicText.Text = New crypto256().GetLicenceKey()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
