' Wires three buttons to other screens, enabling each on load only when the current user passes a
' permission check. Two buttons open a page in TabControl2 on the form reached through My.Forms.
' The first press adds a new EditorForm or ReportForm page and remembers it, and later presses
' reselect that page instead of adding another. The third button shows EntryForm as a modal
' dialog. While open, the form subscribes to the progress and status events of AppState.Events.
Imports i
Imports ab
Imports d
Imports Application2
Imports Localization3
Imports App.Workflow
Imports App.DataEntry
Imports App.DataImport
Imports Records2

Namespace Wizard
    Partial Friend Class WizardForm

        ''' <summary>
        ''' Holds the page that AddPage returned for the EditorForm. It only matters once
        ''' _checkCompleted is True, because RefreshState then casts it to DialogData to reselect
        ''' it.
        ''' </summary>
        Public _checkState As Object
        Public _checkCompleted As Boolean

        ''' <summary>
        ''' Plays the same role as _checkState, for the ReportForm page that RunSetup opens.
        ''' </summary>
        Public _setupState As Object
        Public _setupCompleted As Boolean

        ''' <summary>
        ''' Detaches the handlers added in Load, so events raised after the form closes no longer
        ''' call into it.
        ''' </summary>
        Private Sub WizardForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            RemoveHandler AppState.Events.ProgressChanged, AddressOf OnProgress
            RemoveHandler AppState.Events.StatusChanged, AddressOf OnStatus
        End Sub

        Private Sub WizardForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            AddHandler AppState.Events.ProgressChanged, AddressOf OnProgress
            ClearPendingState()
            AddHandler AppState.Events.StatusChanged, AddressOf OnStatus
            ClearStatus()

            ' Each check passes a resource string key plus the current user's Note and IsReady.
            ' CType throws InvalidCastException if AppState.CurrentUser is not a WorkflowState.
            Dim IsAuth As Boolean = PermissionChecker.HasPermission(ResourceLookup.GetString(35280), CType(AppState.CurrentUser, WorkflowState).Note, CType(AppState.CurrentUser, WorkflowState).IsReady)
            If IsAuth Then
                PngButtonLable1.Enabled = True
            Else
                PngButtonLable1.Enabled = False
            End If

            IsAuth = PermissionChecker.HasPermission(ResourceLookup.GetString(35292), CType(AppState.CurrentUser, WorkflowState).Note, CType(AppState.CurrentUser, WorkflowState).IsReady)
            If IsAuth Then
                PngButtonLable3.Enabled = True
            Else
                PngButtonLable3.Enabled = False
            End If

            IsAuth = PermissionChecker.HasPermission(ResourceLookup.GetString(35304), CType(AppState.CurrentUser, WorkflowState).Note, CType(AppState.CurrentUser, WorkflowState).IsReady)
            If IsAuth Then
                PngButtonLable2.Enabled = True
            Else
                PngButtonLable2.Enabled = False
            End If
        End Sub

        Private Sub OnProgress(ByVal value As Integer)
            ClearPendingState()
        End Sub

        Private Sub ClearPendingState()
        End Sub

        Private Sub ClearStatus()
        End Sub

        Private Sub OnStatus(ByVal message As String)
            ClearStatus()
        End Sub

        Public Sub RefreshState()

            ' The flag keeps a single EditorForm page: the first press adds it, and the second
            ' press only selects it.
            If Not _checkCompleted Then
                Dim oFm As New EditorForm()
                _checkState = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(oFm)
                _checkCompleted = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(_checkState, DialogData))
            End If

        End Sub

        Private Sub PngButtonLable1_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable1.StateChanged
            RefreshState()
        End Sub

        Public Sub RunSetup()

            If Not _setupCompleted Then
                Dim oFm As New ReportForm()
                _setupState = My.Forms.快递出账易综合版.TabControl2.Pages.AddPage(oFm)
                _setupCompleted = True
            Else
                My.Forms.快递出账易综合版.TabControl2.Pages.SelectPage(CType(_setupState, DialogData))
            End If

        End Sub

        Private Sub PngButtonLable2_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable2.StateChanged
            ' Using disposes the dialog once ShowDialog returns, so each press builds a fresh
            ' EntryForm.
            Using oFm As New EntryForm()
                oFm.ShowDialog()
            End Using
        End Sub

        Private Sub PngButtonLable3_StateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable3.StateChanged
            RunSetup()
        End Sub
    End Class
End Namespace
