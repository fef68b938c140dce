Namespace App.Forms3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Overridable, so a derived form can return a different menu.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Function GetTextContextMenu() As System.Windows.Forms.ContextMenuStrip
        Return _secondContextMenu
    End Function

    ''' <summary>
    ''' Synchronized locks on this form instance for the whole call, so concurrent sets are
    ''' serialized, but the getter takes no lock and can run during a set.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Sub SetTextContextMenu(e As System.Windows.Forms.ContextMenuStrip)
        ' Only the field changes; the menu held before is neither disposed nor detached from any
        ' control.
        _secondContextMenu = e
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Function GetHintToolTip() As System.Windows.Forms.ToolTip
        Return _toolTip
    End Function

    ''' <summary>
    ''' Same lock as SetTextContextMenu, since both use this form instance.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Sub SetHintToolTip(e As System.Windows.Forms.ToolTip)
        _toolTip = e
    End Sub
End Class
End Namespace
