Namespace App.DataImport
Partial Class EditorForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
End Class
End Namespace
