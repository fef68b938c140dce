Namespace App.Dialogs2
Partial Class RecordEditForm
    Inherits App.Forms9.SkinForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._resource = New System.ComponentModel.Container()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PngButton1 = New Global.Buttons.PngButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(CType(Me._resource, System.ComponentModel.IContainer))
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.ComboBox()
        Me.TextBox9 = New System.Windows.Forms.ComboBox()
        Me.TextBox5 = New System.Windows.Forms.ComboBox()
        Me.TextBox18 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox2 = New System.Windows.Forms.DateTimePicker()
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MyPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 513)
        Me.MyPanel2.Name = CStr(LookupItem(5194))
        Me.MyPanel2.Size = New System.Drawing.Size(541, 33)
        Me.MyPanel2.TabIndex = 1
        '
        'MyPanel1
        '
        Me.MyPanel1.BackgroundImage = CType(GetDefaultBackground(), System.Drawing.Image)
        Me.MyPanel1.Controls.Add(Me.Label6)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = CStr(LookupItem(5248))
        Me.MyPanel1.Size = New System.Drawing.Size(541, 56)
        Me.MyPanel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(LookupItem(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(4, 7)
        Me.Label6.Name = CStr(LookupItem(5268))
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 251
        Me.Label6.Text = CStr(LookupItem(23796))
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = CType(GetFirstAppResource(), System.Drawing.Image)
        SetImageButtonImage(Me.PngButton1, GetSecondAppResource())
        SetImageButtonText(Me.PngButton1, "")
        SetImageButtonOverlayImage(Me.PngButton1, GetThirdAppResource())
        SetImageButtonIndex(Me.PngButton1, 255)
        SetImageButtonColor(Me.PngButton1, System.Drawing.Color.White)
        SetImageButtonHoverImage(Me.PngButton1, GetFirstAppResource())
        Me.PngButton1.Location = New System.Drawing.Point(496, 0)
        Me.PngButton1.Name = CStr(LookupItem(5296))
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.MenuSeparator, Me.SelectAllMenuItem, Me.DeleteMenuItem})
        Me.ContextMenuStrip1.Name = CStr(LookupItem(15540))
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 120)
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Name = CStr(LookupItem(23382))
        Me.CutMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.CutMenuItem.Text = CStr(LookupItem(23426))
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = CStr(LookupItem(23434))
        Me.CopyMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.CopyMenuItem.Text = CStr(LookupItem(8580))
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = CStr(LookupItem(23478))
        Me.PasteMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.PasteMenuItem.Text = CStr(LookupItem(8532))
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = CStr(LookupItem(23522))
        Me.MenuSeparator.Size = New System.Drawing.Size(97, 6)
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = CStr(LookupItem(23564))
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.SelectAllMenuItem.Text = CStr(LookupItem(23608))
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = CStr(LookupItem(23616))
        Me.DeleteMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.DeleteMenuItem.Text = CStr(LookupItem(11082))
        '
        'TextBox23
        '
        Me.TextBox23.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox23.Location = New System.Drawing.Point(358, 423)
        Me.TextBox23.Name = CStr(LookupItem(23812))
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(160, 21)
        Me.TextBox23.TabIndex = 323
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(275, 428)
        Me.Label24.Name = CStr(LookupItem(23834))
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 324
        Me.Label24.Text = CStr(LookupItem(23852))
        '
        'TextBox22
        '
        Me.TextBox22.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox22.Location = New System.Drawing.Point(358, 388)
        Me.TextBox22.Name = CStr(LookupItem(23864))
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(160, 21)
        Me.TextBox22.TabIndex = 321
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(275, 393)
        Me.Label20.Name = CStr(LookupItem(23886))
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 322
        Me.Label20.Text = CStr(LookupItem(23904))
        '
        'TextBox21
        '
        Me.TextBox21.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox21.Location = New System.Drawing.Point(358, 353)
        Me.TextBox21.Name = CStr(LookupItem(23916))
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(160, 21)
        Me.TextBox21.TabIndex = 319
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(275, 358)
        Me.Label16.Name = CStr(LookupItem(23938))
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 320
        Me.Label16.Text = CStr(LookupItem(23956))
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(102, 73)
        Me.TextBox1.Name = CStr(LookupItem(8560))
        Me.TextBox1.Size = New System.Drawing.Size(153, 21)
        Me.TextBox1.TabIndex = 278
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 78)
        Me.Label2.Name = CStr(LookupItem(5364))
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 318
        Me.Label2.Text = CStr(LookupItem(23968))
        '
        'TextBox17
        '
        Me.TextBox17.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox17.Enabled = False
        Me.TextBox17.FormattingEnabled = True
        Me.TextBox17.Location = New System.Drawing.Point(358, 248)
        Me.TextBox17.Name = CStr(LookupItem(23980))
        Me.TextBox17.Size = New System.Drawing.Size(160, 20)
        Me.TextBox17.TabIndex = 294
        '
        'TextBox9
        '
        Me.TextBox9.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox9.FormattingEnabled = True
        Me.TextBox9.Location = New System.Drawing.Point(102, 353)
        Me.TextBox9.Name = CStr(LookupItem(24002))
        Me.TextBox9.Size = New System.Drawing.Size(153, 20)
        Me.TextBox9.TabIndex = 286
        '
        'TextBox5
        '
        Me.TextBox5.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox5.FormattingEnabled = True
        Me.TextBox5.Items.AddRange(New Object() {LookupItem(4622), LookupItem(4638), LookupItem(4654), LookupItem(4670), LookupItem(4686), LookupItem(4702), LookupItem(4718), LookupItem(4734), LookupItem(4750), LookupItem(4758), LookupItem(4776), LookupItem(4786), LookupItem(4794), LookupItem(4810), LookupItem(4826), LookupItem(5104), LookupItem(4842), LookupItem(4860), LookupItem(4878), LookupItem(4894), LookupItem(4910), LookupItem(4926), LookupItem(4944), LookupItem(4960), LookupItem(4976), LookupItem(4992), LookupItem(5008), LookupItem(5024), LookupItem(5040), LookupItem(5056), LookupItem(5072), LookupItem(5088)})
        Me.TextBox5.Location = New System.Drawing.Point(102, 213)
        Me.TextBox5.Name = CStr(LookupItem(24022))
        Me.TextBox5.Size = New System.Drawing.Size(153, 20)
        Me.TextBox5.TabIndex = 282
        '
        'TextBox18
        '
        Me.TextBox18.Enabled = False
        Me.TextBox18.Location = New System.Drawing.Point(358, 282)
        Me.TextBox18.Name = CStr(LookupItem(24042))
        Me.TextBox18.Size = New System.Drawing.Size(160, 21)
        Me.TextBox18.TabIndex = 295
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(102, 108)
        Me.TextBox2.Name = CStr(LookupItem(8540))
        Me.TextBox2.Size = New System.Drawing.Size(153, 21)
        Me.TextBox2.TabIndex = 279
        '
        'TextBox20
        '
        Me.TextBox20.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox20.Location = New System.Drawing.Point(102, 459)
        Me.TextBox20.Multiline = True
        Me.TextBox20.Name = CStr(LookupItem(24064))
        Me.TextBox20.Size = New System.Drawing.Size(305, 39)
        Me.TextBox20.TabIndex = 297
        '
        'TextBox19
        '
        Me.TextBox19.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox19.Location = New System.Drawing.Point(358, 318)
        Me.TextBox19.Name = CStr(LookupItem(24086))
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(160, 21)
        Me.TextBox19.TabIndex = 296
        '
        'TextBox16
        '
        Me.TextBox16.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox16.Location = New System.Drawing.Point(358, 213)
        Me.TextBox16.Name = CStr(LookupItem(24108))
        Me.TextBox16.Size = New System.Drawing.Size(160, 21)
        Me.TextBox16.TabIndex = 293
        '
        'TextBox15
        '
        Me.TextBox15.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox15.Location = New System.Drawing.Point(358, 178)
        Me.TextBox15.Name = CStr(LookupItem(24130))
        Me.TextBox15.Size = New System.Drawing.Size(160, 21)
        Me.TextBox15.TabIndex = 292
        '
        'TextBox14
        '
        Me.TextBox14.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox14.Location = New System.Drawing.Point(358, 143)
        Me.TextBox14.Name = CStr(LookupItem(24152))
        Me.TextBox14.Size = New System.Drawing.Size(160, 21)
        Me.TextBox14.TabIndex = 291
        '
        'TextBox13
        '
        Me.TextBox13.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox13.Location = New System.Drawing.Point(358, 108)
        Me.TextBox13.Name = CStr(LookupItem(24174))
        Me.TextBox13.Size = New System.Drawing.Size(160, 21)
        Me.TextBox13.TabIndex = 290
        '
        'TextBox12
        '
        Me.TextBox12.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox12.Location = New System.Drawing.Point(358, 73)
        Me.TextBox12.Name = CStr(LookupItem(24196))
        Me.TextBox12.Size = New System.Drawing.Size(160, 21)
        Me.TextBox12.TabIndex = 289
        '
        'TextBox11
        '
        Me.TextBox11.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox11.Location = New System.Drawing.Point(102, 423)
        Me.TextBox11.Name = CStr(LookupItem(24218))
        Me.TextBox11.Size = New System.Drawing.Size(153, 21)
        Me.TextBox11.TabIndex = 288
        '
        'TextBox10
        '
        Me.TextBox10.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox10.Location = New System.Drawing.Point(102, 388)
        Me.TextBox10.Name = CStr(LookupItem(24240))
        Me.TextBox10.Size = New System.Drawing.Size(153, 21)
        Me.TextBox10.TabIndex = 287
        '
        'TextBox8
        '
        Me.TextBox8.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox8.Location = New System.Drawing.Point(102, 318)
        Me.TextBox8.Name = CStr(LookupItem(24262))
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(153, 21)
        Me.TextBox8.TabIndex = 285
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(102, 283)
        Me.TextBox7.Name = CStr(LookupItem(24282))
        Me.TextBox7.ShortcutsEnabled = False
        Me.TextBox7.Size = New System.Drawing.Size(153, 21)
        Me.TextBox7.TabIndex = 284
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(102, 248)
        Me.TextBox6.Name = CStr(LookupItem(24302))
        Me.TextBox6.ShortcutsEnabled = False
        Me.TextBox6.Size = New System.Drawing.Size(153, 21)
        Me.TextBox6.TabIndex = 283
        '
        'TextBox4
        '
        Me.TextBox4.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox4.Location = New System.Drawing.Point(102, 178)
        Me.TextBox4.Name = CStr(LookupItem(24322))
        Me.TextBox4.Size = New System.Drawing.Size(153, 21)
        Me.TextBox4.TabIndex = 281
        '
        'TextBox3
        '
        Me.TextBox3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox3.Location = New System.Drawing.Point(102, 143)
        Me.TextBox3.Name = CStr(LookupItem(24342))
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(153, 21)
        Me.TextBox3.TabIndex = 280
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(275, 253)
        Me.Label23.Name = CStr(LookupItem(24362))
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 299
        Me.Label23.Text = CStr(LookupItem(24380))
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(24, 253)
        Me.Label7.Name = CStr(LookupItem(7786))
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 300
        Me.Label7.Text = CStr(LookupItem(24396))
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(24, 473)
        Me.Label22.Name = CStr(LookupItem(24404))
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 301
        Me.Label22.Text = CStr(LookupItem(9686))
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(24, 358)
        Me.Label12.Name = CStr(LookupItem(24422))
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 302
        Me.Label12.Text = CStr(LookupItem(10174))
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(275, 148)
        Me.Label21.Name = CStr(LookupItem(24440))
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 303
        Me.Label21.Text = CStr(LookupItem(24458))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(24, 148)
        Me.Label4.Name = CStr(LookupItem(8042))
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 304
        Me.Label4.Text = CStr(LookupItem(10742))
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(24, 428)
        Me.Label11.Name = CStr(LookupItem(8136))
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 305
        Me.Label11.Text = CStr(LookupItem(24472))
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(275, 218)
        Me.Label19.Name = CStr(LookupItem(24484))
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 306
        Me.Label19.Text = CStr(LookupItem(24502))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(24, 218)
        Me.Label1.Name = CStr(LookupItem(5440))
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 307
        Me.Label1.Text = CStr(LookupItem(24516))
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(275, 323)
        Me.Label18.Name = CStr(LookupItem(24528))
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 308
        Me.Label18.Text = CStr(LookupItem(24546))
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(24, 323)
        Me.Label10.Name = CStr(LookupItem(7720))
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 309
        Me.Label10.Text = CStr(LookupItem(24558))
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(275, 113)
        Me.Label17.Name = CStr(LookupItem(24574))
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 310
        Me.Label17.Text = CStr(LookupItem(24592))
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(24, 113)
        Me.Label3.Name = CStr(LookupItem(8058))
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 311
        Me.Label3.Text = CStr(LookupItem(24606))
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(275, 183)
        Me.Label15.Name = CStr(LookupItem(24618))
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 312
        Me.Label15.Text = CStr(LookupItem(24636))
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(24, 393)
        Me.Label9.Name = CStr(LookupItem(7572))
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 313
        Me.Label9.Text = CStr(LookupItem(24650))
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(275, 288)
        Me.Label14.Name = CStr(LookupItem(24662))
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 314
        Me.Label14.Text = CStr(LookupItem(24680))
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(24, 183)
        Me.Label5.Name = CStr(LookupItem(8004))
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 315
        Me.Label5.Text = CStr(LookupItem(24696))
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(275, 78)
        Me.Label13.Name = CStr(LookupItem(24706))
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 316
        Me.Label13.Text = CStr(LookupItem(24724))
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(24, 288)
        Me.Label8.Name = CStr(LookupItem(7900))
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 317
        Me.Label8.Text = CStr(LookupItem(24738))
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(423, 459)
        Me.Button1.Name = CStr(LookupItem(5222))
        Me.Button1.Size = New System.Drawing.Size(95, 39)
        Me.Button1.TabIndex = 298
        Me.Button1.Text = CStr(LookupItem(24746))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'RecordEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(541, 546)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.TextBox2)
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
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(LookupItem(23796))
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = CStr(LookupItem(23796))
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PngButton1 As Global.Buttons.PngButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox18 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox2 As System.Windows.Forms.DateTimePicker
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
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
