<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class prehledy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(prehledy))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.datumod = New System.Windows.Forms.DateTimePicker()
        Me.datumdo = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.prehled = New System.Windows.Forms.ListView()
        Me.id = New System.Windows.Forms.ColumnHeader()
        Me.reg = New System.Windows.Forms.ColumnHeader()
        Me.prtime = New System.Windows.Forms.ColumnHeader()
        Me.prhm = New System.Windows.Forms.ColumnHeader()
        Me.odtime = New System.Windows.Forms.ColumnHeader()
        Me.odhm = New System.Windows.Forms.ColumnHeader()
        Me.roz = New System.Windows.Forms.ColumnHeader()
        Me.zak = New System.Windows.Forms.ColumnHeader()
        Me.nak = New System.Windows.Forms.ColumnHeader()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.zakaznik = New System.Windows.Forms.ComboBox()
        Me.zboziSelect = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.kateSelect = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Příjezd OD:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(334, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Příjezd OD:"
        '
        'datumod
        '
        Me.datumod.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.datumod.Location = New System.Drawing.Point(128, 3)
        Me.datumod.Name = "datumod"
        Me.datumod.Size = New System.Drawing.Size(200, 33)
        Me.datumod.TabIndex = 3
        '
        'datumdo
        '
        Me.datumdo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.datumdo.Location = New System.Drawing.Point(450, 5)
        Me.datumdo.Name = "datumdo"
        Me.datumdo.Size = New System.Drawing.Size(200, 33)
        Me.datumdo.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(671, 1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 40)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Vybrat"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'prehled
        '
        Me.prehled.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.prehled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.prehled.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.id, Me.reg, Me.prtime, Me.prhm, Me.odtime, Me.odhm, Me.roz, Me.zak, Me.nak})
        Me.prehled.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.prehled.FullRowSelect = True
        Me.prehled.Location = New System.Drawing.Point(12, 122)
        Me.prehled.Name = "prehled"
        Me.prehled.Size = New System.Drawing.Size(768, 383)
        Me.prehled.TabIndex = 11
        Me.prehled.UseCompatibleStateImageBehavior = False
        Me.prehled.View = System.Windows.Forms.View.Details
        '
        'id
        '
        Me.id.Text = "ID"
        Me.id.Width = 0
        '
        'reg
        '
        Me.reg.Text = "Registrace"
        Me.reg.Width = 180
        '
        'prtime
        '
        Me.prtime.Text = "Příjezd"
        Me.prtime.Width = 210
        '
        'prhm
        '
        Me.prhm.Text = "Příj.hmot."
        Me.prhm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.prhm.Width = 110
        '
        'odtime
        '
        Me.odtime.Text = "Odjezd"
        Me.odtime.Width = 210
        '
        'odhm
        '
        Me.odhm.Text = "Odj.Hmot."
        Me.odhm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.odhm.Width = 110
        '
        'roz
        '
        Me.roz.Text = "Rozdíl"
        Me.roz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.roz.Width = 110
        '
        'zak
        '
        Me.zak.Text = "Zákazník"
        Me.zak.Width = 190
        '
        'nak
        '
        Me.nak.Text = "Náklad"
        Me.nak.Width = 190
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.Salmon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(671, 521)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 40)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Konec"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button4.Location = New System.Drawing.Point(12, 521)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(109, 40)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Tisk"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'zakaznik
        '
        Me.zakaznik.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.zakaznik.FormattingEnabled = True
        Me.zakaznik.Location = New System.Drawing.Point(472, 75)
        Me.zakaznik.Name = "zakaznik"
        Me.zakaznik.Size = New System.Drawing.Size(221, 29)
        Me.zakaznik.TabIndex = 29
        '
        'zboziSelect
        '
        Me.zboziSelect.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.zboziSelect.FormattingEnabled = True
        Me.zboziSelect.Location = New System.Drawing.Point(243, 75)
        Me.zboziSelect.Name = "zboziSelect"
        Me.zboziSelect.Size = New System.Drawing.Size(223, 29)
        Me.zboziSelect.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(239, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 21)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Zboží"
        '
        'kateSelect
        '
        Me.kateSelect.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.kateSelect.FormattingEnabled = True
        Me.kateSelect.Location = New System.Drawing.Point(17, 75)
        Me.kateSelect.Name = "kateSelect"
        Me.kateSelect.Size = New System.Drawing.Size(223, 29)
        Me.kateSelect.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 21)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Kategorie"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(473, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 21)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Zákazník"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(137, 520)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(512, 40)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Řazení přehledu:"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(130, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(135, 22)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Podle zákazníka"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(271, 12)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(128, 22)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Podle materiálu"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'prehledy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.zakaznik)
        Me.Controls.Add(Me.zboziSelect)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.kateSelect)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.prehled)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.datumdo)
        Me.Controls.Add(Me.datumod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "prehledy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Přehled"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents datumod As System.Windows.Forms.DateTimePicker
    Friend WithEvents datumdo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents prehled As System.Windows.Forms.ListView
    Friend WithEvents id As System.Windows.Forms.ColumnHeader
    Friend WithEvents reg As System.Windows.Forms.ColumnHeader
    Friend WithEvents prtime As System.Windows.Forms.ColumnHeader
    Friend WithEvents prhm As System.Windows.Forms.ColumnHeader
    Friend WithEvents odtime As System.Windows.Forms.ColumnHeader
    Friend WithEvents odhm As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents zak As System.Windows.Forms.ColumnHeader
    Friend WithEvents nak As System.Windows.Forms.ColumnHeader
    Friend WithEvents roz As System.Windows.Forms.ColumnHeader
    Friend WithEvents zakaznik As System.Windows.Forms.ComboBox
    Friend WithEvents zboziSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents kateSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
