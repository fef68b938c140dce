Namespace App.Ui5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MyProgress1 As Utilities2.ProgressIndicator
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MyProgress1 = New Utilities2.ProgressIndicator()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.MultiSelect = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Name = "ListView1"
        Me.ColumnHeader1.Width = 110
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Size = New System.Drawing.Size(180, 569)
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(14, 14)
        Me.DateTimePicker1.Location = New System.Drawing.Point(85, 12)
        Me.Label2.Location = New System.Drawing.Point(14, 46)
        Me.DateTimePicker2.Location = New System.Drawing.Point(85, 44)
        Me.Label6.Location = New System.Drawing.Point(239, 46)
        Me.DateTimePicker3.Location = New System.Drawing.Point(310, 44)
        For Each l As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.Label1, Me.Label2, Me.Label6}
            l.Size = New System.Drawing.Size(65, 15)
        Next
        For Each p As System.Windows.Forms.DateTimePicker In New System.Windows.Forms.DateTimePicker() {Me.DateTimePicker1, Me.DateTimePicker2, Me.DateTimePicker3}
            p.Size = New System.Drawing.Size(148, 21)
        Next
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.Button1.Location = New System.Drawing.Point(470, 12)
        Me.Button2.Location = New System.Drawing.Point(526, 12)
        Me.Button3.Location = New System.Drawing.Point(582, 12)
        Me.Button4.Location = New System.Drawing.Point(638, 12)
        Me.Button5.Location = New System.Drawing.Point(694, 12)
        Me.Button6.Location = New System.Drawing.Point(750, 12)
        For Each b As System.Windows.Forms.Button In New System.Windows.Forms.Button() {Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.Button5, Me.Button6}
            b.Size = New System.Drawing.Size(50, 52)
        Next
        Me.Button1.Text = CStr(LookupResource(26188))
        Me.Button3.Text = CStr(LookupResource(26552))
        Me.Button4.Text = CStr(LookupResource(70096))
        Me.Button5.Text = CStr(LookupResource(70334))
        Me.Button6.Text = CStr(LookupResource(26216))
        Me.Button1.Name = "Button1"
        Me.Button2.Name = "Button2"
        Me.Button3.Name = "Button3"
        Me.Button4.Name = "Button4"
        Me.Button5.Name = "Button5"
        Me.Button6.Name = "Button6"
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.DateTimePicker1, Me.Label2, Me.DateTimePicker2, Me.Label6, Me.DateTimePicker3, Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.Button5, Me.Button6})
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Size = New System.Drawing.Size(850, 80)
        Me.Label9.Location = New System.Drawing.Point(6, 6)
        Me.Label9.Size = New System.Drawing.Size(60, 25)
        Me.Label8.Location = New System.Drawing.Point(70, 6)
        Me.Label8.Size = New System.Drawing.Size(60, 25)
        Me.Label4.Location = New System.Drawing.Point(134, 6)
        Me.Label4.Size = New System.Drawing.Size(80, 25)
        Me.Label4.Name = "Label4"
        Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label9, Me.Label8, Me.Label4})
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Size = New System.Drawing.Size(850, 35)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Name = "DataGridView1"
        Me.MyProgress1.Size = New System.Drawing.Size(380, 120)
        Me.MyProgress1.Visible = False
        Me.Panel3.Controls.Add(Me.MyProgress1)
        Me.Panel3.Controls.Add(Me.DataGridView1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientSize = New System.Drawing.Size(1030, 569)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Text = CStr(LookupResource(70486))
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf InitializeView
        AddHandler Me.Load, AddressOf LoadCatalog
        AddHandler Me.FormClosing, AddressOf OnFormClosing
        AddHandler ListView1.MouseDown, AddressOf OnMouseDown
        AddHandler Button1.Click, AddressOf LoadCatalog
        AddHandler Button2.Click, AddressOf ClearSelection
        AddHandler Button3.Click, AddressOf OnBrowseClick
        AddHandler Button4.Click, AddressOf SaveRecord
        AddHandler Button5.Click, AddressOf ExportRows
        AddHandler Button6.Click, AddressOf CheckBindingValid
        AddHandler BackgroundWorker1.DoWork, AddressOf StartWorker
        AddHandler BackgroundWorker1.RunWorkerCompleted, AddressOf OnWorkerCompleted
        AddHandler BackgroundWorker2.DoWork, AddressOf LoadItems
        AddHandler BackgroundWorker2.RunWorkerCompleted, AddressOf PopulateItemsCompleted
    End Sub
End Class
End Namespace
