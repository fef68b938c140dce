' Lets the user drag the form from a panel or label, closes it from either button, and on load
' shows RTF from the first RecentList/Fruit node of an XML file beside the executable, or an error
' message if that fails.
Imports System.Drawing.Drawing2D
Namespace AppUI
Partial Friend Class MainForm

    '允许用户拖动窗体
    Public Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub MyPanel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        ' Skipped when maximized, so a maximized window is never dragged out of place.
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            MoveForm()
        End If
    End Sub

    Private Sub MoveForm()
        ReleaseCapture()
        ' 0xA1 is WM_NCLBUTTONDOWN and 2 is HTCAPTION, so Windows moves the form as if its title
        ' bar were dragged.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Try
            Dim xDoc As New System.Xml.XmlDocument
            ' With no resolver, external DTDs and entities are not fetched.
            xDoc.XmlResolver = Nothing
            xDoc.Load(Application.StartupPath & "\记录文档.xml")
            Dim myNodeList As System.Xml.XmlNodeList = xDoc.SelectNodes("RecentList/Fruit")
            ' If there is no such node, Item(0) returns Nothing and the resulting exception falls
            ' to the catch below.
            RichTextBox1.Rtf = myNodeList.Item(0).InnerText
        Catch ex As Exception
            RichTextBox1.Text = "XML记录文档被破坏"
        End Try
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub


End Class
End Namespace
