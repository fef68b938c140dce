Namespace Dialogs
Partial Class OptionsForm
    Inherits App.Forms9.SkinForm

End Class
End Namespace
