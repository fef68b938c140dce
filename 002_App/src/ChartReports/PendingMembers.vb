' Placeholders so this branch builds before the lead's merge: the lead's App.Ui.MainForm (ShowModuleA..J) and Cashier/MainForm.vb (SettingsLoaded) declare these; delete this file then.
Namespace App.Ui
Partial Class MainForm
    Public Sub ShowModuleA()
    End Sub
    Public Sub ShowModuleB()
    End Sub
    Public Sub ShowModuleC()
    End Sub
    Public Sub ShowModuleD()
    End Sub
    Public Sub ShowModuleE()
    End Sub
    Public Sub ShowModuleF()
    End Sub
    Public Sub ShowModuleG()
    End Sub
    Public Sub ShowModuleH()
    End Sub
    Public Sub ShowModuleI()
    End Sub
    Public Sub ShowModuleJ()
    End Sub
End Class
End Namespace

Namespace Cashier
Partial Class MainForm
    Public SettingsLoaded As Boolean
End Class
End Namespace
