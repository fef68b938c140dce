Namespace App.Bindings
    Partial Friend Class ThirdDialogForm
        Inherits Form

        Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
        Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
        Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
        Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
        Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
        Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents Label13 As System.Windows.Forms.Label
        Friend WithEvents Label14 As System.Windows.Forms.Label
        Friend WithEvents Label15 As System.Windows.Forms.Label
        Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
        Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents Panel3 As System.Windows.Forms.Panel
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
        Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
        Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents EditMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Private components As System.ComponentModel.IContainer

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub AttachContextMenu(ByVal menu As ContextMenuStrip)
            EditMenu = menu
        End Sub

        Private Sub AttachBackgroundWorker(ByVal worker As System.ComponentModel.BackgroundWorker)
            BackgroundWorker1 = worker
        End Sub

        Private Function CreateRootObject() As System.ComponentModel.IContainer
            Return New System.ComponentModel.Container()
        End Function

        Private Sub InitializeComponent()
            Me.components = CreateRootObject()
            Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.ComboBox1 = New System.Windows.Forms.ComboBox()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.TextBox3 = New System.Windows.Forms.TextBox()
            Me.ComboBox4 = New System.Windows.Forms.ComboBox()
            Me.ComboBox2 = New System.Windows.Forms.ComboBox()
            Me.TextBox7 = New System.Windows.Forms.TextBox()
            Me.TextBox8 = New System.Windows.Forms.TextBox()
            Me.ComboBox3 = New System.Windows.Forms.ComboBox()
            Me.TextBox10 = New System.Windows.Forms.TextBox()
            Me.TextBox9 = New System.Windows.Forms.TextBox()
            Me.TextBox4 = New System.Windows.Forms.TextBox()
            Me.TextBox5 = New System.Windows.Forms.TextBox()
            Me.TextBox6 = New System.Windows.Forms.TextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox()
            Me.CheckBox2 = New System.Windows.Forms.CheckBox()
            Me.CheckBox3 = New System.Windows.Forms.CheckBox()
            Me.CheckBox4 = New System.Windows.Forms.CheckBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.EditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.EditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
            Me.剪切ToolStripMenuItem1.Text = CStr(LookupResource(23426))
            Me.复制ToolStripMenuItem1.Text = CStr(LookupResource(8580))
            Me.粘贴ToolStripMenuItem1.Text = CStr(LookupResource(8532))
            Me.全选ToolStripMenuItem1.Text = CStr(LookupResource(23608))
            Me.删除ToolStripMenuItem1.Text = CStr(LookupResource(11082))
            Me.Label1.Location = New System.Drawing.Point(8, 12)
            Me.Label1.Size = New System.Drawing.Size(60, 20)
            Me.Label1.Text = CStr(LookupResource(24606))
            Me.DateTimePicker1.Location = New System.Drawing.Point(72, 8)
            Me.DateTimePicker1.Name = "DateTimePicker1"
            Me.DateTimePicker1.Size = New System.Drawing.Size(128, 21)
            Me.Label2.Location = New System.Drawing.Point(208, 12)
            Me.Label2.Size = New System.Drawing.Size(60, 20)
            Me.Label2.Text = CStr(LookupResource(25064))
            Me.TextBox1.Location = New System.Drawing.Point(272, 8)
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox1.Size = New System.Drawing.Size(128, 21)
            Me.TextBox1.ContextMenuStrip = Me.EditMenu
            Me.Label3.Location = New System.Drawing.Point(408, 12)
            Me.Label3.Size = New System.Drawing.Size(60, 20)
            Me.Label3.Text = CStr(LookupResource(25462))
            Me.ComboBox1.Location = New System.Drawing.Point(472, 8)
            Me.ComboBox1.Name = "ComboBox1"
            Me.ComboBox1.Size = New System.Drawing.Size(128, 21)
            Me.Label4.Location = New System.Drawing.Point(608, 12)
            Me.Label4.Size = New System.Drawing.Size(60, 20)
            Me.Label4.Text = CStr(LookupResource(25030))
            Me.TextBox2.Location = New System.Drawing.Point(672, 8)
            Me.TextBox2.Name = "TextBox2"
            Me.TextBox2.Size = New System.Drawing.Size(128, 21)
            Me.TextBox2.ContextMenuStrip = Me.EditMenu
            Me.Label5.Location = New System.Drawing.Point(808, 12)
            Me.Label5.Size = New System.Drawing.Size(60, 20)
            Me.Label5.Text = CStr(LookupResource(25010))
            Me.TextBox3.Location = New System.Drawing.Point(872, 8)
            Me.TextBox3.Name = "TextBox3"
            Me.TextBox3.Size = New System.Drawing.Size(128, 21)
            Me.TextBox3.ContextMenuStrip = Me.EditMenu
            Me.Label6.Location = New System.Drawing.Point(8, 44)
            Me.Label6.Size = New System.Drawing.Size(60, 20)
            Me.Label6.Text = CStr(LookupResource(25018))
            Me.ComboBox4.Location = New System.Drawing.Point(72, 40)
            Me.ComboBox4.Name = "ComboBox4"
            Me.ComboBox4.Size = New System.Drawing.Size(128, 21)
            Me.Label7.Location = New System.Drawing.Point(208, 44)
            Me.Label7.Size = New System.Drawing.Size(60, 20)
            Me.Label7.Text = CStr(LookupResource(10174))
            Me.ComboBox2.Location = New System.Drawing.Point(272, 40)
            Me.ComboBox2.Name = "ComboBox2"
            Me.ComboBox2.Size = New System.Drawing.Size(128, 21)
            Me.Label8.Location = New System.Drawing.Point(408, 44)
            Me.Label8.Size = New System.Drawing.Size(60, 20)
            Me.Label8.Text = CStr(LookupResource(24650))
            Me.TextBox7.Location = New System.Drawing.Point(472, 40)
            Me.TextBox7.Name = "TextBox7"
            Me.TextBox7.Size = New System.Drawing.Size(128, 21)
            Me.TextBox7.ContextMenuStrip = Me.EditMenu
            Me.Label9.Location = New System.Drawing.Point(608, 44)
            Me.Label9.Size = New System.Drawing.Size(60, 20)
            Me.Label9.Text = CStr(LookupResource(24472))
            Me.TextBox8.Location = New System.Drawing.Point(672, 40)
            Me.TextBox8.Name = "TextBox8"
            Me.TextBox8.Size = New System.Drawing.Size(128, 21)
            Me.TextBox8.ContextMenuStrip = Me.EditMenu
            Me.Label10.Location = New System.Drawing.Point(808, 44)
            Me.Label10.Size = New System.Drawing.Size(60, 20)
            Me.Label10.Text = CStr(LookupResource(25474))
            Me.ComboBox3.Location = New System.Drawing.Point(872, 40)
            Me.ComboBox3.Name = "ComboBox3"
            Me.ComboBox3.Size = New System.Drawing.Size(128, 21)
            Me.Label11.Location = New System.Drawing.Point(8, 76)
            Me.Label11.Size = New System.Drawing.Size(60, 20)
            Me.Label11.Text = CStr(LookupResource(24592))
            Me.TextBox10.Location = New System.Drawing.Point(72, 72)
            Me.TextBox10.Name = "TextBox10"
            Me.TextBox10.Size = New System.Drawing.Size(128, 21)
            Me.TextBox10.ContextMenuStrip = Me.EditMenu
            Me.Label12.Location = New System.Drawing.Point(208, 76)
            Me.Label12.Size = New System.Drawing.Size(60, 20)
            Me.Label12.Text = CStr(LookupResource(24458))
            Me.TextBox9.Location = New System.Drawing.Point(272, 72)
            Me.TextBox9.Name = "TextBox9"
            Me.TextBox9.Size = New System.Drawing.Size(128, 21)
            Me.TextBox9.ContextMenuStrip = Me.EditMenu
            Me.Label13.Location = New System.Drawing.Point(408, 76)
            Me.Label13.Size = New System.Drawing.Size(60, 20)
            Me.Label13.Text = CStr(LookupResource(25194))
            Me.TextBox4.Location = New System.Drawing.Point(472, 72)
            Me.TextBox4.Name = "TextBox4"
            Me.TextBox4.Size = New System.Drawing.Size(128, 21)
            Me.TextBox4.ContextMenuStrip = Me.EditMenu
            Me.Label14.Location = New System.Drawing.Point(608, 76)
            Me.Label14.Size = New System.Drawing.Size(60, 20)
            Me.Label14.Text = CStr(LookupResource(25182))
            Me.TextBox5.Location = New System.Drawing.Point(672, 72)
            Me.TextBox5.Name = "TextBox5"
            Me.TextBox5.Size = New System.Drawing.Size(128, 21)
            Me.TextBox5.ContextMenuStrip = Me.EditMenu
            Me.Label15.Location = New System.Drawing.Point(808, 76)
            Me.Label15.Size = New System.Drawing.Size(60, 20)
            Me.Label15.Text = CStr(LookupResource(9686))
            Me.TextBox6.Location = New System.Drawing.Point(872, 72)
            Me.TextBox6.Name = "TextBox6"
            Me.TextBox6.Size = New System.Drawing.Size(128, 21)
            Me.TextBox6.ContextMenuStrip = Me.EditMenu
            Me.CheckBox1.Location = New System.Drawing.Point(8, 106)
            Me.CheckBox1.Name = "CheckBox1"
            Me.CheckBox1.Size = New System.Drawing.Size(90, 20)
            Me.CheckBox2.Location = New System.Drawing.Point(108, 106)
            Me.CheckBox2.Name = "CheckBox2"
            Me.CheckBox2.Size = New System.Drawing.Size(90, 20)
            Me.CheckBox3.Location = New System.Drawing.Point(208, 106)
            Me.CheckBox3.Name = "CheckBox3"
            Me.CheckBox3.Size = New System.Drawing.Size(90, 20)
            Me.CheckBox4.Location = New System.Drawing.Point(308, 106)
            Me.CheckBox4.Name = "CheckBox4"
            Me.CheckBox4.Size = New System.Drawing.Size(90, 20)
            Me.Button1.Location = New System.Drawing.Point(420, 104)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(80, 25)
            Me.Button2.Location = New System.Drawing.Point(510, 104)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(80, 25)
            Me.Button3.Location = New System.Drawing.Point(600, 104)
            Me.Button3.Name = "Button3"
            Me.Button3.Size = New System.Drawing.Size(80, 25)
            Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.DateTimePicker1, Me.TextBox1, Me.ComboBox1, Me.TextBox2, Me.TextBox3, Me.ComboBox4, Me.ComboBox2, Me.TextBox7, Me.TextBox8, Me.ComboBox3, Me.TextBox10, Me.TextBox9, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.CheckBox4, Me.Button1, Me.Button2, Me.Button3})
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Size = New System.Drawing.Size(1000, 136)
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.Name = "DataGridView1"
            Me.DataGridView1.ReadOnly = True
            Me.ClientSize = New System.Drawing.Size(1000, 500)
            Me.Controls.Add(Me.DataGridView1)
            Me.Controls.Add(Me.Panel1)
            Me.Name = "ThirdDialogForm"
            AddHandler Me.Load, AddressOf Me.LocalizeControls
            AddHandler Me.Load, AddressOf Me.ConfigureAutoComplete
            AddHandler Me.TextBox1.KeyPress, AddressOf Me.HandleInputKeyPress
            AddHandler Me.ComboBox1.KeyPress, AddressOf Me.HandleEnterAdvance
            AddHandler Me.ComboBox1.Leave, AddressOf Me.ResetInputText
            AddHandler Me.TextBox2.KeyPress, AddressOf Me.HandleKeyPress
            AddHandler Me.TextBox3.KeyPress, AddressOf Me.ValidateKeyPress
            AddHandler Me.ComboBox2.KeyPress, AddressOf Me.HandleKeyPressAdvance
            AddHandler Me.ComboBox2.Leave, AddressOf Me.LoadDetails
            AddHandler Me.Button2.Click, AddressOf Me.SaveRecord
            AddHandler Me.Button1.Click, AddressOf Me.ConfirmAndProcess
            AddHandler Me.Button3.Click, AddressOf Me.ResetForm
            AddHandler Me.剪切ToolStripMenuItem1.Click, AddressOf Me.OnQuickAction1Click
            AddHandler Me.复制ToolStripMenuItem1.Click, AddressOf Me.OnQuickAction2Click
            AddHandler Me.粘贴ToolStripMenuItem1.Click, AddressOf Me.OnQuickAction3Click
            AddHandler Me.全选ToolStripMenuItem1.Click, AddressOf Me.OnQuickAction4Click
            AddHandler Me.删除ToolStripMenuItem1.Click, AddressOf Me.OnQuickAction5Click
        End Sub
    End Class
End Namespace
