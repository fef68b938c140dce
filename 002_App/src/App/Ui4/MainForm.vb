' Wires this form to two global application events while it is open, sets its background from the
' shared theme, and enables four buttons according to the current user's permissions. Each button
' opens one child form as a page in TabControl2 of the 快递出账易综合版 form. A flag records that the page
' was created, so later clicks only select the stored page. Handlers attached in Load are detached
' in FormClosing.
Namespace App.Ui4
Partial Class MainForm
#Region "子窗体"

    ''' <summary>
    ''' Holds the page object returned by AddPage, and ConfigSaved marks that it exists; Report,
    ''' Export and Print use the same pair. Nothing here resets a flag, so every call after the
    ''' first selects the stored page.
    ''' </summary>
    Public ConfigData As Object
    Public ConfigSaved As Boolean

    Public ReportData As Object
    Public ReportSaved As Boolean

    Public ExportData As Object
    Public ExportSaved As Boolean

    Public PrintData As Object
    Public PrintSaved As Boolean


    ''' <summary>
    ''' Pairs with the AddHandler calls in Load; without removal the global events would keep
    ''' referencing this form and calling its methods after close.
    ''' </summary>
    Private Sub 帐套管理_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf 重新获取数据
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf 退出全局程序
    End Sub

    Private Sub 帐套管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim 状态 As Boolean
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf 重新获取数据
        刷新数据()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf 退出全局程序
        加载背景()

        状态 = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(66686), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If 状态 Then
            Me.PngButtonLable1.Enabled = True
        Else
            Me.PngButtonLable1.Enabled = False
        End If

        状态 = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(66698), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If 状态 Then
            Me.PngButtonLable2.Enabled = True
        Else
            Me.PngButtonLable2.Enabled = False
        End If

        状态 = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(66710), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If 状态 Then
            Me.PngButtonLable3.Enabled = True
        Else
            Me.PngButtonLable3.Enabled = False
        End If

        状态 = ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(66722), CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).Note, CType(Application2.AppState.CurrentUser, App.Workflow.WorkflowState).IsReady)
        If 状态 Then
            Me.PngButtonLable4.Enabled = True
        Else
            Me.PngButtonLable4.Enabled = False
        End If

    End Sub

#End Region

#Region "重新获取数据"

    ''' <summary>
    ''' ProgressChanged handler; its integer argument is ignored.
    ''' </summary>
    Private Sub 重新获取数据(e As Integer)
        刷新数据()
    End Sub

    Private Sub 刷新数据()
    End Sub

    Private Sub 加载背景()
        Me.BackgroundImage = Application2.AppState.Theme.GetImage(2L)
    End Sub

    ''' <summary>
    ''' StatusChanged handler; the string argument is ignored and the theme background is reapplied.
    ''' </summary>
    Private Sub 退出全局程序(ByVal e As String)
        加载背景()
    End Sub
#End Region

#Region " 各窗体启用"

    ''' <summary>
    ''' The first call builds the child form and adds its page; later calls select that same page,
    ''' so at most one instance is created.
    ''' </summary>
    Public Sub SaveConfig()
        If Not ConfigSaved Then
            Dim 窗体 As New App.Billing.Forms.MainForm()
            ConfigData = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(窗体)
            ConfigSaved = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(ConfigData)
        End If
    End Sub

    ''' <summary>
    ''' Runs on StateChanged, not Click, so any state change of the button opens or selects the tab.
    ''' </summary>
    Private Sub PngButtonLable1_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable1.StateChanged
        SaveConfig()
    End Sub

    Public Sub SaveReport()
        If Not ReportSaved Then
            Dim 窗体 As New App.Forms7.MainForm()
            ReportData = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(窗体)
            ReportSaved = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(ReportData)
        End If
    End Sub

    Private Sub PngButtonLable2_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable2.StateChanged
        SaveReport()
    End Sub

    Public Sub SaveExport()
        If Not ExportSaved Then
            Dim 窗体 As New App.Editor2.MainForm()
            ExportData = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(窗体)
            ExportSaved = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(ExportData)
        End If
    End Sub

    Private Sub PngButtonLable3_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable3.StateChanged
        SaveExport()
    End Sub

    Public Sub SavePrint()
        If Not PrintSaved Then
            ' App.Billing.MainForm here is a different type from App.Billing.Forms.MainForm in
            ' SaveConfig.
            Dim 窗体 As New App.Billing.MainForm()
            PrintData = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(窗体)
            PrintSaved = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(PrintData)
        End If
    End Sub

    Private Sub PngButtonLable4_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable4.StateChanged
        SavePrint()
    End Sub

#End Region

End Class
End Namespace
