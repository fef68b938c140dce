' Declares the controls and two background workers of a data-entry form, plus the fields that hold
' its working state. The constructor builds the control tree through InitializeComponent before
' anything can use these fields. Disposal first releases one extra held resource, then hands over
' to the base form so its components and window handle are freed.
Namespace App.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ReportForm
    Inherits System.Windows.Forms.Form

#Region "基础设置区"
    'Windows 窗体设计器所必需的
    Private _disposableResource As Object

    ''' <summary>
    ''' Handlers declared with Handles follow these WithEvents fields, so assigning a new control
    ''' detaches the old one and attaches the new one.
    ''' </summary>
    ''' <summary>
    ''' DoWork for these workers runs on a thread-pool thread. It must not touch controls; the
    ''' ProgressChanged and RunWorkerCompleted handlers run on the UI thread when the worker is
    ''' started from it.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label

    ''' <summary>
    ''' These fields start as Nothing or False and are typed Object, so any member access on them
    ''' binds at run time.
    ''' </summary>
    Private _items As Object
    Private _hasPendingRows As Boolean
    Private _cachedRecords As Object
    Private _activeFilter As Object
    Private _sortOrder As Object
    Private _isDirty As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so a fresh TimestampRecord already
    ''' exists when InitializeComponent runs.
    ''' </summary>
    Private _currentRecord As Object = New App.Timing.TimestampRecord()
    ''' <summary>
    ''' Starts True, unlike _isDirty, so the form begins in the canceled state until something
    ''' clears the flag.
    ''' </summary>
    Private _isCanceled As Boolean = True

    Public Sub New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' With disposing False, as on a finalizer path, tt is False and the held resource is
            ' left alone, because other managed objects may already have been finalized.
            Dim tt As Boolean = disposing AndAlso _disposableResource IsNot Nothing
            If tt = True Then
                ' This Dispose call is resolved at run time because the field is typed Object.
                _disposableResource.Dispose()
            End If
        Finally
            ' Running in Finally means the base form still frees its controls even if the held
            ' resource's Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
End Namespace
