<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class klavesnice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.klavesy = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'klavesy
        '
        Me.klavesy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.klavesy.Location = New System.Drawing.Point(0, 0)
        Me.klavesy.Name = "klavesy"
        Me.klavesy.Padding = New System.Windows.Forms.Padding(4)
        Me.klavesy.Size = New System.Drawing.Size(584, 236)
        Me.klavesy.TabIndex = 0
        '
        'klavesnice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(584, 236)
        Me.Controls.Add(Me.klavesy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "klavesnice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Klávesnice"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents klavesy As System.Windows.Forms.FlowLayoutPanel
End Class
