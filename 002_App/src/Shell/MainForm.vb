' The form wires two application events when it loads and unwires them when it closes. On load it
' also enables each of seven buttons according to a permission check for the current user. Each
' button's StateChanged handler calls a Run method that opens one work page in TabControl2 of the
' 快递出账易综合版 form. Each Run method uses its own Result/Done pair, so the page is added once with
' AddPage and later only selected with SelectPage. Subscribing and the two event handlers all end
' in ResetState or ClearState, which have empty bodies.
Imports MuMaDataStructure
Imports OdeToCode.Utility
Imports UPDataStructure
Imports AlreTor
Imports System.Web

Namespace Shell
Partial Class MainForm
    ''' <summary>
    ''' Each Result/Done pair belongs to one work page. Result holds what AddPage returned, and Done
    ''' records that the page was created. Result is read only once Done is True, when the Else
    ''' branch casts it to i.DialogData.
    ''' </summary>
    Public ExportResult As Object
    ''' <summary>
    ''' Starts as False, so the first RunExport call takes the AddPage branch.
    ''' </summary>
    Public ExportDone As Boolean
    Public PreviewResult As Object
    Public PreviewDone As Boolean
    Public SaveResult As Object
    Public SaveDone As Boolean
    Public ReportResult As Object
    Public ReportDone As Boolean
    Public MailResult As Object
    Public MailDone As Boolean
    Public ViewerResult As Object
    Public ViewerDone As Boolean
    Public PdfResult As Object
    Public PdfDone As Boolean

    ''' <summary>
    ''' 窗体退出
    ''' </summary>
    Private Sub YTMDI_FxFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the handler added in Mdi_Fx_Load, so ProgressChanged no longer calls
        ' WinSockClientClose on this closed form; RemoveHandler does nothing if the handler was
        ' never attached.
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf WinSockClientClose '客户端关闭断开连接

        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf WinSockServerConnect '客户端连接成功后
    End Sub

    ''' <summary>
    ''' 窗体加载完
    ''' </summary>
    Private Sub Mdi_Fx_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Reused by all seven checks; each value decides only the button set right after it.
        Dim BANGDINGYES As Boolean

        ' The handler is attached before ResetState runs, and the same pairing is repeated for
        ' StatusChanged with ClearState.
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf WinSockClientClose '客户端关闭断开连接
        ResetState()

        AddHandler Application2.AppState.Events.StatusChanged, AddressOf WinSockServerConnect '客户端连接成功后
        ClearState()

        ' HasPermission gets a resource string looked up by numeric key, plus Note and IsReady of
        ' the current user cast to App.Workflow.WorkflowState. If CurrentUser is Nothing, reading
        ' Note throws NullReferenceException, and an unrelated type makes the CType throw
        ' InvalidCastException, which aborts the rest of Load.
        BANGDINGYES = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(69954), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        ' The button is enabled exactly when the check returns True, so each button's Enabled
        ' state is set on every load.
        If BANGDINGYES Then
            PngButtonLable1.Enabled = True
        Else
            PngButtonLable1.Enabled = False
        End If

        BANGDINGYES = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(69966), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If BANGDINGYES Then
            PngButtonLable2.Enabled = True
        Else
            PngButtonLable2.Enabled = False
        End If

        ' Keys and buttons are not in matching order: 69978 controls PngButtonLable4 and 69990
        ' controls PngButtonLable3, and likewise 70002 goes to button 6 and 70014 to button 5.
        BANGDINGYES = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(69978), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If BANGDINGYES Then
            PngButtonLable4.Enabled = True
        Else
            PngButtonLable4.Enabled = False
        End If

        BANGDINGYES = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(69990), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If BANGDINGYES Then
            PngButtonLable3.Enabled = True
        Else
            PngButtonLable3.Enabled = False
        End If

        BANGDINGYES = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(70002), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If BANGDINGYES Then
            PngButtonLable6.Enabled = True
        Else
            PngButtonLable6.Enabled = False
        End If

        BANGDINGYES = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(70014), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If BANGDINGYES Then
            PngButtonLable5.Enabled = True
        Else
            PngButtonLable5.Enabled = False
        End If

        BANGDINGYES = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(70026), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If BANGDINGYES Then
            PngButtonLable7.Enabled = True
        Else
            PngButtonLable7.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Creates the page on the first call and afterwards only brings it to the front. Done is set
    ''' only after AddPage returns, so if AddPage throws, the next call tries to create the page
    ''' again.
    ''' </summary>
    Public Sub RunExport()
        If ExportDone = False Then
            ' A new form instance is built only on the first call; afterwards the page created
            ' here is reused.
            Dim RKSLFORM As New App.Forms8.MainForm()
            ExportResult = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(RKSLFORM)
            ExportDone = True
        Else
            ' The cast happens here rather than at creation, so a result that is not convertible
            ' to i.DialogData only fails on the second call.
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(ExportResult, i.DialogData))
        End If
    End Sub

    ''' <summary>
    ''' Any StateChanged event on the button runs RunExport, not only a click.
    ''' </summary>
    Private Sub PngButtonLable1_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable1.StateChanged
        RunExport()
    End Sub

    ''' <summary>
    ''' Follows the same create-once pattern as RunExport, using Reports3.ReportForm and the
    ''' PreviewResult/PreviewDone pair.
    ''' </summary>
    Public Sub RunPreview()
        If PreviewDone = False Then
            Dim RKSLFORM As New Reports3.ReportForm()
            PreviewResult = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(RKSLFORM)
            PreviewDone = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(PreviewResult, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable2_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable2.StateChanged
        RunPreview()
    End Sub

    ''' <summary>
    ''' Follows the same pattern with App.Ui5.MainForm; it is reached from PngButtonLable3, whose
    ''' Enabled state comes from key 69990.
    ''' </summary>
    Public Sub RunSave()
        If SaveDone = False Then
            Dim RKSLFORM As New App.Ui5.MainForm()
            SaveResult = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(RKSLFORM)
            SaveDone = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(SaveResult, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable3_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable3.StateChanged
        RunSave()
    End Sub

    ''' <summary>
    ''' Follows the same pattern with QueryReports.ReportForm; it is reached from PngButtonLable4,
    ''' whose Enabled state comes from key 69978.
    ''' </summary>
    Public Sub RunReport()
        If ReportDone = False Then
            Dim RKSLFORM As New QueryReports.ReportForm()
            ReportResult = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(RKSLFORM)
            ReportDone = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(ReportResult, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable4_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable4.StateChanged
        RunReport()
    End Sub

    ''' <summary>
    ''' Follows the same pattern with Reports.ReportForm and the MailResult/MailDone pair.
    ''' </summary>
    Public Sub RunMail()
        If MailDone = False Then
            Dim RKSLFORM As New Reports.ReportForm()
            MailResult = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(RKSLFORM)
            MailDone = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(MailResult, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable5_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable5.StateChanged
        RunMail()
    End Sub

    ''' <summary>
    ''' Follows the same pattern with QueryGrid.QueryGridForm; it is reached from PngButtonLable6,
    ''' whose Enabled state comes from key 70002.
    ''' </summary>
    Public Sub RunViewer()
        If ViewerDone = False Then
            Dim RKSLFORM As New QueryGrid.QueryGridForm()
            ViewerResult = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(RKSLFORM)
            ViewerDone = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(ViewerResult, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable6_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable6.StateChanged
        RunViewer()
    End Sub

    ''' <summary>
    ''' Follows the same pattern with Billing.ReportForm and the PdfResult/PdfDone pair, and is
    ''' driven by PngButtonLable7.
    ''' </summary>
    Public Sub RunPdfExport()
        If PdfDone = False Then
            Dim RKSLFORM As New Billing.ReportForm()
            PdfResult = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(RKSLFORM)
            PdfDone = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(PdfResult, i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable7_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable7.StateChanged
        RunPdfExport()
    End Sub

    ''' <summary>
    ''' Handles ProgressChanged; the Integer argument is ignored and only ResetState runs.
    ''' </summary>
    Private Sub WinSockClientClose(ByVal e As Integer)
        ResetState()
    End Sub

    ''' <summary>
    ''' Has an empty body, so neither the load-time call nor a ProgressChanged event changes any
    ''' state.
    ''' </summary>
    Private Sub ResetState()
    End Sub

    Private Sub ClearState()
    End Sub

    ''' <summary>
    ''' Handles StatusChanged; the String argument is ignored and ClearState, also empty, is called.
    ''' </summary>
    Private Sub WinSockServerConnect(ByVal e As String)
        ClearState()
    End Sub
End Class
End Namespace
