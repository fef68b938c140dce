Namespace App.Ui
Enum FormState
    None
End Enum
End Namespace
