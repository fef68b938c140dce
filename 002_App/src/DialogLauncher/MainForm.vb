' Hosts four launcher buttons, each of which opens a page in TabControl2 of My.Forms.快递出账易综合版; the
' page is built on first use and only selected after that. On load the form subscribes to the
' application's ProgressChanged and StatusChanged events and applies the theme background. It also
' enables each button according to a permission check against the current user, and on closing it
' removes the same two handlers. Each page has an Object handle and a Boolean flag, and the Show
' and Ensure methods share these pairs.
Imports App.Workflow
Imports App.Export
Imports Records

Namespace DialogLauncher
Friend Class MainForm

    ''' <summary>
    ''' Holds what AddPage returned for the first page and stays Nothing until FirstDialogCreated is
    ''' True. Later calls cast it to Global.i.DialogData for SelectPage, and the other three handle
    ''' fields follow the same scheme.
    ''' </summary>
    Public FirstDialog As Object
    ''' <summary>
    ''' This class only ever sets the flag to True, so each page is built at most once per MainForm
    ''' instance.
    ''' </summary>
    Public FirstDialogCreated As Boolean
    Public SecondDialog As Object
    Public SecondDialogCreated As Boolean
    Public ThirdDialog As Object
    Public ThirdDialogCreated As Boolean
    Public FourthDialog As Object
    Public FourthDialogCreated As Boolean

    ''' <summary>
    ''' Without this removal the shared event source keeps a reference to the closed form and would
    ''' keep calling OnProgressChanged and OnThemeChanged on it.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgressChanged
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf OnThemeChanged
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each subscription is followed by a direct call, so the form starts in the current state
        ' instead of waiting for the first event.
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgressChanged
        RefreshSettings()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf OnThemeChanged
        ApplyBackground()

        ' A button is enabled only when HasPermission passes for its resource-string key with the
        ' current user's Note and IsReady. DirectCast throws if CurrentUser is not a
        ' WorkflowState, and if CurrentUser is Nothing, reading Note throws; either way Load ends
        ' before any button is set.
        If ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(25746), DirectCast(Application2.AppState.CurrentUser, WorkflowState).Note, DirectCast(Application2.AppState.CurrentUser, WorkflowState).IsReady) Then
            Me.PngButtonLable1.Enabled = True
        Else
            Me.PngButtonLable1.Enabled = False
        End If

        ' PngButtonLable3 guards ShowSecondDialog and PngButtonLable2 guards ShowThirdDialog,
        ' matching their StateChanged handlers below.
        If ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(25758), DirectCast(Application2.AppState.CurrentUser, WorkflowState).Note, DirectCast(Application2.AppState.CurrentUser, WorkflowState).IsReady) Then
            Me.PngButtonLable3.Enabled = True
        Else
            Me.PngButtonLable3.Enabled = False
        End If

        If ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(25770), DirectCast(Application2.AppState.CurrentUser, WorkflowState).Note, DirectCast(Application2.AppState.CurrentUser, WorkflowState).IsReady) Then
            Me.PngButtonLable2.Enabled = True
        Else
            Me.PngButtonLable2.Enabled = False
        End If

        If ab.PermissionChecker.HasPermission(Localization3.ResourceLookup.GetString(25782), DirectCast(Application2.AppState.CurrentUser, WorkflowState).Note, DirectCast(Application2.AppState.CurrentUser, WorkflowState).IsReady) Then
            Me.PngButtonLable4.Enabled = True
        Else
            Me.PngButtonLable4.Enabled = False
        End If
    End Sub

    '加载快递出账易界面
    Public Sub ShowFirstDialog()
        Dim form As ExportForm
        ' On the first call this builds an ExportForm and records its page handle. On later calls
        ' form stays unassigned and the stored handle is reselected, so no second page is added.
        If Not Me.FirstDialogCreated Then
            '如果窗体不存在
            form = New ExportForm()
            Me.FirstDialog = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(form)
            Me.FirstDialogCreated = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me.FirstDialog, Global.i.DialogData))
        End If
    End Sub

    ''' <summary>
    ''' Every firing after the first reselects the existing page rather than adding another.
    ''' </summary>
    Private Sub PngButtonLable1_StateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable1.StateChanged
        ShowFirstDialog()
    End Sub

    ''' <summary>
    ''' Same create-once-then-select steps as ShowFirstDialog, using the SecondDialog pair.
    ''' </summary>
    Public Sub ShowSecondDialog()
        Dim form As ListViewForm
        If Not Me.SecondDialogCreated Then
            '如果窗体不存在
            form = New ListViewForm()
            Me.SecondDialog = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(form)
            Me.SecondDialogCreated = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me.SecondDialog, Global.i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable3_StateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable3.StateChanged
        ShowSecondDialog()
    End Sub

    ''' <summary>
    ''' Same steps again, using the ThirdDialog pair.
    ''' </summary>
    Public Sub ShowThirdDialog()
        Dim form As Global.App.Bindings.ThirdDialogForm
        If Not Me.ThirdDialogCreated Then
            '如果窗体不存在
            form = New Global.App.Bindings.ThirdDialogForm()
            Me.ThirdDialog = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(form)
            Me.ThirdDialogCreated = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me.ThirdDialog, Global.i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable2_StateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable2.StateChanged
        ShowThirdDialog()
    End Sub

    ''' <summary>
    ''' Same steps again, using the FourthDialog pair.
    ''' </summary>
    Public Sub ShowFourthDialog()
        Dim form As Global.App.Forms2.MainForm
        If Not Me.FourthDialogCreated Then
            '如果窗体不存在
            form = New Global.App.Forms2.MainForm()
            Me.FourthDialog = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(form)
            Me.FourthDialogCreated = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me.FourthDialog, Global.i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable4_StateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable4.StateChanged
        ShowFourthDialog()
    End Sub

    ''' <summary>
    ''' The integer is not used; any progress change just reruns RefreshSettings.
    ''' </summary>
    Private Sub OnProgressChanged(ByVal value As Integer)
        RefreshSettings()
    End Sub

    Private Sub RefreshSettings()
    End Sub

    Private Sub ApplyBackground()
        ' Rerun from OnThemeChanged, so the background follows later theme changes as well as the
        ' initial one.
        Me.BackgroundImage = Application2.AppState.Theme.GetImage(2L)
    End Sub

    ''' <summary>
    ''' Handles StatusChanged; the name argument is ignored and the background is reloaded.
    ''' </summary>
    Private Sub OnThemeChanged(ByVal name As String)
        ApplyBackground()
    End Sub

    ''' <summary>
    ''' Repeats ShowFirstDialog's steps on the same fields, so whichever of the two runs first
    ''' creates the page and the other only selects it.
    ''' </summary>
    Public Sub EnsureFirstDialog()
        Dim form As ExportForm
        If Not Me.FirstDialogCreated Then
            form = New ExportForm()
            Me.FirstDialog = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(form)
            Me.FirstDialogCreated = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me.FirstDialog, Global.i.DialogData))
        End If
    End Sub

    ''' <summary>
    ''' Repeats ShowFourthDialog's steps with the same shared-field behaviour.
    ''' </summary>
    Public Sub EnsureFourthDialog()
        Dim form As Global.App.Forms2.MainForm
        If Not Me.FourthDialogCreated Then
            form = New Global.App.Forms2.MainForm()
            Me.FourthDialog = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(form)
            Me.FourthDialogCreated = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me.FourthDialog, Global.i.DialogData))
        End If
    End Sub

    ''' <summary>
    ''' Repeats ShowSecondDialog's steps with the same shared-field behaviour.
    ''' </summary>
    Public Sub EnsureSecondDialog()
        Dim form As ListViewForm
        If Not Me.SecondDialogCreated Then
            form = New ListViewForm()
            Me.SecondDialog = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(form)
            Me.SecondDialogCreated = True
        Else
            My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me.SecondDialog, Global.i.DialogData))
        End If
    End Sub

    Private Sub PngButtonLable2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable2.Load
    End Sub
End Class
End Namespace
