' Builds the complete control tree of the form and sets every child's look, position and tab order
' in one pass. All controls are created first. Their properties are then set between
' SuspendLayout/BeginInit calls and the matching ResumeLayout/EndInit calls, so layout and grid
' initialisation run once at the end instead of after every assignment. Four docked panels split
' the 987x627 client area: a list on the left, a filter and button strip on top, a label strip at
' the bottom, and a grid with a hidden progress overlay filling the rest. One context menu is
' shared by four filter text boxes.
Namespace App.Ui3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The debugger steps over this method instead of entering it, so stepping into the constructor
    ''' does not walk through hundreds of property assignments.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeLayout()
        ' Components that need disposal but are not child controls, here the context menu, are
        ' registered with this container, so disposing the container also disposes them.
        Me._components = New System.ComponentModel.Container()
        ' Looks up resources stored under the MainForm type; in this method it supplies only the
        ' progress indicator's background image, keyed by "ProgressIndicator1.BackgroundImage".
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        ' A single style object is filled in later and assigned to the grid as its alternating-row
        ' style.
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WholeNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ' Passing the container makes the menu a component of it, so the menu's lifetime follows
        ' the container rather than any single text box that shows it.
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.StripMenuItemFalse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        ' The three background workers are only instantiated here, with default settings and no
        ' event handlers attached in this method.
        Me.cha = New System.ComponentModel.BackgroundWorker()
        Me.ChangJiang = New System.ComponentModel.BackgroundWorker()
        Me.bendi = New System.ComponentModel.BackgroundWorker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl单号 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn详细 = New System.Windows.Forms.Button()
        Me.txtcha625 = New System.Windows.Forms.Button()
        Me.LabelSeparator = New System.Windows.Forms.Label()
        Me.txt工号 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.txtcha623 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtWholeNumber = New System.Windows.Forms.Button()
        Me.txtIndistinct = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNotOpposite = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNotOpposite供 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lbl模糊 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        ' This progress control comes from the Utilities2 library; this method sets only its
        ' image, value, text, size, position and visibility.
        Me.ProgressIndicator1 = New Utilities2.ProgressIndicator()
        Me.dgv_Master = New System.Windows.Forms.DataGridView()
        ' Each container suspends layout before its children are configured; otherwise every
        ' Location, Size and Dock assignment could trigger a separate layout pass.
        Me.Panel4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        ' The grid is put into batch-initialisation mode so its properties can be set in any
        ' order; EndInit at the end applies them together.
        CType(Me.dgv_Master, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ListView1)
        ' Docked left, this panel spans the full 627-pixel client height because it is docked
        ' before the top and bottom panels.
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(146, 627)
        Me.Panel4.TabIndex = 41
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        ' The list gets an explicit font rather than inheriting the form's font.
        Me.ListView1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(146, 627)
        ' Ascending sorting makes the ListView reorder items by their text as they are added, so
        ' insertion order is not display order.
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 13
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        ' A width of 122 in a 146-pixel-wide list leaves room for the border and a vertical
        ' scrollbar without a horizontal one appearing.
        Me.ColumnHeader1.Width = 122
        '
        '削除ToolStripMenuItem1
        '
        Me.削除ToolStripMenuItem1.Name = "削除ToolStripMenuItem1"
        Me.削除ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.削除ToolStripMenuItem1.Text = "删除账单"
        '
        'WholeNumberToolStripMenuItem
        '
        Me.WholeNumberToolStripMenuItem.Name = "WholeNumberToolStripMenuItem"
        Me.WholeNumberToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.WholeNumberToolStripMenuItem.Text = "整单查询"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripMenuItemFalse, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.削除ToolStripMenuItem1, Me.WholeNumberToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        ' The height follows from the items: five 22-pixel items plus a 6-pixel separator give
        ' 116, plus 4 pixels of padding for 120.
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 120)
        '
        'StripMenuItemFalse
        '
        Me.StripMenuItemFalse.Name = "StripMenuItemFalse"
        Me.StripMenuItemFalse.Size = New System.Drawing.Size(100, 22)
        Me.StripMenuItemFalse.Text = "取消查询"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripMenuItem1.Text = ""
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripMenuItem2.Text = ""
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(97, 6)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lbl单号)
        Me.Panel3.Controls.Add(Me.Label5)
        ' The bottom strip is 33 pixels high. Its location (146, 594) follows from the 146-pixel
        ' left panel and 627 - 33 = 594.
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(146, 594)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(841, 33)
        Me.Panel3.TabIndex = 45
        '
        'lbl单号
        '
        Me.lbl单号.Location = New System.Drawing.Point(59, 5)
        Me.lbl单号.Name = "lbl单号"
        Me.lbl单号.Size = New System.Drawing.Size(78, 26)
        Me.lbl单号.TabIndex = 3
        Me.lbl单号.Text = "单号"
        Me.lbl单号.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 26)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = ""
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btn详细)
        Me.Panel1.Controls.Add(Me.txtcha625)
        Me.Panel1.Controls.Add(Me.LabelSeparator)
        Me.Panel1.Controls.Add(Me.txt工号)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnExcel)
        Me.Panel1.Controls.Add(Me.txtcha623)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.txtWholeNumber)
        Me.Panel1.Controls.Add(Me.txtIndistinct)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtNotOpposite)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtNotOpposite供)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.lbl模糊)
        Me.Panel1.Controls.Add(Me.TextBox3)
        ' The top strip is 102 pixels high, so the fill panel below starts at y = 102.
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(146, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(841, 102)
        Me.Panel1.TabIndex = 46
        '
        'btn详细
        '
        Me.btn详细.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btn详细.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ' Every coloured button and the grid background take their colour from GetThemeColor,
        ' called once per assignment; changing that method changes all of them together.
        Me.btn详细.ForeColor = GetThemeColor()
        Me.btn详细.Location = New System.Drawing.Point(745, 61)
        Me.btn详细.Name = "btn详细"
        Me.btn详细.Size = New System.Drawing.Size(75, 28)
        Me.btn详细.TabIndex = 12
        Me.btn详细.Text = "详细"
        Me.btn详细.UseVisualStyleBackColor = False
        ' This button is created and laid out at the end of the button row but starts hidden, so
        ' it takes no space visually until made visible.
        Me.btn详细.Visible = False
        '
        'txtcha625
        '
        Me.txtcha625.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtcha625.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtcha625.ForeColor = GetThemeColor()
        Me.txtcha625.Location = New System.Drawing.Point(393, 61)
        Me.txtcha625.Name = "txtcha625"
        Me.txtcha625.Size = New System.Drawing.Size(81, 28)
        Me.txtcha625.TabIndex = 9
        Me.txtcha625.Text = ""
        ' UseVisualStyleBackColor must stay False on these flat buttons; otherwise the system
        ' visual style would paint over the custom BackColor.
        Me.txtcha625.UseVisualStyleBackColor = False
        '
        'LabelSeparator
        '
        Me.LabelSeparator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' A 2-pixel-high label with a 3D border serves as a horizontal rule between the filter row
        ' and the button row.
        Me.LabelSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSeparator.Location = New System.Drawing.Point(7, 48)
        Me.LabelSeparator.Name = "LabelSeparator"
        Me.LabelSeparator.Size = New System.Drawing.Size(823, 2)
        Me.LabelSeparator.TabIndex = 33
        '
        'txt工号
        '
        Me.txt工号.Location = New System.Drawing.Point(53, 14)
        Me.txt工号.Name = "txt工号"
        ' Read-only and with shortcuts disabled, this box shows a value the user cannot edit, and
        ' it offers neither Ctrl+C/Ctrl+V nor the default edit menu.
        Me.txt工号.ReadOnly = True
        Me.txt工号.ShortcutsEnabled = False
        Me.txt工号.Size = New System.Drawing.Size(57, 21)
        Me.txt工号.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(335, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = ""
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.ForeColor = GetThemeColor()
        Me.btnExcel.Location = New System.Drawing.Point(615, 61)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(102, 28)
        Me.btnExcel.TabIndex = 11
        Me.btnExcel.Text = "Excel"
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'txtcha623
        '
        Me.txtcha623.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtcha623.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtcha623.ForeColor = GetThemeColor()
        Me.txtcha623.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtcha623.Location = New System.Drawing.Point(507, 61)
        Me.txtcha623.Name = "txtcha623"
        Me.txtcha623.Size = New System.Drawing.Size(95, 28)
        Me.txtcha623.TabIndex = 10
        Me.txtcha623.Text = ""
        Me.txtcha623.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox1.Location = New System.Drawing.Point(191, 14)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(134, 21)
        Me.TextBox1.TabIndex = 1
        '
        'txtWholeNumber
        '
        Me.txtWholeNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtWholeNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtWholeNumber.ForeColor = GetThemeColor()
        Me.txtWholeNumber.Location = New System.Drawing.Point(300, 61)
        Me.txtWholeNumber.Name = "txtWholeNumber"
        Me.txtWholeNumber.Size = New System.Drawing.Size(81, 28)
        Me.txtWholeNumber.TabIndex = 8
        Me.txtWholeNumber.Text = "整单查询"
        Me.txtWholeNumber.UseVisualStyleBackColor = False
        '
        'txtIndistinct
        '
        Me.txtIndistinct.ContextMenuStrip = Me.ContextMenuStrip1
        Me.txtIndistinct.Location = New System.Drawing.Point(377, 15)
        Me.txtIndistinct.Name = "txtIndistinct"
        Me.txtIndistinct.Size = New System.Drawing.Size(100, 21)
        Me.txtIndistinct.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = GetThemeColor()
        Me.Button1.Location = New System.Drawing.Point(205, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 28)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "全部"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = ""
        '
        'txtNotOpposite
        '
        Me.txtNotOpposite.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtNotOpposite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNotOpposite.ForeColor = GetThemeColor()
        Me.txtNotOpposite.Location = New System.Drawing.Point(110, 61)
        Me.txtNotOpposite.Name = "txtNotOpposite"
        Me.txtNotOpposite.Size = New System.Drawing.Size(81, 28)
        Me.txtNotOpposite.TabIndex = 6
        Me.txtNotOpposite.Text = "分单发货"
        Me.txtNotOpposite.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(483, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = ""
        '
        'txtNotOpposite供
        '
        Me.txtNotOpposite供.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtNotOpposite供.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNotOpposite供.ForeColor = GetThemeColor()
        Me.txtNotOpposite供.Location = New System.Drawing.Point(14, 61)
        Me.txtNotOpposite供.Name = "txtNotOpposite供"
        Me.txtNotOpposite供.Size = New System.Drawing.Size(81, 28)
        Me.txtNotOpposite供.TabIndex = 5
        Me.txtNotOpposite供.Text = "但件发货"
        Me.txtNotOpposite供.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox2.Location = New System.Drawing.Point(521, 16)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(94, 21)
        Me.TextBox2.TabIndex = 3
        '
        'lbl模糊
        '
        Me.lbl模糊.AutoSize = True
        Me.lbl模糊.Location = New System.Drawing.Point(625, 21)
        Me.lbl模糊.Name = "lbl模糊"
        Me.lbl模糊.Size = New System.Drawing.Size(29, 12)
        Me.lbl模糊.TabIndex = 9
        Me.lbl模糊.Text = "模糊"
        '
        'TextBox3
        '
        Me.TextBox3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox3.Location = New System.Drawing.Point(666, 16)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(86, 21)
        Me.TextBox3.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ProgressIndicator1)
        Me.Panel2.Controls.Add(Me.dgv_Master)
        ' The fill panel takes what remains after the other three docks: 987 - 146 = 841 wide and
        ' 627 - 102 - 33 = 492 high.
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(146, 102)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(841, 492)
        Me.Panel2.TabIndex = 47
        '
        'ProgressIndicator1
        '
        Me.ProgressIndicator1.BackgroundImage = CType(resources.GetObject("ProgressIndicator1.BackgroundImage"), System.Drawing.Image)
        Me.ProgressIndicator1.Location = New System.Drawing.Point(205, 149)
        Me.ProgressIndicator1.Name = "ProgressIndicator1"
        ' Value is a Long, hence the 0L literal; it starts at zero with empty progress text.
        Me.ProgressIndicator1.Value = 0L
        Me.ProgressIndicator1.ProgressText = ""
        Me.ProgressIndicator1.Text = Nothing
        Me.ProgressIndicator1.Size = New System.Drawing.Size(380, 120)
        Me.ProgressIndicator1.TabIndex = 15
        ' Hidden at start-up, so the grid is fully visible until something shows the indicator.
        Me.ProgressIndicator1.Visible = False
        '
        'dgv_Master
        '
        Me.dgv_Master.AllowUserToAddRows = False
        Me.dgv_Master.AllowUserToDeleteRows = False
        Me.dgv_Master.AllowUserToResizeColumns = False
        Me.dgv_Master.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        ' With the alternating style set, rows at odd indexes (1, 3, 5 and so on) get the light
        ' cyan 210/250/250 background, while even rows keep the default style.
        Me.dgv_Master.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_Master.BackgroundColor = GetThemeColor()
        Me.dgv_Master.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Disabling clipboard copy means Ctrl+C in the grid puts nothing on the clipboard.
        Me.dgv_Master.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgv_Master.ColumnHeadersHeight = 25
        ' Because header resizing is disabled, the header row stays exactly at the 25-pixel height
        ' set above.
        Me.dgv_Master.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_Master.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Master.GridColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgv_Master.Location = New System.Drawing.Point(0, 0)
        ' With MultiSelect off and full-row selection, at most one whole row is selected at a
        ' time. Code reading the selection can therefore rely on a single row.
        Me.dgv_Master.MultiSelect = False
        Me.dgv_Master.Name = "dgv_Master"
        Me.dgv_Master.ReadOnly = True
        Me.dgv_Master.RowTemplate.Height = 23
        Me.dgv_Master.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Master.Size = New System.Drawing.Size(841, 492)
        Me.dgv_Master.TabIndex = 14
        '
        'Me
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        ' Font-based auto scaling compares the runtime font's average character size with the
        ' designed 6x12. A font measuring 7x14, for example, scales widths by 7/6 and heights by
        ' 14/12.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(987, 627)
        ' Docking is resolved from the last-added control back to the first. Panel4 claims the
        ' left edge first, then Panel3 the bottom and Panel1 the top, and Panel2 fills the
        ' remaining space; changing this Add order changes the layout.
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        ' The form's Name and its title bar Text are set to the same string.
        Me.Name = "财务账单"
        Me.Text = "财务账单"
        ' ResumeLayout(False) lifts the suspension without forcing an immediate layout pass for
        ' each container; the form's own resume at the end lays everything out once.
        Me.Panel4.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        ' Only the top panel gets an explicit layout pass after resuming, so its AutoSize labels
        ' and text boxes settle their final sizes before the form lays out.
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        ' EndInit must pair with the earlier BeginInit. It commits the grid's batched settings
        ' before the form's final layout.
        CType(Me.dgv_Master, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
