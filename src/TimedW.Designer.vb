<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimedW
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.prepravce = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.puvod = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.zakaznik = New System.Windows.Forms.ComboBox()
        Me.zboziSelect = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.kateSelect = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BPozn = New System.Windows.Forms.Button()
        Me.taraSelect = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.keybButt = New System.Windows.Forms.Button()
        Me.naklad = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SaveType = New System.Windows.Forms.Label()
        Me.aTime = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.regID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Stat = New System.Windows.Forms.Label()
        Me.aHm = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Cas = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.prehled = New System.Windows.Forms.ListView()
        Me.id = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.reg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.prtime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.prhm = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.odtime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.odhm = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.zak = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.nak = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.bg1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.prepravce)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.puvod)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.zakaznik)
        Me.GroupBox1.Controls.Add(Me.zboziSelect)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.kateSelect)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.BPozn)
        Me.GroupBox1.Controls.Add(Me.taraSelect)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.keybButt)
        Me.GroupBox1.Controls.Add(Me.naklad)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.SaveType)
        Me.GroupBox1.Controls.Add(Me.aTime)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.regID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Stat)
        Me.GroupBox1.Controls.Add(Me.aHm)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(990, 189)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'prepravce
        '
        Me.prepravce.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.prepravce.FormattingEnabled = True
        Me.prepravce.Location = New System.Drawing.Point(11, 146)
        Me.prepravce.Name = "prepravce"
        Me.prepravce.Size = New System.Drawing.Size(223, 29)
        Me.prepravce.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 122)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 21)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Přepravce"
        '
        'puvod
        '
        Me.puvod.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.puvod.FormattingEnabled = True
        Me.puvod.Location = New System.Drawing.Point(691, 87)
        Me.puvod.Name = "puvod"
        Me.puvod.Size = New System.Drawing.Size(223, 29)
        Me.puvod.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(687, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 21)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Původ"
        '
        'zakaznik
        '
        Me.zakaznik.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.zakaznik.FormattingEnabled = True
        Me.zakaznik.Location = New System.Drawing.Point(509, 31)
        Me.zakaznik.Name = "zakaznik"
        Me.zakaznik.Size = New System.Drawing.Size(221, 29)
        Me.zakaznik.TabIndex = 23
        '
        'zboziSelect
        '
        Me.zboziSelect.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.zboziSelect.FormattingEnabled = True
        Me.zboziSelect.Location = New System.Drawing.Point(236, 87)
        Me.zboziSelect.Name = "zboziSelect"
        Me.zboziSelect.Size = New System.Drawing.Size(223, 29)
        Me.zboziSelect.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(232, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 21)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Zboží"
        '
        'kateSelect
        '
        Me.kateSelect.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.kateSelect.FormattingEnabled = True
        Me.kateSelect.Location = New System.Drawing.Point(10, 87)
        Me.kateSelect.Name = "kateSelect"
        Me.kateSelect.Size = New System.Drawing.Size(223, 29)
        Me.kateSelect.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 21)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Kategorie"
        '
        'BPozn
        '
        Me.BPozn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BPozn.BackColor = System.Drawing.Color.Yellow
        Me.BPozn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BPozn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BPozn.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BPozn.Location = New System.Drawing.Point(805, 136)
        Me.BPozn.Name = "BPozn"
        Me.BPozn.Size = New System.Drawing.Size(115, 40)
        Me.BPozn.TabIndex = 18
        Me.BPozn.Text = "Poznámka"
        Me.BPozn.UseVisualStyleBackColor = False
        '
        'taraSelect
        '
        Me.taraSelect.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.taraSelect.FormattingEnabled = True
        Me.taraSelect.Location = New System.Drawing.Point(462, 87)
        Me.taraSelect.Name = "taraSelect"
        Me.taraSelect.Size = New System.Drawing.Size(223, 29)
        Me.taraSelect.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(458, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 21)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Tára"
        '
        'keybButt
        '
        Me.keybButt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keybButt.BackColor = System.Drawing.Color.Transparent
        Me.keybButt.BackgroundImage = Global.RegWeighing.My.Resources.Resources.thumb_14262535210Touch_Keyboard
        Me.keybButt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.keybButt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.keybButt.Location = New System.Drawing.Point(932, 135)
        Me.keybButt.Name = "keybButt"
        Me.keybButt.Size = New System.Drawing.Size(47, 40)
        Me.keybButt.TabIndex = 15
        Me.keybButt.UseVisualStyleBackColor = False
        '
        'naklad
        '
        Me.naklad.BackColor = System.Drawing.Color.WhiteSmoke
        Me.naklad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.naklad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.naklad.Location = New System.Drawing.Point(736, 32)
        Me.naklad.Name = "naklad"
        Me.naklad.Size = New System.Drawing.Size(243, 29)
        Me.naklad.TabIndex = 14
        Me.naklad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(731, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 21)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Náklad"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(510, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 21)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Zákazník"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(690, 136)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(109, 40)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Nový"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(575, 136)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 40)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Uložit"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'SaveType
        '
        Me.SaveType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveType.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.SaveType.Location = New System.Drawing.Point(486, 135)
        Me.SaveType.Name = "SaveType"
        Me.SaveType.Size = New System.Drawing.Size(87, 43)
        Me.SaveType.TabIndex = 8
        Me.SaveType.Text = "Příjezd"
        Me.SaveType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aTime
        '
        Me.aTime.BackColor = System.Drawing.Color.LightGray
        Me.aTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aTime.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.aTime.Location = New System.Drawing.Point(188, 31)
        Me.aTime.Name = "aTime"
        Me.aTime.ReadOnly = True
        Me.aTime.Size = New System.Drawing.Size(179, 29)
        Me.aTime.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(184, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 21)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Aktuální čas"
        '
        'regID
        '
        Me.regID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.regID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.regID.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.regID.Location = New System.Drawing.Point(379, 31)
        Me.regID.Name = "regID"
        Me.regID.Size = New System.Drawing.Size(124, 29)
        Me.regID.TabIndex = 4
        Me.regID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(375, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Registrace"
        '
        'Stat
        '
        Me.Stat.AutoSize = True
        Me.Stat.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Stat.Location = New System.Drawing.Point(5, 31)
        Me.Stat.Name = "Stat"
        Me.Stat.Size = New System.Drawing.Size(34, 25)
        Me.Stat.TabIndex = 2
        Me.Stat.Text = "ST"
        '
        'aHm
        '
        Me.aHm.BackColor = System.Drawing.Color.LightGray
        Me.aHm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aHm.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.aHm.Location = New System.Drawing.Point(40, 31)
        Me.aHm.Name = "aHm"
        Me.aHm.ReadOnly = True
        Me.aHm.Size = New System.Drawing.Size(129, 29)
        Me.aHm.TabIndex = 1
        Me.aHm.Text = "0"
        Me.aHm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Aktuální hmnotnost"
        '
        'Timer1
        '
        '
        'Cas
        '
        Me.Cas.Enabled = True
        Me.Cas.Interval = 1000
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 462)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(991, 63)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button4.Location = New System.Drawing.Point(6, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(109, 40)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "Přehledy"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.Salmon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(871, 14)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 40)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Konec"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.prehled)
        Me.Panel1.Location = New System.Drawing.Point(7, 188)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(987, 274)
        Me.Panel1.TabIndex = 2
        '
        'prehled
        '
        Me.prehled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.prehled.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.id, Me.reg, Me.prtime, Me.prhm, Me.odtime, Me.odhm, Me.zak, Me.nak})
        Me.prehled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prehled.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.prehled.FullRowSelect = True
        Me.prehled.Location = New System.Drawing.Point(0, 0)
        Me.prehled.Name = "prehled"
        Me.prehled.Size = New System.Drawing.Size(987, 274)
        Me.prehled.TabIndex = 0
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
        'TimedW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "TimedW"
        Me.Size = New System.Drawing.Size(1000, 528)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents aHm As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Stat As System.Windows.Forms.Label
    Friend WithEvents regID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cas As System.Windows.Forms.Timer
    Friend WithEvents aTime As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SaveType As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents prehled As System.Windows.Forms.ListView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents id As System.Windows.Forms.ColumnHeader
    Friend WithEvents reg As System.Windows.Forms.ColumnHeader
    Friend WithEvents prtime As System.Windows.Forms.ColumnHeader
    Friend WithEvents prhm As System.Windows.Forms.ColumnHeader
    Friend WithEvents odtime As System.Windows.Forms.ColumnHeader
    Friend WithEvents odhm As System.Windows.Forms.ColumnHeader
    Friend WithEvents bg1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents naklad As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents keybButt As System.Windows.Forms.Button
    Friend WithEvents zak As System.Windows.Forms.ColumnHeader
    Friend WithEvents nak As System.Windows.Forms.ColumnHeader
    Friend WithEvents BPozn As System.Windows.Forms.Button
    Friend WithEvents taraSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents prepravce As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents puvod As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents zakaznik As System.Windows.Forms.ComboBox
    Friend WithEvents zboziSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents kateSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
