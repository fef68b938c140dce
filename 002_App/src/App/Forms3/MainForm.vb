' A Windows Forms window's designer half: it declares the form's controls (text boxes, labels,
' buttons, panels, a list view, a data grid view, context menus, a tooltip, a progress indicator
' and four background workers) along with a few state fields. The constructor calls two setup
' routines in a fixed order, passing the form itself to each. Dispose releases one held object
' before handing off to the base form.
Imports System.ComponentModel
Namespace App.Forms3
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as Object, so the Dispose call on it in Dispose is resolved by late binding at run
    ''' time.
    ''' </summary>
    Private _resource As Object
    Friend WithEvents _secondTextBox As TextBox
    Friend WithEvents _secondContextMenu As ContextMenuStrip
    Friend WithEvents _cutMenuItem As ToolStripMenuItem
    Friend WithEvents _copyMenuItem As ToolStripMenuItem
    Friend WithEvents _pasteMenuItem As ToolStripMenuItem
    Friend WithEvents _menuSeparator As ToolStripSeparator
    Friend WithEvents _selectAllMenuItem As ToolStripMenuItem
    Friend WithEvents _deleteMenuItem As ToolStripMenuItem
    Friend WithEvents _comboBox As ComboBox
    Friend WithEvents _firstLabel As Label
    Friend WithEvents _eighthLabel As Label
    Friend WithEvents _tenthLabel As Label
    Friend WithEvents _seventhLabel As Label
    Friend WithEvents _sixthLabel As Label
    Friend WithEvents _fifthLabel As Label
    Friend WithEvents _thirdLabel As Label
    Friend WithEvents _secondLabel As Label
    Friend WithEvents _seventhButton As Button
    Friend WithEvents _secondPanel As Panel
    Friend WithEvents _firstTextBox As TextBox
    Friend WithEvents _seventhTextBox As TextBox
    Friend WithEvents _toolTip As ToolTip
    Friend WithEvents _eighthTextBox As TextBox
    Friend WithEvents _sixthTextBox As TextBox
    Friend WithEvents _fifthTextBox As TextBox
    Friend WithEvents _fourthTextBox As TextBox
    Friend WithEvents _thirdTextBox As TextBox
    Friend WithEvents _sixthButton As Button
    Friend WithEvents _firstButton As Button
    Friend WithEvents _fourthButton As Button
    Friend WithEvents _secondButton As Button
    Friend WithEvents _thirdButton As Button
    Friend WithEvents _fifthButton As Button
    Friend WithEvents _thirdPanel As Panel
    Friend WithEvents _fourthLabel As Label
    Friend WithEvents _eleventhLabel As Label
    Friend WithEvents _firstPanel As Panel
    Friend WithEvents _listView As ListView
    Friend WithEvents _firstColumnHeader As ColumnHeader
    Friend WithEvents _contextMenu As ContextMenuStrip
    Friend WithEvents _deleteContextMenuItem As ToolStripMenuItem
    Friend WithEvents _secondBackgroundWorker As BackgroundWorker
    Friend WithEvents _thirdBackgroundWorker As BackgroundWorker
    Friend WithEvents _backgroundWorker4 As BackgroundWorker
    Friend WithEvents _backgroundWorker1 As BackgroundWorker
    Friend WithEvents _fifthPanel As Panel
    Friend WithEvents _myProgress1 As Utilities2.ProgressIndicator
    Friend WithEvents _dataGridView As DataGridView
    Private _lastState As Object
    Private _hasMore As Boolean
    Private _currentValue As Object
    Private _elapsedTicks As Long

    ''' <summary>
    ''' Order matters here: RunFormSetup runs first, then _currentValue is set, then CallPostSetup
    ''' runs. Both routines receive this form instance.
    ''' </summary>
    Public Sub New()

        RunFormSetup(
        Me)

        ' This is set between the two setup calls, so by the time CallPostSetup runs,
        ' _currentValue holds an empty String.
        _currentValue = ""

        CallPostSetup(
        Me)

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(
                         ByVal e As Boolean)

        Try

            ' AndAlso short-circuits, so _resource is only touched when disposing is True and it
            ' is not Nothing. When disposing is False, only the base cleanup runs.
            If e AndAlso Me._resource IsNot Nothing Then

                Me._resource.Dispose()

            End If

        Finally
            ' Being in Finally, the base Dispose still runs even if disposing _resource throws.
            MyBase.Dispose(e)

        End Try

    End Sub

End Class
End Namespace
