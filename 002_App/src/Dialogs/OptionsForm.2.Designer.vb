Namespace Dialogs
Partial Class OptionsForm
    Inherits App.Forms9.SkinForm

    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox18 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox2 As System.Windows.Forms.DateTimePicker
End Class
End Namespace
