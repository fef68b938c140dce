' Designer-side part of a skinned form: it keeps a shared, lock-guarded list of weak references
' that is compacted when full, declares user32 capture and message imports, and disposes a held
' resource before the base form.
Namespace App.Dialogs2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RecordEditForm
    Inherits App.Forms9.SkinForm

    Private Shared _weakReferences As List(Of WeakReference)
    Private _resource As Object

    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32

    Shared Sub New()
        _weakReferences = New List(Of WeakReference)
    End Sub

    <DebuggerNonUserCode()>
    Private Shared Sub RegisterWeakReference(ByVal value As Object)
        SyncLock _weakReferences
            ' Compaction runs only when the list is full: live references are shifted forward and
            ' dead ones removed; e.g. four slots with two dead leave two entries.
            If _weakReferences.Count = _weakReferences.Capacity Then
                Dim index As Integer = 0
                Dim lastIndex As Integer = _weakReferences.Count - 1
                For i As Integer = 0 To lastIndex
                    Dim reference As WeakReference = _weakReferences(i)
                    If reference.IsAlive Then
                        If i <> index Then
                            _weakReferences(index) = _weakReferences(i)
                        End If
                        index += 1
                    End If
                Next
                _weakReferences.RemoveRange(index, _weakReferences.Count - index)
                ' Capacity is trimmed to the live count, so the following Add grows the list
                ' again.
                _weakReferences.Capacity = _weakReferences.Count
            End If
            _weakReferences.Add(New WeakReference(value))
        End SyncLock
    End Sub

    Private _syncRoot As Object

    'Form 重写 Dispose，以清理组件列表。
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Dispose is called late-bound on an Object field, and only on explicit disposal.
            If disposing AndAlso _resource IsNot Nothing Then
                _resource.Dispose()
            End If
        Finally
            ' The Finally block makes base disposal run even if the resource's Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
End Class
End Namespace
