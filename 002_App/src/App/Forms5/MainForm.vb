' Declares part of the main window form, whose constructor builds the designer-made controls and
' whose Dispose override releases the held resource handle before the base form is disposed.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.UserModel
Imports OdeToCode.Utility
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Management


Namespace App.Forms5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private _resourceHandle As Object
    Private _pageData As Object
    Private _isLoaded As Boolean
    Private _cachedState As Object
    Private _isDirty As Boolean
    Public CurrentItem As Object = ""
    Private _currentOffset As Long

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The handle is released only on an explicit dispose, not on the finalizer path, and
            ' only when one was set.
            If disposing AndAlso _resourceHandle IsNot Nothing Then
                _resourceHandle.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the handle throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
