Namespace Dialogs2
Partial Class MainForm

End Class
End Namespace
