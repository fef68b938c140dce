' Adds two report pages to TabControl2 on the 快递出账易综合版 form, behind permission-gated buttons. On
' load it subscribes to the shared AppState ProgressChanged and StatusChanged events, and on
' closing it unsubscribes. It then enables each button only if the current user passes the
' permission check. Each button's StateChanged opens its page: the first time it adds the page,
' and after that it selects the page it added before.
Namespace Cashier
Partial Class MainForm
    Inherits Global.System.Windows.Forms.Form


    ''' <summary>
    ''' Keeps the page that AddPage returned for the ReportForm; SettingsLoaded records that this
    ''' page exists.
    ''' </summary>
    Public SettingsData As Object
    Public SettingsLoaded As Boolean
    ''' <summary>
    ''' Same pair as above, for the SalesReportForm page.
    ''' </summary>
    Public PageData As Object
    Public PageLoaded As Boolean


    ''' <summary>
    ''' These RemoveHandler calls must match the AddHandler calls in MainForm_Load, so the shared
    ''' AppState events stop calling into this form once it closes.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgressChanged
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf OnMessageRaised
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load


        Dim allowed As Boolean

        '添加事件
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgressChanged
        Call RefreshPanel()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf OnMessageRaised
        Call NotifyPanelHidden()

        ' The user is passed as WorkflowState's Note and IsReady, so the cast fails if CurrentUser
        ' is not a WorkflowState.
        allowed = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(36406), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If allowed = True Then
            PngButtonLable1.Enabled = True
        Else
            PngButtonLable1.Enabled = False
        End If

        allowed = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(36418), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If allowed = True Then
            PngButtonLable2.Enabled = True
        Else
            PngButtonLable2.Enabled = False
        End If

    End Sub

    Private Sub OnProgressChanged(ByVal value As Integer)
        Call RefreshPanel()
    End Sub

    Private Sub RefreshPanel()
    End Sub

    Private Sub NotifyPanelHidden()
    End Sub

    Private Sub OnMessageRaised(ByVal message As String)
        Call NotifyPanelHidden()
    End Sub

    Public Sub LoadSettings()
        Dim reportForm As Reports2.ReportForm
        ' The first call adds the page and records it. Later calls cast the stored page to
        ' i.DialogData and select it, so repeated clicks reuse one tab.
        If SettingsLoaded = False Then
            reportForm = New Reports2.ReportForm
            SettingsData = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(reportForm)
            SettingsLoaded = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(SettingsData, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable1_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable1.StateChanged
        Call LoadSettings()
    End Sub

    Public Sub SavePage()
        Dim salesForm As SalesReports.SalesReportForm
        ' Same add-once, then select pattern as LoadSettings, using PageData and PageLoaded.
        If PageLoaded = False Then
            salesForm = New SalesReports.SalesReportForm
            PageData = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(salesForm)
            PageLoaded = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(PageData, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable2_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable2.StateChanged
        Call SavePage()
    End Sub

End Class
End Namespace
