''' <summary>
''' Edits a note in a dialog: the constructor preloads poznText, Load points the klavesnice instance
''' at that text box, and Button1 or Button3 sets DialogResult to OK or Cancel for the caller.
''' </summary>
Public Class insPozn
    Private keyb As New klavesnice
    Private actTB As TextBox
    Public ReadOnly Property poznamka() As String
        Get
            ' Returns the box's current text even after Cancel, so callers should check
            ' DialogResult first.
            Return poznText.Text
        End Get
    End Property

    Public Sub New(ByVal poznamka As String)
        InitializeComponent()
        poznText.Text = poznamka
    End Sub

    Private Sub insPozn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        actTB = poznText
        keyb.defTextBox = actTB
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub keybButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keybButt.Click
        keyb.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
