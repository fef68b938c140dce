Namespace App.Forms2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

End Class
End Namespace
