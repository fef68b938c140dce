' Builds the main designer form's three tab buttons and opens each button's page on the shared
' host form's TabControl2. On load, each button is enabled or disabled from a permission check
' against the current user, and a denied check also hides that button's panel. Each button's
' StateChanged handler calls a Create method that adds its page once and keeps the returned
' binding in a field pair. Later calls pass that binding to SelectPage. CreateFourthTab reads and
' writes the same field pair as CreateThirdTab.
Namespace App.Designer.Forms
Friend Class MainForm

    ''' <summary>
    ''' Each binding holds what AddPage returned for its page and is meaningful only while its flag is
    ''' True. The flag is set only after AddPage returns, so a call that throws leaves it False and the
    ''' next press tries again.
    ''' </summary>
    Public _firstTabBinding As Object
    Public _firstTabBound As Boolean
    Public _secondTabBinding As Object
    Public _secondTabBound As Boolean
    Public _thirdTabBinding As Object
    Public _thirdTabBound As Boolean

    ''' <summary>
    ''' The three permission checks run in order, each passing the current user's Note and IsReady
    ''' to HasPermission under a different permission name.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim allowed As Boolean
        ' CType throws if CurrentUser holds another type, and a Nothing user fails on .Note.
        ' Either way Load stops before any button is set.
        allowed = Global.ab.PermissionChecker.HasPermission("FirstTabPermission", CType(Global.Application2.AppState.CurrentUser, Global.App.Workflow.WorkflowState).Note, CType(Global.Application2.AppState.CurrentUser, Global.App.Workflow.WorkflowState).IsReady)
        If allowed Then
            PngButtonLable1.Enabled = True
        Else
            PngButtonLable1.Enabled = False
            ' Only a denied check touches panel visibility. An allowed check enables the button
            ' and leaves the panel as it was.
            MyPanel1.Visible = False
        End If
        allowed = Global.ab.PermissionChecker.HasPermission("SecondTabPermission", CType(Global.Application2.AppState.CurrentUser, Global.App.Workflow.WorkflowState).Note, CType(Global.Application2.AppState.CurrentUser, Global.App.Workflow.WorkflowState).IsReady)
        If allowed Then
            PngButtonLable2.Enabled = True
        Else
            PngButtonLable2.Enabled = False
            MyPanel2.Visible = False
        End If
        allowed = Global.ab.PermissionChecker.HasPermission("ThirdTabPermission", CType(Global.Application2.AppState.CurrentUser, Global.App.Workflow.WorkflowState).Note, CType(Global.Application2.AppState.CurrentUser, Global.App.Workflow.WorkflowState).IsReady)
        If allowed Then
            PngButtonLable3.Enabled = True
        Else
            PngButtonLable3.Enabled = False
            MyPanel3.Visible = False
        End If
    End Sub

    Public Sub CreateFirstTab()
        Dim page As Global.Ledger.Views.FirstTabPage
        ' Only the first press builds a page. Later presses hand the kept binding to SelectPage rather
        ' than adding a second tab.
        If Not _firstTabBound Then
            page = New Global.Ledger.Views.FirstTabPage
            _firstTabBinding = Global.My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(page)
            _firstTabBound = True
        Else
            Global.My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(_firstTabBinding)
        End If
    End Sub

    ''' <summary>
    ''' Every StateChanged raise calls CreateFirstTab, so only the first raise adds a page and later
    ''' ones just reselect it.
    ''' </summary>
    Private Sub PngButtonLable1_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable1.StateChanged
        CreateFirstTab()
    End Sub

    ''' <summary>
    ''' Builds the billing form page on the first call and reselects it on later calls, following
    ''' the pattern of CreateFirstTab.
    ''' </summary>
    Public Sub CreateThirdTab()
        Dim page As Global.Courier.Billing.Ui.BillingMainForm
        If Not _thirdTabBound Then
            page = New Global.Courier.Billing.Ui.BillingMainForm
            _thirdTabBinding = Global.My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(page)
            _thirdTabBound = True
        Else
            Global.My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(_thirdTabBinding)
        End If
    End Sub

    ''' <summary>
    ''' Each StateChanged raise on button three goes through the add-once check in CreateThirdTab.
    ''' </summary>
    Private Sub PngButtonLable3_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable3.StateChanged
        CreateThirdTab()
    End Sub

    Public Sub CreateSecondTab()
        Dim page As Global.App.Ui3.MainForm
        If Not _secondTabBound Then
            page = New Global.App.Ui3.MainForm
            _secondTabBinding = Global.My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(page)
            _secondTabBound = True
        Else
            Global.My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(_secondTabBinding)
        End If
    End Sub

    ''' <summary>
    ''' StateChanged on button two opens or reselects the second page.
    ''' </summary>
    Private Sub PngButtonLable2_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable2.StateChanged
        CreateSecondTab()
    End Sub

    ''' <summary>
    ''' Shares _thirdTabBound and _thirdTabBinding with CreateThirdTab. Whichever of the two runs
    ''' first adds the billing page, and the other then only selects it.
    ''' </summary>
    Public Sub CreateFourthTab()
        Dim page As Global.Courier.Billing.Ui.BillingMainForm
        If Not _thirdTabBound Then
            page = New Global.Courier.Billing.Ui.BillingMainForm
            _thirdTabBinding = Global.My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(page)
            _thirdTabBound = True
        Else
            Global.My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(_thirdTabBinding)
        End If
    End Sub

End Class
End Namespace
