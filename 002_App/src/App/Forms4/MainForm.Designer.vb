Namespace App.Forms4
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me._resource = New System.ComponentModel.Container()
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.Panel5 = New System.Windows.Forms.Panel()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Panel3 = New System.Windows.Forms.Panel()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._resource)
            Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ComboBox1 = New System.Windows.Forms.ComboBox()
            Me.TextBox9 = New System.Windows.Forms.TextBox()
            Me.Panel2 = New System.Windows.Forms.Panel()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.ComboBox2 = New System.Windows.Forms.ComboBox()
            Me.TextBox8 = New System.Windows.Forms.TextBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.TextBox7 = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.TextBox5 = New System.Windows.Forms.TextBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.TextBox4 = New System.Windows.Forms.TextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.TextBox3 = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.Button7 = New System.Windows.Forms.Button()
            Me.Button6 = New System.Windows.Forms.Button()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._resource)
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
            Me.ListDeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me._resource)
            Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
            Me.ListView1 = New System.Windows.Forms.ListView()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.ProgressIndicator1 = New Utilities2.ProgressIndicator()
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel5.SuspendLayout()
            Me.Panel3.SuspendLayout()
            Me.ContextMenuStrip1.SuspendLayout()
            Me.Panel2.SuspendLayout()
            Me.ContextMenuStrip2.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'DataGridView1
            '
            Me.DataGridView1.AllowDrop = True
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.AllowUserToResizeRows = False
            DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(210, 250, 250)
            Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
            Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            Me.DataGridView1.ColumnHeadersHeight = 25
            Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.GridColor = GetCaptionGradientColor()
            Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
            Me.DataGridView1.MultiSelect = False
            Me.DataGridView1.Name = CStr(LookupObject(25378))
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.RowTemplate.Height = 23
            Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DataGridView1.Size = New System.Drawing.Size(865, 421)
            Me.DataGridView1.TabIndex = 10
            '
            'Panel5
            '
            Me.Panel5.Controls.Add(Me.ProgressIndicator1)
            Me.Panel5.Controls.Add(Me.DataGridView1)
            Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Panel5.Location = New System.Drawing.Point(170, 123)
            Me.Panel5.Name = CStr(LookupObject(26242))
            Me.Panel5.Size = New System.Drawing.Size(865, 421)
            Me.Panel5.TabIndex = 152
            '
            'Label4
            '
            Me.Label4.BackColor = System.Drawing.Color.Transparent
            Me.Label4.Location = New System.Drawing.Point(58, 7)
            Me.Label4.Name = CStr(LookupObject(8042))
            Me.Label4.Size = New System.Drawing.Size(60, 25)
            Me.Label4.TabIndex = 7
            Me.Label4.Text = CStr(LookupObject(4322))
            Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label11
            '
            Me.Label11.BackColor = System.Drawing.Color.Transparent
            Me.Label11.Location = New System.Drawing.Point(6, 6)
            Me.Label11.Name = CStr(LookupObject(8136))
            Me.Label11.Size = New System.Drawing.Size(60, 25)
            Me.Label11.TabIndex = 8
            Me.Label11.Text = CStr(LookupObject(10558))
            Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Panel3
            '
            Me.Panel3.BackColor = System.Drawing.Color.FromArgb(249, 252, 252)
            Me.Panel3.Controls.Add(Me.Label4)
            Me.Panel3.Controls.Add(Me.Label11)
            Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel3.Location = New System.Drawing.Point(170, 544)
            Me.Panel3.Name = CStr(LookupObject(12608))
            Me.Panel3.Size = New System.Drawing.Size(865, 35)
            Me.Panel3.TabIndex = 150
            '
            'TextBox1
            '
            Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox1.Location = New System.Drawing.Point(88, 21)
            Me.TextBox1.Name = CStr(LookupObject(8560))
            Me.TextBox1.ShortcutsEnabled = False
            Me.TextBox1.Size = New System.Drawing.Size(284, 21)
            Me.TextBox1.TabIndex = 0
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator1, Me.SelectAllToolStripMenuItem, Me.DeleteToolStripMenuItem})
            Me.ContextMenuStrip1.Name = CStr(LookupObject(15540))
            Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 120)
            '
            'CutToolStripMenuItem
            '
            Me.CutToolStripMenuItem.Name = CStr(LookupObject(23382))
            Me.CutToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.CutToolStripMenuItem.Text = CStr(LookupObject(23426))
            '
            'CopyToolStripMenuItem
            '
            Me.CopyToolStripMenuItem.Name = CStr(LookupObject(23434))
            Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.CopyToolStripMenuItem.Text = CStr(LookupObject(8580))
            '
            'PasteToolStripMenuItem
            '
            Me.PasteToolStripMenuItem.Name = CStr(LookupObject(23478))
            Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.PasteToolStripMenuItem.Text = CStr(LookupObject(8532))
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = CStr(LookupObject(23522))
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(97, 6)
            '
            'SelectAllToolStripMenuItem
            '
            Me.SelectAllToolStripMenuItem.Name = CStr(LookupObject(23564))
            Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.SelectAllToolStripMenuItem.Text = CStr(LookupObject(23608))
            '
            'DeleteToolStripMenuItem
            '
            Me.DeleteToolStripMenuItem.Name = CStr(LookupObject(23616))
            Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.DeleteToolStripMenuItem.Text = CStr(LookupObject(11082))
            '
            'ComboBox1
            '
            Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.ComboBox1.ContextMenuStrip = Me.ContextMenuStrip1
            Me.ComboBox1.FormattingEnabled = True
            Me.ComboBox1.Location = New System.Drawing.Point(88, 56)
            Me.ComboBox1.Name = CStr(LookupObject(25042))
            Me.ComboBox1.Size = New System.Drawing.Size(149, 20)
            Me.ComboBox1.TabIndex = 1
            '
            'TextBox9
            '
            Me.TextBox9.Location = New System.Drawing.Point(734, 55)
            Me.TextBox9.Name = CStr(LookupObject(24002))
            Me.TextBox9.ShortcutsEnabled = False
            Me.TextBox9.Size = New System.Drawing.Size(67, 21)
            Me.TextBox9.TabIndex = 8
            '
            'Panel2
            '
            Me.Panel2.BackColor = System.Drawing.Color.FromArgb(249, 252, 252)
            Me.Panel2.Controls.Add(Me.TextBox1)
            Me.Panel2.Controls.Add(Me.ComboBox1)
            Me.Panel2.Controls.Add(Me.TextBox9)
            Me.Panel2.Controls.Add(Me.Label1)
            Me.Panel2.Controls.Add(Me.ComboBox2)
            Me.Panel2.Controls.Add(Me.TextBox8)
            Me.Panel2.Controls.Add(Me.Label8)
            Me.Panel2.Controls.Add(Me.TextBox7)
            Me.Panel2.Controls.Add(Me.Label2)
            Me.Panel2.Controls.Add(Me.Label10)
            Me.Panel2.Controls.Add(Me.Label7)
            Me.Panel2.Controls.Add(Me.TextBox5)
            Me.Panel2.Controls.Add(Me.Label6)
            Me.Panel2.Controls.Add(Me.TextBox4)
            Me.Panel2.Controls.Add(Me.Label5)
            Me.Panel2.Controls.Add(Me.TextBox3)
            Me.Panel2.Controls.Add(Me.Label3)
            Me.Panel2.Controls.Add(Me.Label12)
            Me.Panel2.Controls.Add(Me.Button7)
            Me.Panel2.Controls.Add(Me.Button6)
            Me.Panel2.Controls.Add(Me.Button1)
            Me.Panel2.Controls.Add(Me.Button4)
            Me.Panel2.Controls.Add(Me.Button2)
            Me.Panel2.Controls.Add(Me.Button3)
            Me.Panel2.Controls.Add(Me.Button5)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel2.Location = New System.Drawing.Point(170, 0)
            Me.Panel2.Name = CStr(LookupObject(16308))
            Me.Panel2.Size = New System.Drawing.Size(865, 123)
            Me.Panel2.TabIndex = 149
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Location = New System.Drawing.Point(673, 59)
            Me.Label1.Name = CStr(LookupObject(5440))
            Me.Label1.Size = New System.Drawing.Size(53, 12)
            Me.Label1.TabIndex = 167
            Me.Label1.Text = CStr(LookupObject(49812))
            '
            'ComboBox2
            '
            Me.ComboBox2.ContextMenuStrip = Me.ContextMenuStrip1
            Me.ComboBox2.FormattingEnabled = True
            Me.ComboBox2.Items.AddRange(New Object() {LookupObject(13134), LookupObject(12904)})
            Me.ComboBox2.Location = New System.Drawing.Point(290, 56)
            Me.ComboBox2.Name = CStr(LookupObject(24302))
            Me.ComboBox2.Size = New System.Drawing.Size(82, 20)
            Me.ComboBox2.TabIndex = 5
            '
            'TextBox8
            '
            Me.TextBox8.Location = New System.Drawing.Point(593, 55)
            Me.TextBox8.Name = CStr(LookupObject(24262))
            Me.TextBox8.ShortcutsEnabled = False
            Me.TextBox8.Size = New System.Drawing.Size(70, 21)
            Me.TextBox8.TabIndex = 7
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.BackColor = System.Drawing.Color.Transparent
            Me.Label8.Location = New System.Drawing.Point(536, 59)
            Me.Label8.Name = CStr(LookupObject(7900))
            Me.Label8.Size = New System.Drawing.Size(53, 12)
            Me.Label8.TabIndex = 163
            Me.Label8.Text = CStr(LookupObject(49824))
            '
            'TextBox7
            '
            Me.TextBox7.Location = New System.Drawing.Point(447, 55)
            Me.TextBox7.Name = CStr(LookupObject(24282))
            Me.TextBox7.ShortcutsEnabled = False
            Me.TextBox7.Size = New System.Drawing.Size(70, 21)
            Me.TextBox7.TabIndex = 6
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = System.Drawing.Color.Transparent
            Me.Label2.Location = New System.Drawing.Point(387, 59)
            Me.Label2.Name = CStr(LookupObject(5364))
            Me.Label2.Size = New System.Drawing.Size(53, 12)
            Me.Label2.TabIndex = 162
            Me.Label2.Text = CStr(LookupObject(49836))
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.BackColor = System.Drawing.Color.Transparent
            Me.Label10.Location = New System.Drawing.Point(243, 59)
            Me.Label10.Name = CStr(LookupObject(7720))
            Me.Label10.Size = New System.Drawing.Size(41, 12)
            Me.Label10.TabIndex = 159
            Me.Label10.Text = CStr(LookupObject(49848))
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.BackColor = System.Drawing.Color.Transparent
            Me.Label7.ForeColor = GetDefaultHighlightColor()
            Me.Label7.Location = New System.Drawing.Point(17, 59)
            Me.Label7.Name = CStr(LookupObject(7786))
            Me.Label7.Size = New System.Drawing.Size(53, 12)
            Me.Label7.TabIndex = 158
            Me.Label7.Text = CStr(LookupObject(24516))
            '
            'TextBox5
            '
            Me.TextBox5.Location = New System.Drawing.Point(734, 21)
            Me.TextBox5.Name = CStr(LookupObject(24022))
            Me.TextBox5.ShortcutsEnabled = False
            Me.TextBox5.Size = New System.Drawing.Size(67, 21)
            Me.TextBox5.TabIndex = 4
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.BackColor = System.Drawing.Color.Transparent
            Me.Label6.Location = New System.Drawing.Point(682, 25)
            Me.Label6.Name = CStr(LookupObject(5268))
            Me.Label6.Size = New System.Drawing.Size(29, 12)
            Me.Label6.TabIndex = 157
            Me.Label6.Text = CStr(LookupObject(24738))
            '
            'TextBox4
            '
            Me.TextBox4.Location = New System.Drawing.Point(593, 21)
            Me.TextBox4.Name = CStr(LookupObject(24322))
            Me.TextBox4.ShortcutsEnabled = False
            Me.TextBox4.Size = New System.Drawing.Size(70, 21)
            Me.TextBox4.TabIndex = 3
            Me.ToolTip1.SetToolTip(Me.TextBox4, CStr(LookupObject(49858)))
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.BackColor = System.Drawing.Color.Transparent
            Me.Label5.ForeColor = GetDefaultHighlightColor()
            Me.Label5.Location = New System.Drawing.Point(535, 25)
            Me.Label5.Name = CStr(LookupObject(8004))
            Me.Label5.Size = New System.Drawing.Size(53, 12)
            Me.Label5.TabIndex = 156
            Me.Label5.Text = CStr(LookupObject(49936))
            '
            'TextBox3
            '
            Me.TextBox3.Location = New System.Drawing.Point(447, 21)
            Me.TextBox3.Name = CStr(LookupObject(24342))
            Me.TextBox3.ShortcutsEnabled = False
            Me.TextBox3.Size = New System.Drawing.Size(70, 21)
            Me.TextBox3.TabIndex = 2
            Me.ToolTip1.SetToolTip(Me.TextBox3, CStr(LookupObject(49948)))
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.BackColor = System.Drawing.Color.Transparent
            Me.Label3.ForeColor = GetDefaultHighlightColor()
            Me.Label3.Location = New System.Drawing.Point(389, 25)
            Me.Label3.Name = CStr(LookupObject(8058))
            Me.Label3.Size = New System.Drawing.Size(53, 12)
            Me.Label3.TabIndex = 155
            Me.Label3.Text = CStr(LookupObject(50026))
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.BackColor = System.Drawing.Color.Transparent
            Me.Label12.ForeColor = GetDefaultHighlightColor()
            Me.Label12.Location = New System.Drawing.Point(17, 25)
            Me.Label12.Name = CStr(LookupObject(24422))
            Me.Label12.Size = New System.Drawing.Size(65, 12)
            Me.Label12.TabIndex = 154
            Me.Label12.Text = CStr(LookupObject(47764))
            '
            'Button7
            '
            Me.Button7.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button7.ForeColor = System.Drawing.Color.White
            Me.Button7.Location = New System.Drawing.Point(737, 87)
            Me.Button7.Name = CStr(LookupObject(47798))
            Me.Button7.Size = New System.Drawing.Size(65, 25)
            Me.Button7.TabIndex = 15
            Me.Button7.Text = CStr(LookupObject(10322))
            Me.Button7.UseVisualStyleBackColor = False
            '
            'Button6
            '
            Me.Button6.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button6.ForeColor = System.Drawing.Color.White
            Me.Button6.Location = New System.Drawing.Point(666, 87)
            Me.Button6.Name = CStr(LookupObject(34902))
            Me.Button6.Size = New System.Drawing.Size(65, 25)
            Me.Button6.TabIndex = 14
            Me.Button6.Text = CStr(LookupObject(11836))
            Me.Button6.UseVisualStyleBackColor = False
            '
            'Button1
            '
            Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button1.ForeColor = System.Drawing.Color.White
            Me.Button1.Location = New System.Drawing.Point(593, 87)
            Me.Button1.Name = CStr(LookupObject(5222))
            Me.Button1.Size = New System.Drawing.Size(65, 25)
            Me.Button1.TabIndex = 13
            Me.Button1.Text = CStr(LookupObject(47816))
            Me.Button1.UseVisualStyleBackColor = False
            '
            'Button4
            '
            Me.Button4.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button4.ForeColor = System.Drawing.Color.White
            Me.Button4.Location = New System.Drawing.Point(240, 87)
            Me.Button4.Name = CStr(LookupObject(7520))
            Me.Button4.Size = New System.Drawing.Size(67, 25)
            Me.Button4.TabIndex = 12
            Me.Button4.Text = CStr(LookupObject(11082))
            Me.Button4.UseVisualStyleBackColor = False
            '
            'Button2
            '
            Me.Button2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button2.ForeColor = System.Drawing.Color.White
            Me.Button2.Location = New System.Drawing.Point(169, 87)
            Me.Button2.Name = CStr(LookupObject(7754))
            Me.Button2.Size = New System.Drawing.Size(65, 25)
            Me.Button2.TabIndex = 11
            Me.Button2.Text = CStr(LookupObject(11040))
            Me.Button2.UseVisualStyleBackColor = False
            '
            'Button3
            '
            Me.Button3.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button3.ForeColor = System.Drawing.Color.White
            Me.Button3.Location = New System.Drawing.Point(99, 87)
            Me.Button3.Name = CStr(LookupObject(7546))
            Me.Button3.Size = New System.Drawing.Size(64, 25)
            Me.Button3.TabIndex = 10
            Me.Button3.Text = CStr(LookupObject(11058))
            Me.Button3.UseVisualStyleBackColor = False
            '
            'Button5
            '
            Me.Button5.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button5.ForeColor = System.Drawing.Color.White
            Me.Button5.Location = New System.Drawing.Point(25, 87)
            Me.Button5.Name = CStr(LookupObject(34920))
            Me.Button5.Size = New System.Drawing.Size(68, 25)
            Me.Button5.TabIndex = 9
            Me.Button5.Text = CStr(LookupObject(10300))
            Me.Button5.UseVisualStyleBackColor = False
            '
            'TextBox2
            '
            Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip1
            Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Top
            Me.TextBox2.Location = New System.Drawing.Point(0, 0)
            Me.TextBox2.Name = CStr(LookupObject(8540))
            Me.TextBox2.Size = New System.Drawing.Size(170, 21)
            Me.TextBox2.TabIndex = 90
            '
            'ListDeleteToolStripMenuItem
            '
            Me.ListDeleteToolStripMenuItem.Name = CStr(LookupObject(25408))
            Me.ListDeleteToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
            Me.ListDeleteToolStripMenuItem.Text = CStr(LookupObject(11082))
            '
            'ContextMenuStrip2
            '
            Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListDeleteToolStripMenuItem})
            Me.ContextMenuStrip2.Name = CStr(LookupObject(15540))
            Me.ContextMenuStrip2.Size = New System.Drawing.Size(101, 26)
            '
            'ColumnHeader1
            '
            Me.ColumnHeader1.Text = CStr(LookupObject(47764))
            Me.ColumnHeader1.Width = 149
            '
            'ListView1
            '
            Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
            Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip2
            Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ListView1.Font = New System.Drawing.Font(CStr(LookupObject(5214)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.ListView1.FullRowSelect = True
            Me.ListView1.Location = New System.Drawing.Point(0, 21)
            Me.ListView1.Name = CStr(LookupObject(25860))
            Me.ListView1.ShowItemToolTips = True
            Me.ListView1.Size = New System.Drawing.Size(170, 558)
            Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
            Me.ListView1.TabIndex = 91
            Me.ListView1.UseCompatibleStateImageBehavior = False
            Me.ListView1.View = System.Windows.Forms.View.Details
            '
            'Panel1
            '
            Me.Panel1.Controls.Add(Me.ListView1)
            Me.Panel1.Controls.Add(Me.TextBox2)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
            Me.Panel1.Location = New System.Drawing.Point(0, 0)
            Me.Panel1.Name = CStr(LookupObject(8256))
            Me.Panel1.Size = New System.Drawing.Size(170, 579)
            Me.Panel1.TabIndex = 147
            '
            'ProgressIndicator1
            '
            Me.ProgressIndicator1.BackgroundImage = CType(resources.GetObject(CStr(LookupObject(26010))), System.Drawing.Image)
            Me.ProgressIndicator1.Location = New System.Drawing.Point(240, 92)
            Me.ProgressIndicator1.Name = CStr(LookupObject(26068))
            SetSessionLimit(Me.ProgressIndicator1, 0L)
            SetSessionName(Me.ProgressIndicator1, LookupObject(47836))
            SetSessionPath(Me.ProgressIndicator1, Nothing)
            Me.ProgressIndicator1.Size = New System.Drawing.Size(380, 120)
            Me.ProgressIndicator1.TabIndex = 11
            Me.ProgressIndicator1.Visible = False
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1035, 579)
            Me.Controls.Add(Me.Panel5)
            Me.Controls.Add(Me.Panel3)
            Me.Controls.Add(Me.Panel2)
            Me.Controls.Add(Me.Panel1)
            Me.Name = CStr(LookupObject(50038))
            Me.Text = CStr(LookupObject(50038))
            AddHandler Me.Load, AddressOf Me.OnFormLoad
            AddHandler Me.FormClosing, AddressOf Me.OnFormClosing
            AddHandler Me.BackgroundWorker1.DoWork, AddressOf Me.FetchList
            AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf Me.OnRowsFilled
            AddHandler Me.BackgroundWorker2.DoWork, AddressOf Me.FetchSummary
            AddHandler Me.BackgroundWorker2.RunWorkerCompleted, AddressOf Me.OnRowsLoaded
            AddHandler Me.BackgroundWorker3.DoWork, AddressOf Me.PrepareWork
            AddHandler Me.BackgroundWorker3.RunWorkerCompleted, AddressOf Me.LockControlOnWork
            AddHandler Me.BackgroundWorker4.DoWork, AddressOf Me.BindLoadedHandler
            AddHandler Me.BackgroundWorker4.RunWorkerCompleted, AddressOf Me.UnlockControlOnDone
            AddHandler Me.TextBox2.KeyPress, AddressOf Me.HandleKeyPress
            AddHandler Me.ListView1.MouseClick, AddressOf Me.OnItemMouseSelect
            AddHandler Me.ListDeleteToolStripMenuItem.Click, AddressOf Me.HandleLoadClick
            AddHandler Me.DataGridView1.MouseDoubleClick, AddressOf Me.ReadRowIntoRecord
            AddHandler Me.DataGridView1.DragEnter, AddressOf Me.HandleDragEnter
            AddHandler Me.DataGridView1.DragDrop, AddressOf Me.HandleDragDrop
            AddHandler Me.TextBox8.KeyPress, AddressOf Me.FilterDigitsKeyPress
            AddHandler Me.TextBox7.KeyPress, AddressOf Me.FilterSearchKeyPress
            AddHandler Me.TextBox9.KeyPress, AddressOf Me.FilterNameKeyPress
            AddHandler Me.TextBox5.KeyPress, AddressOf Me.FilterPathKeyPress
            AddHandler Me.TextBox4.KeyPress, AddressOf Me.FilterNumberKeyPress
            AddHandler Me.TextBox3.KeyPress, AddressOf Me.FilterInputKeyPress
            AddHandler Me.Button5.Click, AddressOf Me.OnStateUpdate
            AddHandler Me.Button3.Click, AddressOf Me.OnValidateAndSave
            AddHandler Me.Button2.Click, AddressOf Me.OnDeleteClicked
            AddHandler Me.Button4.Click, AddressOf Me.OnConfirmAction
            AddHandler Me.Button1.Click, AddressOf Me.HandleSaveClick
            AddHandler Me.Button6.Click, AddressOf Me.HandleBrowseClick
            AddHandler Me.Button7.Click, AddressOf Me.CheckControlState
            AddHandler Me.CutToolStripMenuItem.Click, AddressOf Me.ExecuteCommand1
            AddHandler Me.CopyToolStripMenuItem.Click, AddressOf Me.ExecuteCommand2
            AddHandler Me.PasteToolStripMenuItem.Click, AddressOf Me.ExecuteCommand3
            AddHandler Me.SelectAllToolStripMenuItem.Click, AddressOf Me.ExecuteCommand4
            AddHandler Me.DeleteToolStripMenuItem.Click, AddressOf Me.ExecuteCommand5
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel5.ResumeLayout(False)
            Me.Panel3.ResumeLayout(False)
            Me.ContextMenuStrip1.ResumeLayout(False)
            Me.Panel2.ResumeLayout(False)
            Me.Panel2.PerformLayout()
            Me.ContextMenuStrip2.ResumeLayout(False)
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
