' Options dialog on the skinned base form; at construction it stores the given timing record and
' the result of that record's Copy call, and it declares two user32 imports.
Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
    Inherits App.Forms9.SkinForm

    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal Hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if disposing the component
            ' list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '必需的

    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip

    Private _stateOne As Object

    Private _stateTwo As Object

    Public Sub New(ByVal record As App.Models.TimingState)
        InitializeComponent()
        _stateTwo = record
        ' If record is Nothing, this line throws after _stateTwo has already been set.
        _stateOne = record.Copy()
    End Sub

End Class
End Namespace
