Namespace Dialogs
Partial Friend Class OptionsForm
    Inherits App.Forms9.SkinForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel1 As App.Controls.TrackingPanel
    Friend WithEvents Panel2 As App.Controls.TrackingPanel
    Friend WithEvents PngButton1 As Buttons.PngButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker18 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New App.Controls.TrackingPanel()
        Me.Panel2 = New App.Controls.TrackingPanel()
        Me.PngButton1 = New Buttons.PngButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker18 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = GetBackgroundTwo()
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.PngButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = LookupResource(5248)
        Me.Panel1.Size = New System.Drawing.Size(544, 55)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 467)
        Me.Panel2.Name = LookupResource(5194)
        Me.Panel2.Size = New System.Drawing.Size(544, 49)
        Me.Panel2.TabIndex = 1
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = GetPrimaryImage()
        SetPngImage(Me.PngButton1, GetSecondaryImage())
        Me.PngButton1.buttonText = ""
        SetPngHoverImage(Me.PngButton1, GetTertiaryImage())
        SetPngOpacity(Me.PngButton1, 255)
        SetPngTint(Me.PngButton1, System.Drawing.Color.White)
        SetPngNormalImage(Me.PngButton1, GetPrimaryImage())
        Me.PngButton1.Location = New System.Drawing.Point(499, 0)
        Me.PngButton1.Name = LookupResource(5296)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(LookupResource(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(5, 7)
        Me.Label6.Name = LookupResource(5268)
        Me.Label6.Size = New System.Drawing.Size(144, 16)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = LookupResource(66734)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator1, Me.SelectAllToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = LookupResource(15540)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 120)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = LookupResource(23382)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.CutToolStripMenuItem.Text = LookupResource(23426)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = LookupResource(23434)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.CopyToolStripMenuItem.Text = LookupResource(8580)
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = LookupResource(23478)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.PasteToolStripMenuItem.Text = LookupResource(8532)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = LookupResource(23522)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(97, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = LookupResource(23564)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.SelectAllToolStripMenuItem.Text = LookupResource(23608)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = LookupResource(23616)
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.DeleteToolStripMenuItem.Text = LookupResource(11082)
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(103, 76)
        Me.DateTimePicker1.Name = LookupResource(8560)
        Me.DateTimePicker1.Size = New System.Drawing.Size(153, 21)
        Me.DateTimePicker1.TabIndex = 44
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(25, 81)
        Me.Label2.Name = LookupResource(5364)
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = LookupResource(23968)
        '
        'ComboBox17
        '
        Me.ComboBox17.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ComboBox17.Enabled = False
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(359, 251)
        Me.ComboBox17.Name = LookupResource(23980)
        Me.ComboBox17.Size = New System.Drawing.Size(160, 20)
        Me.ComboBox17.TabIndex = 60
        '
        'ComboBox9
        '
        Me.ComboBox9.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(103, 356)
        Me.ComboBox9.Name = LookupResource(24002)
        Me.ComboBox9.Size = New System.Drawing.Size(153, 20)
        Me.ComboBox9.TabIndex = 52
        '
        'ComboBox5
        '
        Me.ComboBox5.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(103, 216)
        Me.ComboBox5.Name = LookupResource(24022)
        Me.ComboBox5.Size = New System.Drawing.Size(153, 20)
        Me.ComboBox5.TabIndex = 48
        '
        'DateTimePicker18
        '
        Me.DateTimePicker18.Enabled = False
        Me.DateTimePicker18.Location = New System.Drawing.Point(359, 285)
        Me.DateTimePicker18.Name = LookupResource(24042)
        Me.DateTimePicker18.Size = New System.Drawing.Size(160, 21)
        Me.DateTimePicker18.TabIndex = 61
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(103, 111)
        Me.DateTimePicker2.Name = LookupResource(8540)
        Me.DateTimePicker2.Size = New System.Drawing.Size(153, 21)
        Me.DateTimePicker2.TabIndex = 45
        '
        'TextBox20
        '
        Me.TextBox20.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox20.Location = New System.Drawing.Point(278, 391)
        Me.TextBox20.Multiline = True
        Me.TextBox20.Name = LookupResource(24064)
        Me.TextBox20.Size = New System.Drawing.Size(241, 56)
        Me.TextBox20.TabIndex = 63
        '
        'TextBox19
        '
        Me.TextBox19.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox19.Location = New System.Drawing.Point(359, 321)
        Me.TextBox19.Name = LookupResource(24086)
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(160, 21)
        Me.TextBox19.TabIndex = 62
        '
        'TextBox16
        '
        Me.TextBox16.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox16.Location = New System.Drawing.Point(359, 216)
        Me.TextBox16.Name = LookupResource(24108)
        Me.TextBox16.Size = New System.Drawing.Size(160, 21)
        Me.TextBox16.TabIndex = 59
        '
        'TextBox15
        '
        Me.TextBox15.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox15.Location = New System.Drawing.Point(359, 181)
        Me.TextBox15.Name = LookupResource(24130)
        Me.TextBox15.Size = New System.Drawing.Size(160, 21)
        Me.TextBox15.TabIndex = 58
        '
        'TextBox14
        '
        Me.TextBox14.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox14.Location = New System.Drawing.Point(359, 146)
        Me.TextBox14.Name = LookupResource(24152)
        Me.TextBox14.Size = New System.Drawing.Size(160, 21)
        Me.TextBox14.TabIndex = 57
        '
        'TextBox13
        '
        Me.TextBox13.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox13.Location = New System.Drawing.Point(359, 111)
        Me.TextBox13.Name = LookupResource(24174)
        Me.TextBox13.Size = New System.Drawing.Size(160, 21)
        Me.TextBox13.TabIndex = 56
        '
        'TextBox12
        '
        Me.TextBox12.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox12.Location = New System.Drawing.Point(359, 76)
        Me.TextBox12.Name = LookupResource(24196)
        Me.TextBox12.Size = New System.Drawing.Size(160, 21)
        Me.TextBox12.TabIndex = 55
        '
        'TextBox11
        '
        Me.TextBox11.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox11.Location = New System.Drawing.Point(103, 426)
        Me.TextBox11.Name = LookupResource(24218)
        Me.TextBox11.Size = New System.Drawing.Size(153, 21)
        Me.TextBox11.TabIndex = 54
        '
        'TextBox10
        '
        Me.TextBox10.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox10.Location = New System.Drawing.Point(103, 391)
        Me.TextBox10.Name = LookupResource(24240)
        Me.TextBox10.Size = New System.Drawing.Size(153, 21)
        Me.TextBox10.TabIndex = 53
        '
        'TextBox8
        '
        Me.TextBox8.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox8.Location = New System.Drawing.Point(103, 321)
        Me.TextBox8.Name = LookupResource(24262)
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(153, 21)
        Me.TextBox8.TabIndex = 51
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(103, 286)
        Me.TextBox7.Name = LookupResource(24282)
        Me.TextBox7.ShortcutsEnabled = False
        Me.TextBox7.Size = New System.Drawing.Size(153, 21)
        Me.TextBox7.TabIndex = 50
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(103, 251)
        Me.TextBox6.Name = LookupResource(24302)
        Me.TextBox6.ShortcutsEnabled = False
        Me.TextBox6.Size = New System.Drawing.Size(153, 21)
        Me.TextBox6.TabIndex = 49
        '
        'TextBox4
        '
        Me.TextBox4.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox4.Location = New System.Drawing.Point(103, 181)
        Me.TextBox4.Name = LookupResource(24322)
        Me.TextBox4.Size = New System.Drawing.Size(153, 21)
        Me.TextBox4.TabIndex = 47
        '
        'TextBox3
        '
        Me.TextBox3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox3.Location = New System.Drawing.Point(103, 146)
        Me.TextBox3.Name = LookupResource(24342)
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(153, 21)
        Me.TextBox3.TabIndex = 46
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(276, 256)
        Me.Label23.Name = LookupResource(24362)
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 82
        Me.Label23.Text = LookupResource(24380)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(25, 256)
        Me.Label7.Name = LookupResource(7786)
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = LookupResource(24396)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(276, 361)
        Me.Label22.Name = LookupResource(24404)
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 85
        Me.Label22.Text = LookupResource(9686)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(25, 361)
        Me.Label12.Name = LookupResource(24422)
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = LookupResource(10174)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(276, 151)
        Me.Label21.Name = LookupResource(24440)
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 79
        Me.Label21.Text = LookupResource(24458)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(25, 151)
        Me.Label4.Name = LookupResource(8042)
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = LookupResource(10742)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(25, 431)
        Me.Label11.Name = LookupResource(8136)
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = LookupResource(24472)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(276, 221)
        Me.Label19.Name = LookupResource(24484)
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = LookupResource(24502)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(25, 221)
        Me.Label1.Name = LookupResource(5440)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = LookupResource(24516)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(276, 326)
        Me.Label18.Name = LookupResource(24528)
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 84
        Me.Label18.Text = LookupResource(24546)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(25, 326)
        Me.Label10.Name = LookupResource(7720)
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = LookupResource(24558)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(276, 116)
        Me.Label17.Name = LookupResource(24574)
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 78
        Me.Label17.Text = LookupResource(24592)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(25, 116)
        Me.Label3.Name = LookupResource(8058)
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = LookupResource(24606)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(276, 186)
        Me.Label15.Name = LookupResource(24618)
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 80
        Me.Label15.Text = LookupResource(24636)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(25, 396)
        Me.Label9.Name = LookupResource(7572)
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = LookupResource(24650)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(276, 291)
        Me.Label14.Name = LookupResource(24662)
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = LookupResource(24680)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(25, 186)
        Me.Label5.Name = LookupResource(8004)
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = LookupResource(24696)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(276, 81)
        Me.Label13.Name = LookupResource(24706)
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 77
        Me.Label13.Text = LookupResource(24724)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(25, 291)
        Me.Label8.Name = LookupResource(7900)
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = LookupResource(24738)
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(328, 9)
        Me.Button2.Name = LookupResource(7754)
        Me.Button2.Size = New System.Drawing.Size(95, 31)
        Me.Button2.TabIndex = 64
        Me.Button2.Text = LookupResource(5240)
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(439, 9)
        Me.Button1.Name = LookupResource(5222)
        Me.Button1.Size = New System.Drawing.Size(95, 31)
        Me.Button1.TabIndex = 65
        Me.Button1.Text = LookupResource(11058)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(544, 516)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox17)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.DateTimePicker18)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = LookupResource(66734)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = LookupResource(66734)
        AddHandler Me.Load, AddressOf Me.OnFormLoad
        AddHandler Me.FormClosing, AddressOf Me.OnFormClosing
        AddHandler Me.Button1.Click, AddressOf Me.OnShown
        AddHandler Me.Button2.Click, AddressOf Me.OnDeclineClick
        AddHandler Me.PngButton1.Click, AddressOf Me.OnDismissClick
        AddHandler Me.Panel1.MouseDown, AddressOf Me.HandleMouseUp
        AddHandler Me.CutToolStripMenuItem.Click, AddressOf Me.OnHelpTopic1Click
        AddHandler Me.CopyToolStripMenuItem.Click, AddressOf Me.OnHelpTopic2Click
        AddHandler Me.PasteToolStripMenuItem.Click, AddressOf Me.OnHelpTopic3Click
        AddHandler Me.SelectAllToolStripMenuItem.Click, AddressOf Me.OnHelpTopic4Click
        AddHandler Me.DeleteToolStripMenuItem.Click, AddressOf Me.OnHelpTopic5Click
        AddHandler Me.TextBox6.KeyPress, AddressOf Me.HandleEditorKeyPress
        AddHandler Me.TextBox7.KeyPress, AddressOf Me.HandleKeyPressFilter
        AddHandler Me.ComboBox9.DropDown, AddressOf Me.FillFromStringArray
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
