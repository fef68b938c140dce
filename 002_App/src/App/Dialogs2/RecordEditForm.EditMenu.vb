Namespace App.Dialogs2
Partial Class RecordEditForm
    Inherits App.Forms9.SkinForm

    ''' <summary>
    ''' Declared WithEvents so any method with a Handles clause naming one of these fields is
    ''' attached automatically, and follows the new object whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents EditMenu As ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As ToolStripMenuItem
End Class
End Namespace
