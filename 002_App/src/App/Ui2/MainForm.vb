Imports Application2
Imports App.Dialogs
Imports App.Dialogs3
Imports cd
Imports Localization3
Imports Startup2

Namespace App.Ui2
Partial Class MainForm
    Inherits App.Forms9.SkinForm

    Private stateObject As Object
    Private stateFlag As Boolean

    ''' <summary>
    ''' Runs once, before the first MainForm is built or any shared member is used, so Bootstrapper
    ''' is ready before Load.
    ''' </summary>
    Shared Sub New()
        Bootstrapper.Initialize()
    End Sub

    Private Sub TBoxMoveForm(sender As Object, e As MouseEventArgs) Handles Label6.MouseDown, myPanel1.MouseDown
        ' Only a left press starts a drag, and never while maximized, since moving a maximized
        ' window would break its layout.
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> Windows.Forms.FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' The pressed label or panel holds mouse capture, so it is released first. Otherwise the
        ' system move loop would not get the mouse.
        ReleaseCapture()
        ' Sends WM_NCLBUTTONDOWN with HTCAPTION, so Windows moves the form as if its title bar had
        ' been pressed.
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub SmsSendForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Removes the same two handlers that Load added, so the form stops getting events once it
        ' is gone.
        AppState.Events.RemoveProgressHandler(AddressOf MessageReceive)
        AppState.Events.RemoveStatusHandler(AddressOf MyBasLoad)
        ' Closing by any other path, such as the title bar, Alt+F4 or Button2, leaves the caller
        ' seeing only OK or No.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        AppState.Events.AddProgressHandler(AddressOf MessageReceive)
        ' Each refresh runs once right after its handler is attached, without waiting for the
        ' first event.
        RefreshViewA()
        AppState.Events.AddStatusHandler(AddressOf MyBasLoad)
        RefreshViewB()
        ' These defaults become Remark and Spec when GetValues reads the controls.
        Me.ComboBox5.Text = CStr(ResourceLookup.GetString(12904))
        Me.ComboBox7.Text = CStr(ResourceLookup.GetString(16332))
    End Sub

    Private Sub MessageReceive(e As Integer)
        RefreshViewA()
    End Sub

    Private Sub RefreshViewA()
    End Sub

    Private Sub RefreshViewB()
    End Sub

    Private Sub MyBasLoad(e As String)
        RefreshViewB()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' CurrentItem is overwritten before validation, so a rejected entry still replaces the
        ' previous item.
        AppState.CurrentItem = Me.GetValues()

        ' Trim is used only for this test, and the stored Code keeps its spaces. For example, "  "
        ' is treated as empty and shows a message while the form stays open.
        If Trim(DirectCast(AppState.CurrentItem, ExportItem).Code) <> "" Then
            '名称不为空
            If Global.App.Database.DatabaseHelper.SchemeExists(DirectCast(AppState.CurrentItem, ExportItem).Code) Then
                Dim prompt As New PromptForm(CStr(ResourceLookup.GetString(48232)), CStr(ResourceLookup.GetString(16034)))
                ' If the prompt is refused, the form stays open for editing.
                If prompt.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            Dim message As New DraggableForm(CStr(ResourceLookup.GetString(23724)), CStr(ResourceLookup.GetString(3332)))
            message.ShowDialog()
        End If
    End Sub

    '获取界面上的数据
    Private Function GetValues() As ExportItem
        ' Each field is copied as raw control text with no parsing, so Weight and Price stay
        ' strings here.
        Dim elems As New ExportItem

        elems.Code = Me.TextBox1.Text
        elems.Sender = Me.ComboBox2.Text
        elems.Receiver = Me.ComboBox3.Text
        elems.Spec = Me.ComboBox7.Text
        elems.Address = Me.ComboBox4.Text
        elems.Remark = Me.ComboBox5.Text
        elems.Weight = Me.ComboBox6.Text
        elems.Price = Me.ComboBox8.Text
        Return elems
    End Function

    '---------------< fName : ComboBox8_DropDown
    Private Sub ComboBox8_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox8.DropDown
        ' Autocomplete is switched off while Items is rebuilt, and DropDownClosed switches it back
        ' on.
        ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        ComboBox8.Items.Clear()
        Try
            ' An empty array gives UBound -1, so nothing is added. If DataItems is Nothing or not
            ' a DataItem array, the exception is swallowed and the list stays empty or partly
            ' filled.
            For i As Long = 0 To UBound(AppState.DataItems, 1)
                ComboBox8.Items.Add(DirectCast(AppState.DataItems, AppState.DataItem())(CInt(i)).Name)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox3_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox3.DropDownClosed
        ' Restores suggest-append over the list items once the list closes.
        Me.ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    End Sub

    Private Sub ComboBox4_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox4.DropDownClosed
        Me.ComboBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    End Sub

    Private Sub ComboBox6_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox6.DropDownClosed
        Me.ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    End Sub

    Private Sub ComboBox8_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox8.DropDownClosed
        Me.ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each menu command sends a key sequence held in resources to whichever control has focus.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send(CStr(ResourceLookup.GetString(23768)))
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 剪切ToolStripMenuItem1.Click
        SendKeys.Send(CStr(ResourceLookup.GetString(23744)))
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send(CStr(ResourceLookup.GetString(23752)))
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send(CStr(ResourceLookup.GetString(23760)))
    End Sub

    Private Sub 删除toolstripmenuitem_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem1.Click
        SendKeys.Send(CStr(ResourceLookup.GetString(23776)))
    End Sub

End Class
End Namespace
