Namespace App.Forms5
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a file, reviews its import in a modal window, then refreshes the list in
    ''' the background.
    ''' </summary>
    Private Sub OpenFileAndImport(sender As Object, e As EventArgs)
        Dim dialog As New OpenFileDialog()
        dialog.Filter = CStr(Localization3.ResourceLookup.GetString(51382))
        ' FilterIndex is 1-based, so this preselects the second filter pair in the filter string.
        dialog.FilterIndex = 2
        ' Restores the process's current directory after the dialog closes, so later relative
        ' paths are not changed by browsing.
        dialog.RestoreDirectory = True
        Dim confirmed As Boolean = dialog.ShowDialog() = DialogResult.OK
        If Not confirmed Then
            Return
        End If
        ' An empty FileName means nothing was chosen, so no import window opens and no refresh
        ' starts.
        Dim hasFile As Boolean = dialog.FileName <> ""
        If hasFile Then
            Dim importForm As New ZallanorUi.MainForm(dialog.FileName)
            ' ShowDialog blocks until the import window closes, so the background refresh starts
            ' only after the review is done.
            importForm.ShowDialog()
            ' Both flags must be set before RunWorkerAsync: ReportProgress throws unless
            ' WorkerReportsProgress is True, and CancelAsync throws unless
            ' WorkerSupportsCancellation is True.
            CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).WorkerReportsProgress = True
            CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = True
            ' RunWorkerAsync throws InvalidOperationException while the worker is busy, so a
            ' refresh already running is left to finish and is not restarted for this import.
            Dim isIdle As Boolean = Not CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).IsBusy
            If isIdle Then
                CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).RunWorkerAsync()
            End If
        End If
    End Sub

    Private WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Private WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 导出方案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents ListView1 As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents TextBox2 As System.Windows.Forms.TextBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Button6 As System.Windows.Forms.Button
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Button4 As System.Windows.Forms.Button
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents Button3 As System.Windows.Forms.Button
    Private WithEvents Button5 As System.Windows.Forms.Button
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Private WithEvents MyProgress1 As Utilities2.ProgressIndicator
End Class
End Namespace
