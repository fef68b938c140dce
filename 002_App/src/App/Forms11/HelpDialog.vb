' A skinned dialog that shows a localized label, lets the user drag the borderless window by
' Panel1 or Label6, and offers two links that open other forms modally. On load, and again after
' the password-recovery form closes, it reads the application state and, if it matches a localized
' value, relabels LinkLabel1 and disables it. PngButton1 and Button1 both close the dialog.
Imports System.Runtime.InteropServices

Namespace App.Forms11
Partial Friend Class HelpDialog : Inherits Global.App.Forms9.SkinForm

#Region "API"
    ''' <summary>
    ''' 释放鼠标捕获
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' 发消息
    ''' </summary>
    ''' <param name="hwnd">窗口句柄</param>
    ''' <param name="wMsg">消息</param>
    ''' <param name="wParam">消息参数</param>
    ''' <param name="lParam">为0</param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

#End Region
#Region "窗体载入"
    Private Sub HelpDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Label8.Text = CStr(Global.Localization3.ResourceLookup.GetString(14900))
        Dim 状态 As String = Nothing
        Global.Application2.AppState.GetState(状态)
        ' When the state equals localized string 3298, the recovery link is replaced with text
        ' 14930 and made unclickable.
        If 状态 = CStr(Global.Localization3.ResourceLookup.GetString(3298)) Then
            Me.LinkLabel1.Text = CStr(Global.Localization3.ResourceLookup.GetString(14930))
            Me.LinkLabel1.Enabled = False
        End If
    End Sub
#End Region

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        ' Only a left-button press on a non-maximized window starts a drag, since a maximized
        ' window should stay in place.
        Dim cutch As Boolean = (e.Button = Windows.Forms.MouseButtons.Left) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized)
        If cutch = True Then
            Me.捕获鼠标()
        End If
    End Sub

    Private Sub 捕获鼠标()
        ' Releasing the control's mouse capture first lets Windows take the press;
        ' WM_NCLBUTTONDOWN (&HA1) with HTCAPTION (2) then makes it treat the press as a title-bar
        ' click and move the window.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim 找回窗体 As New Global.Ui.MainForm("邮箱找回密码")
        找回窗体.ShowDialog()
        ' The state is checked again after the modal form returns, so a change made there disables
        ' the link at once.
        Dim 状态 As String = Nothing
        Global.Application2.AppState.GetState(状态)
        If 状态 = CStr(Global.Localization3.ResourceLookup.GetString(3298)) Then
            Me.LinkLabel1.Text = CStr(Global.Localization3.ResourceLookup.GetString(14930))
            Me.LinkLabel1.Enabled = False
        End If
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked


        Dim 子子窗体 As New Global.AppUI.MainForm
        子子窗体.ShowDialog()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
End Namespace
