Namespace Controls2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BevelPanel
    Inherits System.Windows.Forms.Control

    'System.ComponentModel.IContainer 组件的必需声明
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

End Class
End Namespace
