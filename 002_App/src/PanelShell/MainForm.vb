' Enables or disables seven buttons on load according to permission checks. Six of them open one
' tab page each in TabControl2 of the 快递出账易综合版 form, and the seventh shows a modal dialog. Each
' tab has two fields: the value AddPage returned for it and a created flag. That flag decides
' whether a call adds a new page or selects the one already there. The Ensure and Refresh methods
' read and write the same pairs, so whichever runs first for a tab creates its page, and every
' later call of either only selects it.
Imports App.Workflow
Imports Application2
Imports ab
Imports Localization3

Namespace PanelShell
    Partial Friend Class MainForm

#Region "内部变量"
        ''' <summary>
        ''' Each view field holds whatever AddPage returned for its tab, and is cast to i.DialogData
        ''' when the tab is selected again. Its matching Created flag starts False and is set True
        ''' once the page exists; nothing in this form sets it back. Both are Public, so code
        ''' outside the form can read or overwrite the pair.
        ''' </summary>
        Public _firstView As Object
        Public _firstViewCreated As Boolean
        Public _secondView As Object
        Public _secondViewCreated As Boolean
        Public _thirdView As Object
        Public _thirdViewCreated As Boolean
        Public _fourthView As Object
        Public _fourthViewCreated As Boolean
        Public _fifthView As Object
        Public _fifthViewCreated As Boolean
        Public _sixthView As Object
        Public _sixthViewCreated As Boolean
#End Region

#Region "界面加载"
        ''' <summary>
        ''' Each of the seven checks passes a resource string, looked up by its numeric key,
        ''' together with the current user's Note and IsReady. A denied check disables the button
        ''' and hides its panel. An allowed check only enables the button and leaves the panel's
        ''' visibility as it was. For example, if the check keyed 50278 returns False,
        ''' PngButtonLable2 is disabled and MyPanel2 is hidden, and the other six buttons are
        ''' unaffected.
        ''' </summary>
        Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Dim allowed As Boolean

            ' AppState.CurrentUser is cast again for every check. The form fails to load with
            ' InvalidCastException if it is not a WorkflowState.
            allowed = PermissionChecker.HasPermission(ResourceLookup.GetString(50266), DirectCast(AppState.CurrentUser, WorkflowState).Note, DirectCast(AppState.CurrentUser, WorkflowState).IsReady)
            ' The checks are independent and all seven always run, so one denial does not stop the
            ' rest.
            If allowed Then
                Me.PngButtonLable1.Enabled = True
            Else
                Me.PngButtonLable1.Enabled = False
                Me.MyPanel1.Visible = False
            End If

            allowed = PermissionChecker.HasPermission(ResourceLookup.GetString(50278), DirectCast(AppState.CurrentUser, WorkflowState).Note, DirectCast(AppState.CurrentUser, WorkflowState).IsReady)
            If allowed Then
                Me.PngButtonLable2.Enabled = True
            Else
                Me.PngButtonLable2.Enabled = False
                Me.MyPanel2.Visible = False
            End If

            allowed = PermissionChecker.HasPermission(ResourceLookup.GetString(50290), DirectCast(AppState.CurrentUser, WorkflowState).Note, DirectCast(AppState.CurrentUser, WorkflowState).IsReady)
            If allowed Then
                Me.PngButtonLable3.Enabled = True
            Else
                Me.PngButtonLable3.Enabled = False
                Me.MyPanel3.Visible = False
            End If

            allowed = PermissionChecker.HasPermission(ResourceLookup.GetString(50302), DirectCast(AppState.CurrentUser, WorkflowState).Note, DirectCast(AppState.CurrentUser, WorkflowState).IsReady)
            If allowed Then
                Me.PngButtonLable4.Enabled = True
            Else
                Me.PngButtonLable4.Enabled = False
                Me.MyPanel4.Visible = False
            End If

            allowed = PermissionChecker.HasPermission(ResourceLookup.GetString(50314), DirectCast(AppState.CurrentUser, WorkflowState).Note, DirectCast(AppState.CurrentUser, WorkflowState).IsReady)
            If allowed Then
                Me.PngButtonLable5.Enabled = True
            Else
                Me.PngButtonLable5.Enabled = False
                Me.MyPanel5.Visible = False
            End If

            allowed = PermissionChecker.HasPermission(ResourceLookup.GetString(50326), DirectCast(AppState.CurrentUser, WorkflowState).Note, DirectCast(AppState.CurrentUser, WorkflowState).IsReady)
            If allowed Then
                Me.PngButtonLable6.Enabled = True
            Else
                Me.PngButtonLable6.Enabled = False
                Me.MyPanel6.Visible = False
            End If

            allowed = PermissionChecker.HasPermission(ResourceLookup.GetString(50338), DirectCast(AppState.CurrentUser, WorkflowState).Note, DirectCast(AppState.CurrentUser, WorkflowState).IsReady)
            If allowed Then
                Me.PngButtonLable7.Enabled = True
            Else
                Me.PngButtonLable7.Enabled = False
                Me.MyPanel7.Visible = False
            End If

        End Sub
