' Gives other code a way to read or replace the form's text context menu and hint tooltip, using a
' get/set pair for each. Each setter only overwrites its field.
Namespace App.Forms3
Partial Class MainForm
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Function GetTextContextMenu() As System.Windows.Forms.ContextMenuStrip
        Return _secondContextMenu
    End Function

    ''' <summary>
    ''' Synchronized makes this setter lock on the form instance. Concurrent calls to either setter
    ''' are serialized, but the getters take no lock.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Sub SetTextContextMenu(e As System.Windows.Forms.ContextMenuStrip)
        _secondContextMenu = e
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Function GetHintToolTip() As System.Windows.Forms.ToolTip
        Return _toolTip
    End Function

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    <System.Diagnostics.DebuggerNonUserCode()>
    Friend Overridable Sub SetHintToolTip(e As System.Windows.Forms.ToolTip)
        _toolTip = e
    End Sub
End Class
End Namespace
