<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class insPozn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(insPozn))
        Me.keybButt = New System.Windows.Forms.Button()
        Me.poznText = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'keybButt
        '
        Me.keybButt.BackColor = System.Drawing.Color.Transparent
        Me.keybButt.BackgroundImage = My.Resources.Resources.thumb_14262535210Touch_Keyboard
        Me.keybButt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.keybButt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.keybButt.Location = New System.Drawing.Point(12, 281)
        Me.keybButt.Name = "keybButt"
        Me.keybButt.Size = New System.Drawing.Size(47, 40)
        Me.keybButt.TabIndex = 16
        Me.keybButt.UseVisualStyleBackColor = False
        '
        'poznText
        '
        Me.poznText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.poznText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.poznText.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.poznText.Location = New System.Drawing.Point(12, 12)
        Me.poznText.Multiline = True
        Me.poznText.Name = "poznText"
        Me.poznText.Size = New System.Drawing.Size(390, 263)
        Me.poznText.TabIndex = 18
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.Salmon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(293, 281)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 40)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Konec"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(178, 281)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 40)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "Uložit"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'insPozn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(414, 332)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.poznText)
        Me.Controls.Add(Me.keybButt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "insPozn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Poznámka"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents keybButt As System.Windows.Forms.Button
    Friend WithEvents poznText As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