#End Region

        ''' <summary>
        ''' On the first call this builds an App.Forms5.MainForm and adds it as a page. On later
        ''' calls it only brings the stored page to the front, so at most one such page is created
        ''' while the flag stays True.
        ''' </summary>
        Public Sub EnsureFirstView()
            Dim view As App.Forms5.MainForm
            If Not Me._firstViewCreated Then
                view = New App.Forms5.MainForm()
                ' What AddPage returns, not the new form itself, is kept. That stored value is what
                ' SelectPage receives later.
                Me._firstView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                ' The flag is set only after AddPage returns. If that call throws, the flag stays
                ' False and the next press tries to create the page again.
                Me._firstViewCreated = True
            Else
                ' DirectCast throws InvalidCastException if the stored value is not an
                ' i.DialogData.
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._firstView, i.DialogData))
            End If
        End Sub

        ''' <summary>
        ''' The view opens on the button's StateChanged event rather than on Click. After the first
        ''' page is created, each further raise of the event only reselects it.
        ''' </summary>
        Private Sub PngButtonLable1_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable1.StateChanged
            Me.EnsureFirstView()
        End Sub

        ''' <summary>
        ''' Same create-once-then-select pattern for App.Forms6.MainForm, using the second field
        ''' pair.
        ''' </summary>
        Public Sub EnsureSecondView()
            Dim view As App.Forms6.MainForm
            If Not Me._secondViewCreated Then
                view = New App.Forms6.MainForm()
                Me._secondView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._secondViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._secondView, i.DialogData))
            End If
        End Sub

        Private Sub PngButtonLable2_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable2.StateChanged
            Me.EnsureSecondView()
        End Sub

        ''' <summary>
        ''' Same pattern for Views2.MainForm, using the third field pair.
        ''' </summary>
        Public Sub EnsureThirdView()
            Dim view As Views2.MainForm
            If Not Me._thirdViewCreated Then
                view = New Views2.MainForm()
                Me._thirdView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._thirdViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._thirdView, i.DialogData))
            End If
        End Sub

        Private Sub PngButtonLable3_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable3.StateChanged
            Me.EnsureThirdView()
        End Sub

        ''' <summary>
        ''' Same pattern for App2.MainForm, using the fourth field pair.
        ''' </summary>
        Public Sub EnsureFourthView()
            Dim view As App2.MainForm
            If Not Me._fourthViewCreated Then
                view = New App2.MainForm()
                Me._fourthView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._fourthViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._fourthView, i.DialogData))
            End If
        End Sub

        Private Sub PngButtonLable4_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable4.StateChanged
            Me.EnsureFourthView()
        End Sub

        ''' <summary>
        ''' Same pattern for App.Forms3.MainForm, using the fifth field pair.
        ''' </summary>
        Public Sub EnsureFifthView()
            Dim view As App.Forms3.MainForm
            If Not Me._fifthViewCreated Then
                view = New App.Forms3.MainForm()
                Me._fifthView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._fifthViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._fifthView, i.DialogData))
            End If
        End Sub

        Private Sub PngButtonLable5_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable5.StateChanged
            Me.EnsureFifthView()
        End Sub

        ''' <summary>
        ''' Same pattern for App.Forms4.MainForm, using the sixth field pair.
        ''' </summary>
        Public Sub EnsureSixthView()
            Dim view As App.Forms4.MainForm
            If Not Me._sixthViewCreated Then
                view = New App.Forms4.MainForm()
                Me._sixthView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._sixthViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._sixthView, i.DialogData))
            End If
        End Sub

        Private Sub PngButtonLable6_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable6.StateChanged
            Me.EnsureSixthView()
        End Sub

        ''' <summary>
        ''' Unlike the other six buttons, this one keeps no field and adds no tab. Each press builds
        ''' a new Editor.MainForm and blocks until the dialog closes. The Using block then disposes
        ''' it, so no dialog instance survives between presses.
        ''' </summary>
        Private Sub PngButtonLable7_StateChanged(sender As Object, e As EventArgs) Handles PngButtonLable7.StateChanged
            Using dialog As Editor.MainForm = New Editor.MainForm()
                dialog.ShowDialog()
            End Using
        End Sub

        ''' <summary>
        ''' Has the same body and the same fields as EnsureFirstView. If the page already exists,
        ''' whichever method ran first, this only selects it; it does not rebuild the page or reload
        ''' its contents.
        ''' </summary>
        Public Sub RefreshFirstView()
            Dim view As App.Forms5.MainForm
            If Not Me._firstViewCreated Then
                view = New App.Forms5.MainForm()
                Me._firstView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._firstViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._firstView, i.DialogData))
            End If
        End Sub

        ''' <summary>
        ''' Shares the second field pair with EnsureSecondView, so calling either one after the
        ''' other selects the existing page.
        ''' </summary>
        Public Sub RefreshSecondView()
            Dim view As App.Forms6.MainForm
            If Not Me._secondViewCreated Then
                view = New App.Forms6.MainForm()
                Me._secondView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._secondViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._secondView, i.DialogData))
            End If
        End Sub

        ''' <summary>
        ''' Shares the third field pair with EnsureThirdView, so a page created by either one is
        ''' only reselected here.
        ''' </summary>
        Public Sub RefreshThirdView()
            Dim view As Views2.MainForm
            If Not Me._thirdViewCreated Then
                view = New Views2.MainForm()
                Me._thirdView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._thirdViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._thirdView, i.DialogData))
            End If
        End Sub

        ''' <summary>
        ''' Shares the fourth field pair with EnsureFourthView, so a page created by either one is
        ''' only reselected here.
        ''' </summary>
        Public Sub RefreshFourthView()
            Dim view As App2.MainForm
            If Not Me._fourthViewCreated Then
                view = New App2.MainForm()
                Me._fourthView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._fourthViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._fourthView, i.DialogData))
            End If
        End Sub

        ''' <summary>
        ''' Shares the fifth field pair with EnsureFifthView, so a page created by either one is
        ''' only reselected here.
        ''' </summary>
        Public Sub RefreshFifthView()
            Dim view As App.Forms3.MainForm
            If Not Me._fifthViewCreated Then
                view = New App.Forms3.MainForm()
                Me._fifthView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._fifthViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._fifthView, i.DialogData))
            End If
        End Sub

        ''' <summary>
        ''' Shares the sixth field pair with EnsureSixthView. No Refresh method exists for the
        ''' seventh button, because that button keeps no page.
        ''' </summary>
        Public Sub RefreshSixthView()
            Dim view As App.Forms4.MainForm
            If Not Me._sixthViewCreated Then
                view = New App.Forms4.MainForm()
                Me._sixthView = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(view)
                Me._sixthViewCreated = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(DirectCast(Me._sixthView, i.DialogData))
            End If
        End Sub

    End Class
End Namespace
