' A form that loads a table for the text typed in TextBox1 on a background worker and binds it to
' a grid, showing a progress control while the load runs. Load subscribes two handlers to the
' application-wide events and FormClosing removes the same two, so the pair must stay in step.
' Pressing Enter in the text box runs the same search as the button. The context-menu items
' forward edit commands as keystrokes to the focused control.
Namespace QueryGrid
Partial Class QueryGridForm

    Private Sub TJ_Load(ByVal e As Object, ByVal e1 As System.EventArgs) Handles MyBase.Load
        Me.MyProgress1.InitProgress(Me)
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf NewTJ_TongJiWanCheng
        Call NewTJ_TongJi()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf NewTJ_TongJiMessage
        Call Init()
    End Sub

    Private Sub TJ_FormClosing(ByVal e As Object, ByVal e1 As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        My.Forms.快递出账易综合版._displayValue.ViewerDone = False

        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf NewTJ_TongJiWanCheng
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf NewTJ_TongJiMessage
    End Sub


    Private Sub NewTJ_TongJiWanCheng(ByVal ret As Integer)
        Call NewTJ_TongJi()
    End Sub

    Private Sub NewTJ_TongJi()

    End Sub

    Private Sub Init()

    End Sub

    Private Sub NewTJ_TongJiMessage(ByVal msg As String)
        Call Init()
    End Sub
    '=========================================查询重构=================================================
    Private Sub Search(ByVal e As Object, ByVal e1 As System.EventArgs) Handles Button3.Click
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        ' A click during a running load is ignored, since RunWorkerAsync throws
        ' InvalidOperationException while the worker is busy.
        If Me.BackgroundWorker1.IsBusy Then
            Exit Sub
        Else
            Me.MyProgress1.Value = 0
            Me.MyProgress1.Text = ""
            Me.MyProgress1.Refresh()
            Me.MyProgress1.Visible = True
            Me.BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The table is loaded on the worker thread. Invoke then sets the grid's DataSource on the
        ' UI thread and blocks until that is done. An exception from LoadTable reaches
        ' RunWorkerCompleted as e.Error.
        Me.Invoke(New EventHandler(AddressOf addInfo), New Object() {DataAccess14.TableLoader.LoadTable(Me.TextBox1.Text), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.MyProgress1.Visible = False
        ' The IsDisposed check keeps the error box from using a form that was closed while the
        ' load was running.
        If e.Error IsNot Nothing AndAlso Not Me.IsDisposed Then
            MessageBox.Show(Me, e.Error.Message)
        End If
    End Sub
    ''' <summary>
    ''' The table arrives in the sender position, so this method fits the EventHandler delegate used
    ''' in DoWork.
    ''' </summary>
    Private Sub addInfo(ByVal dt As DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = dt
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Chr(13) is Enter. Marking it handled stops the character from being processed further
        ' before the search runs.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.Button3.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' SendKeys sends to whichever control has focus, so these menu items act on the active
    ''' control, not on a fixed one.
    ''' </summary>
    Private Sub cutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 剪切ToolStripMenuItem1.Click
        SendKeys.Send("^X")
    End Sub
    Private Sub copyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send("^C")
    End Sub
    Private Sub pasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send("^V")
    End Sub
    Private Sub selectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send("^A")
    End Sub
    Private Sub deleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem1.Click
        SendKeys.Send("{Del}")
    End Sub
End Class
End Namespace
