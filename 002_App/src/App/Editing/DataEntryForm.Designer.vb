Namespace App.Editing
    Partial Class DataEntryForm
        Inherits App.Forms9.SkinForm

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._ownedResource = New System.ComponentModel.Container()
            Me.MyPanel1 = New App.Controls.TrackingPanel()
            Me.PngButton1 = New Buttons.PngButton()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.MyPanel2 = New App.Controls.TrackingPanel()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.TextBox1 = New System.Windows.Forms.DateTimePicker()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.TextBox17 = New System.Windows.Forms.ComboBox()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._ownedResource)
            Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
            Me.Worker = New System.ComponentModel.BackgroundWorker()
            Me.MyPanel1.SuspendLayout()
            Me.MyPanel2.SuspendLayout()
            Me.ContextMenuStrip1.SuspendLayout()
            Me.SuspendLayout()
            '
            'MyPanel1
            '
            Me.MyPanel1.BackgroundImage = Me.GetBackground2Image()
            Me.MyPanel1.Controls.Add(Me.PngButton1)
            Me.MyPanel1.Controls.Add(Me.Label6)
            Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
            Me.MyPanel1.Name = CStr(Me.GetResourceText2(5248))
            Me.MyPanel1.Size = New System.Drawing.Size(533, 54)
            Me.MyPanel1.TabIndex = 0
            '
            'PngButton1
            '
            Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButton1.BackColor = System.Drawing.Color.Transparent
            Me.PngButton1.BackgroundImage = Me.GetResourceImage1()
            Me.SetPngImage(Me.PngButton1, Me.GetResourceImage2())
            Me.SetPngText(Me.PngButton1, "")
            Me.SetPngPreviewImage(Me.PngButton1, Me.GetResourceImage3())
            Me.SetPngBorderWidth(Me.PngButton1, 255)
            Me.SetPngColor(Me.PngButton1, System.Drawing.Color.White)
            Me.SetPngFallbackImage(Me.PngButton1, Me.GetResourceImage1())
            Me.PngButton1.Location = New System.Drawing.Point(488, -1)
            Me.PngButton1.Name = CStr(Me.GetResourceText2(5296))
            Me.PngButton1.Size = New System.Drawing.Size(45, 30)
            Me.PngButton1.TabIndex = 109
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.BackColor = System.Drawing.Color.Transparent
            Me.Label6.Font = New System.Drawing.Font(CStr(Me.GetResourceText2(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label6.ForeColor = System.Drawing.Color.White
            Me.Label6.Location = New System.Drawing.Point(7, 9)
            Me.Label6.Name = CStr(Me.GetResourceText2(5268))
            Me.Label6.Size = New System.Drawing.Size(110, 16)
            Me.Label6.TabIndex = 108
            Me.Label6.Text = CStr(Me.GetResourceText2(24760))
            '
            'MyPanel2
            '
            Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            Me.MyPanel2.Controls.Add(Me.Button1)
            Me.MyPanel2.Controls.Add(Me.Button2)
            Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.MyPanel2.Location = New System.Drawing.Point(0, 459)
            Me.MyPanel2.Name = CStr(Me.GetResourceText2(5194))
            Me.MyPanel2.Size = New System.Drawing.Size(533, 51)
            Me.MyPanel2.TabIndex = 1
            '
            'Button1
            '
            Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
            Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button1.ForeColor = System.Drawing.Color.White
            Me.Button1.Location = New System.Drawing.Point(426, 7)
            Me.Button1.Name = CStr(Me.GetResourceText2(5222))
            Me.Button1.Size = New System.Drawing.Size(95, 32)
            Me.Button1.TabIndex = 249
            Me.Button1.Text = CStr(Me.GetResourceText2(11058))
            Me.Button1.UseVisualStyleBackColor = False
            '
            'Button2
            '
            Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
            Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button2.ForeColor = System.Drawing.Color.White
            Me.Button2.Location = New System.Drawing.Point(315, 7)
            Me.Button2.Name = CStr(Me.GetResourceText2(7754))
            Me.Button2.Size = New System.Drawing.Size(95, 32)
            Me.Button2.TabIndex = 248
            Me.Button2.Text = CStr(Me.GetResourceText2(5240))
            Me.Button2.UseVisualStyleBackColor = False
            '
            'TextBox1
            '
            Me.TextBox1.Location = New System.Drawing.Point(97, 68)
            Me.TextBox1.Name = CStr(Me.GetResourceText2(8560))
            Me.TextBox1.Size = New System.Drawing.Size(153, 21)
            Me.TextBox1.TabIndex = 228
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = System.Drawing.Color.Transparent
            Me.Label2.Location = New System.Drawing.Point(19, 73)
            Me.Label2.Name = CStr(Me.GetResourceText2(5364))
            Me.Label2.Size = New System.Drawing.Size(53, 12)
            Me.Label2.TabIndex = 269
            Me.Label2.Text = CStr(Me.GetResourceText2(23968))
            '
            'TextBox17
            '
            Me.TextBox17.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox17.Enabled = False
            Me.TextBox17.FormattingEnabled = True
            Me.TextBox17.Location = New System.Drawing.Point(353, 243)
            Me.TextBox17.Name = CStr(Me.GetResourceText2(23980))
            Me.TextBox17.Size = New System.Drawing.Size(160, 20)
            Me.TextBox17.TabIndex = 244
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.ToolStripSeparator1, Me.SelectAllMenuItem, Me.DeleteMenuItem})
            Me.ContextMenuStrip1.Name = CStr(Me.GetResourceText2(15540))
            Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 120)
            '
            'CutMenuItem
            '
            Me.CutMenuItem.Name = CStr(Me.GetResourceText2(23382))
            Me.CutMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.CutMenuItem.Text = CStr(Me.GetResourceText2(23426))
            '
            'CopyMenuItem
            '
            Me.CopyMenuItem.Name = CStr(Me.GetResourceText2(23434))
            Me.CopyMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.CopyMenuItem.Text = CStr(Me.GetResourceText2(8580))
            '
            'PasteMenuItem
            '
            Me.PasteMenuItem.Name = CStr(Me.GetResourceText2(23478))
            Me.PasteMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.PasteMenuItem.Text = CStr(Me.GetResourceText2(8532))
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = CStr(Me.GetResourceText2(23522))
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(97, 6)
            '
            'SelectAllMenuItem
            '
            Me.SelectAllMenuItem.Name = CStr(Me.GetResourceText2(23564))
            Me.SelectAllMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.SelectAllMenuItem.Text = CStr(Me.GetResourceText2(23608))
            '
            'DeleteMenuItem
            '
            Me.DeleteMenuItem.Name = CStr(Me.GetResourceText2(23616))
            Me.DeleteMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.DeleteMenuItem.Text = CStr(Me.GetResourceText2(11082))
            '
            'TextBox9
            '
            Me.TextBox9.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox9.FormattingEnabled = True
            Me.TextBox9.Location = New System.Drawing.Point(97, 348)
            Me.TextBox9.Name = CStr(Me.GetResourceText2(24002))
            Me.TextBox9.Size = New System.Drawing.Size(153, 20)
            Me.TextBox9.TabIndex = 236
            '
            'TextBox5
            '
            Me.TextBox5.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox5.FormattingEnabled = True
            Me.TextBox5.Items.AddRange(New Object() {Me.GetResourceText2(4622), Me.GetResourceText2(4638), Me.GetResourceText2(4654), Me.GetResourceText2(4670), Me.GetResourceText2(4686), Me.GetResourceText2(4702), Me.GetResourceText2(4718), Me.GetResourceText2(4734), Me.GetResourceText2(4750), Me.GetResourceText2(4758), Me.GetResourceText2(4776), Me.GetResourceText2(4786), Me.GetResourceText2(4794), Me.GetResourceText2(4810), Me.GetResourceText2(4826), Me.GetResourceText2(5104), Me.GetResourceText2(4842), Me.GetResourceText2(4860), Me.GetResourceText2(4878), Me.GetResourceText2(4894), Me.GetResourceText2(4910), Me.GetResourceText2(4926), Me.GetResourceText2(4944), Me.GetResourceText2(4960), Me.GetResourceText2(4976), Me.GetResourceText2(4992), Me.GetResourceText2(5008), Me.GetResourceText2(5024), Me.GetResourceText2(5040), Me.GetResourceText2(5056), Me.GetResourceText2(5072), Me.GetResourceText2(5088)})
            Me.TextBox5.Location = New System.Drawing.Point(97, 208)
            Me.TextBox5.Name = CStr(Me.GetResourceText2(24022))
            Me.TextBox5.Size = New System.Drawing.Size(153, 20)
            Me.TextBox5.TabIndex = 232
            '
            'TextBox18
            '
            Me.TextBox18.Enabled = False
            Me.TextBox18.Location = New System.Drawing.Point(353, 277)
            Me.TextBox18.Name = CStr(Me.GetResourceText2(24042))
            Me.TextBox18.Size = New System.Drawing.Size(160, 21)
            Me.TextBox18.TabIndex = 245
            '
            'TextBox2
            '
            Me.TextBox2.Location = New System.Drawing.Point(97, 103)
            Me.TextBox2.Name = CStr(Me.GetResourceText2(8540))
            Me.TextBox2.Size = New System.Drawing.Size(153, 21)
            Me.TextBox2.TabIndex = 229
            '
            'TextBox20
            '
            Me.TextBox20.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox20.Location = New System.Drawing.Point(272, 383)
            Me.TextBox20.Multiline = True
            Me.TextBox20.Name = CStr(Me.GetResourceText2(24064))
            Me.TextBox20.Size = New System.Drawing.Size(241, 56)
            Me.TextBox20.TabIndex = 247
            '
            'TextBox19
            '
            Me.TextBox19.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox19.Location = New System.Drawing.Point(353, 313)
            Me.TextBox19.Name = CStr(Me.GetResourceText2(24086))
            Me.TextBox19.ReadOnly = True
            Me.TextBox19.Size = New System.Drawing.Size(160, 21)
            Me.TextBox19.TabIndex = 246
            '
            'TextBox16
            '
            Me.TextBox16.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox16.Location = New System.Drawing.Point(353, 208)
            Me.TextBox16.Name = CStr(Me.GetResourceText2(24108))
            Me.TextBox16.Size = New System.Drawing.Size(160, 21)
            Me.TextBox16.TabIndex = 243
            '
            'TextBox15
            '
            Me.TextBox15.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox15.Location = New System.Drawing.Point(353, 173)
            Me.TextBox15.Name = CStr(Me.GetResourceText2(24130))
            Me.TextBox15.Size = New System.Drawing.Size(160, 21)
            Me.TextBox15.TabIndex = 242
            '
            'TextBox14
            '
            Me.TextBox14.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox14.Location = New System.Drawing.Point(353, 138)
            Me.TextBox14.Name = CStr(Me.GetResourceText2(24152))
            Me.TextBox14.Size = New System.Drawing.Size(160, 21)
            Me.TextBox14.TabIndex = 241
            '
            'TextBox13
            '
            Me.TextBox13.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox13.Location = New System.Drawing.Point(353, 103)
            Me.TextBox13.Name = CStr(Me.GetResourceText2(24174))
            Me.TextBox13.Size = New System.Drawing.Size(160, 21)
            Me.TextBox13.TabIndex = 240
            '
            'TextBox12
            '
            Me.TextBox12.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox12.Location = New System.Drawing.Point(353, 68)
            Me.TextBox12.Name = CStr(Me.GetResourceText2(24196))
            Me.TextBox12.Size = New System.Drawing.Size(160, 21)
            Me.TextBox12.TabIndex = 239
            '
            'TextBox11
            '
            Me.TextBox11.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox11.Location = New System.Drawing.Point(97, 418)
            Me.TextBox11.Name = CStr(Me.GetResourceText2(24218))
            Me.TextBox11.Size = New System.Drawing.Size(153, 21)
            Me.TextBox11.TabIndex = 238
            '
            'TextBox10
            '
            Me.TextBox10.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox10.Location = New System.Drawing.Point(97, 383)
            Me.TextBox10.Name = CStr(Me.GetResourceText2(24240))
            Me.TextBox10.Size = New System.Drawing.Size(153, 21)
            Me.TextBox10.TabIndex = 237
            '
            'TextBox8
            '
            Me.TextBox8.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox8.Location = New System.Drawing.Point(97, 313)
            Me.TextBox8.Name = CStr(Me.GetResourceText2(24262))
            Me.TextBox8.ReadOnly = True
            Me.TextBox8.Size = New System.Drawing.Size(153, 21)
            Me.TextBox8.TabIndex = 235
            '
            'TextBox7
            '
            Me.TextBox7.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox7.Location = New System.Drawing.Point(97, 278)
            Me.TextBox7.Name = CStr(Me.GetResourceText2(24282))
            Me.TextBox7.ShortcutsEnabled = False
            Me.TextBox7.Size = New System.Drawing.Size(153, 21)
            Me.TextBox7.TabIndex = 234
            '
            'TextBox6
            '
            Me.TextBox6.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox6.Location = New System.Drawing.Point(97, 243)
            Me.TextBox6.Name = CStr(Me.GetResourceText2(24302))
            Me.TextBox6.ShortcutsEnabled = False
            Me.TextBox6.Size = New System.Drawing.Size(153, 21)
            Me.TextBox6.TabIndex = 233
            '
            'TextBox4
            '
            Me.TextBox4.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox4.Location = New System.Drawing.Point(97, 173)
            Me.TextBox4.Name = CStr(Me.GetResourceText2(24322))
            Me.TextBox4.Size = New System.Drawing.Size(153, 21)
            Me.TextBox4.TabIndex = 231
            '
            'TextBox3
            '
            Me.TextBox3.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox3.Location = New System.Drawing.Point(97, 138)
            Me.TextBox3.Name = CStr(Me.GetResourceText2(24342))
            Me.TextBox3.ReadOnly = True
            Me.TextBox3.Size = New System.Drawing.Size(153, 21)
            Me.TextBox3.TabIndex = 230
            '
            'Label23
            '
            Me.Label23.AutoSize = True
            Me.Label23.BackColor = System.Drawing.Color.Transparent
            Me.Label23.Location = New System.Drawing.Point(270, 248)
            Me.Label23.Name = CStr(Me.GetResourceText2(24362))
            Me.Label23.Size = New System.Drawing.Size(77, 12)
            Me.Label23.TabIndex = 250
            Me.Label23.Text = CStr(Me.GetResourceText2(24380))
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.BackColor = System.Drawing.Color.Transparent
            Me.Label7.ForeColor = System.Drawing.Color.Blue
            Me.Label7.Location = New System.Drawing.Point(19, 248)
            Me.Label7.Name = CStr(Me.GetResourceText2(7786))
            Me.Label7.Size = New System.Drawing.Size(29, 12)
            Me.Label7.TabIndex = 251
            Me.Label7.Text = CStr(Me.GetResourceText2(24396))
            '
            'Label22
            '
            Me.Label22.AutoSize = True
            Me.Label22.BackColor = System.Drawing.Color.Transparent
            Me.Label22.Location = New System.Drawing.Point(270, 353)
            Me.Label22.Name = CStr(Me.GetResourceText2(24404))
            Me.Label22.Size = New System.Drawing.Size(29, 12)
            Me.Label22.TabIndex = 252
            Me.Label22.Text = CStr(Me.GetResourceText2(9686))
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.BackColor = System.Drawing.Color.Transparent
            Me.Label12.ForeColor = System.Drawing.Color.Blue
            Me.Label12.Location = New System.Drawing.Point(19, 353)
            Me.Label12.Name = CStr(Me.GetResourceText2(24422))
            Me.Label12.Size = New System.Drawing.Size(53, 12)
            Me.Label12.TabIndex = 253
            Me.Label12.Text = CStr(Me.GetResourceText2(10174))
            '
            'Label21
            '
            Me.Label21.AutoSize = True
            Me.Label21.BackColor = System.Drawing.Color.Transparent
            Me.Label21.Location = New System.Drawing.Point(270, 143)
            Me.Label21.Name = CStr(Me.GetResourceText2(24440))
            Me.Label21.Size = New System.Drawing.Size(65, 12)
            Me.Label21.TabIndex = 254
            Me.Label21.Text = CStr(Me.GetResourceText2(24458))
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.BackColor = System.Drawing.Color.Transparent
            Me.Label4.ForeColor = System.Drawing.Color.Blue
            Me.Label4.Location = New System.Drawing.Point(19, 143)
            Me.Label4.Name = CStr(Me.GetResourceText2(8042))
            Me.Label4.Size = New System.Drawing.Size(29, 12)
            Me.Label4.TabIndex = 255
            Me.Label4.Text = CStr(Me.GetResourceText2(10742))
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.BackColor = System.Drawing.Color.Transparent
            Me.Label11.Location = New System.Drawing.Point(19, 423)
            Me.Label11.Name = CStr(Me.GetResourceText2(8136))
            Me.Label11.Size = New System.Drawing.Size(53, 12)
            Me.Label11.TabIndex = 256
            Me.Label11.Text = CStr(Me.GetResourceText2(24472))
            '
            'Label19
            '
            Me.Label19.AutoSize = True
            Me.Label19.BackColor = System.Drawing.Color.Transparent
            Me.Label19.Location = New System.Drawing.Point(270, 213)
            Me.Label19.Name = CStr(Me.GetResourceText2(24484))
            Me.Label19.Size = New System.Drawing.Size(65, 12)
            Me.Label19.TabIndex = 257
            Me.Label19.Text = CStr(Me.GetResourceText2(24502))
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.ForeColor = System.Drawing.Color.Blue
            Me.Label1.Location = New System.Drawing.Point(19, 213)
            Me.Label1.Name = CStr(Me.GetResourceText2(5440))
            Me.Label1.Size = New System.Drawing.Size(53, 12)
            Me.Label1.TabIndex = 258
            Me.Label1.Text = CStr(Me.GetResourceText2(24516))
            '
            'Label18
            '
            Me.Label18.AutoSize = True
            Me.Label18.BackColor = System.Drawing.Color.Transparent
            Me.Label18.Location = New System.Drawing.Point(270, 318)
            Me.Label18.Name = CStr(Me.GetResourceText2(24528))
            Me.Label18.Size = New System.Drawing.Size(53, 12)
            Me.Label18.TabIndex = 259
            Me.Label18.Text = CStr(Me.GetResourceText2(24546))
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.BackColor = System.Drawing.Color.Transparent
            Me.Label10.Location = New System.Drawing.Point(19, 318)
            Me.Label10.Name = CStr(Me.GetResourceText2(7720))
            Me.Label10.Size = New System.Drawing.Size(77, 12)
            Me.Label10.TabIndex = 260
            Me.Label10.Text = CStr(Me.GetResourceText2(24558))
            '
            'Label17
            '
            Me.Label17.AutoSize = True
            Me.Label17.BackColor = System.Drawing.Color.Transparent
            Me.Label17.Location = New System.Drawing.Point(270, 108)
            Me.Label17.Name = CStr(Me.GetResourceText2(24574))
            Me.Label17.Size = New System.Drawing.Size(65, 12)
            Me.Label17.TabIndex = 261
            Me.Label17.Text = CStr(Me.GetResourceText2(24592))
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.BackColor = System.Drawing.Color.Transparent
            Me.Label3.Location = New System.Drawing.Point(19, 108)
            Me.Label3.Name = CStr(Me.GetResourceText2(8058))
            Me.Label3.Size = New System.Drawing.Size(53, 12)
            Me.Label3.TabIndex = 262
            Me.Label3.Text = CStr(Me.GetResourceText2(24606))
            '
            'Label15
            '
            Me.Label15.AutoSize = True
            Me.Label15.BackColor = System.Drawing.Color.Transparent
            Me.Label15.Location = New System.Drawing.Point(270, 178)
            Me.Label15.Name = CStr(Me.GetResourceText2(24618))
            Me.Label15.Size = New System.Drawing.Size(65, 12)
            Me.Label15.TabIndex = 263
            Me.Label15.Text = CStr(Me.GetResourceText2(24636))
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.BackColor = System.Drawing.Color.Transparent
            Me.Label9.Location = New System.Drawing.Point(19, 388)
            Me.Label9.Name = CStr(Me.GetResourceText2(7572))
            Me.Label9.Size = New System.Drawing.Size(53, 12)
            Me.Label9.TabIndex = 264
            Me.Label9.Text = CStr(Me.GetResourceText2(24650))
            '
            'Label14
            '
            Me.Label14.AutoSize = True
            Me.Label14.BackColor = System.Drawing.Color.Transparent
            Me.Label14.Location = New System.Drawing.Point(270, 283)
            Me.Label14.Name = CStr(Me.GetResourceText2(24662))
            Me.Label14.Size = New System.Drawing.Size(77, 12)
            Me.Label14.TabIndex = 265
            Me.Label14.Text = CStr(Me.GetResourceText2(24680))
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.BackColor = System.Drawing.Color.Transparent
            Me.Label5.Location = New System.Drawing.Point(19, 178)
            Me.Label5.Name = CStr(Me.GetResourceText2(8004))
            Me.Label5.Size = New System.Drawing.Size(41, 12)
            Me.Label5.TabIndex = 266
            Me.Label5.Text = CStr(Me.GetResourceText2(24696))
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.BackColor = System.Drawing.Color.Transparent
            Me.Label13.Location = New System.Drawing.Point(270, 73)
            Me.Label13.Name = CStr(Me.GetResourceText2(24706))
            Me.Label13.Size = New System.Drawing.Size(65, 12)
            Me.Label13.TabIndex = 267
            Me.Label13.Text = CStr(Me.GetResourceText2(24724))
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.BackColor = System.Drawing.Color.Transparent
            Me.Label8.ForeColor = System.Drawing.Color.Blue
            Me.Label8.Location = New System.Drawing.Point(19, 283)
            Me.Label8.Name = CStr(Me.GetResourceText2(7900))
            Me.Label8.Size = New System.Drawing.Size(29, 12)
            Me.Label8.TabIndex = 268
            Me.Label8.Text = CStr(Me.GetResourceText2(24738))
            '
            'DataEntryForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.ClientSize = New System.Drawing.Size(533, 510)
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
            Me.Controls.Add(Me.MyPanel2)
            Me.Controls.Add(Me.MyPanel1)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = CStr(Me.GetResourceText2(24760))
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = CStr(Me.GetResourceText2(24760))
            Me.MyPanel1.ResumeLayout(False)
            Me.MyPanel1.PerformLayout()
            Me.MyPanel2.ResumeLayout(False)
            Me.ContextMenuStrip1.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
    End Class
End Namespace
