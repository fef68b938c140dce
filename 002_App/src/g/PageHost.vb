Imports System.Drawing.Drawing2D

Namespace g
    ''' <summary>
    ''' The main window's tab host. Pages.AddPage puts a form in a new tab (not top-level, no
    ''' frame, filling the tab) and shows it; Pages.SelectPage brings that tab back to the front.
    ''' The Tab* properties hold the designer's look settings.
    ''' </summary>
    Public Class PageHost
        Inherits TabControl

        Public Enum TabStyle
            Rounded
        End Enum

        Private ReadOnly _pages As PageList

        Public Sub New()
            _pages = New PageList(Me)
        End Sub

        Public ReadOnly Property Pages() As PageList
            Get
                Return _pages
            End Get
        End Property

        Public Property Style As TabStyle
        Public Property SmoothingMode As SmoothingMode
        Public Property TabBorderColor As Color
        Public Property TabHoverColor As Color
        Public Property TabSelectedColor As Color
        Public Property TabTextColor As Color
        Public Property TabBackground As Color
        Public Property TabHighlightColor As Color
        Public Property TabGradientStart As Color
        Public Property TabGradientEnd As Color
        Public Property TabFlatAppearance As Boolean
        Public Property TabDrawBorder As Boolean
        Public Property TabOwnerDraw As Boolean
        Public Property TabAnimated As Boolean
        Public Property TabHoverEnabled As Boolean
        Public Property TabShadowEnabled As Boolean
        Public Property TabRenderer As Object
        Public Property TabBackgroundImage As Image
        Public Property TabHoverImage As Image
        Public Property TabSelectedImage As Image
        Public Property TabPadding As Integer
        Public Property TabSpacing As Integer
        Public Property TabMargin As Integer
        Public Property TabBorderWidth As Integer
        Public Property TabCornerRadius As Integer

        Public Class PageList
            Private ReadOnly _host As PageHost

            Friend Sub New(ByVal host As PageHost)
                _host = host
            End Sub

            Public Function AddPage(ByVal pageForm As Form) As i.DialogData
                Dim tab As New TabPage(pageForm.Text)
                pageForm.TopLevel = False
                pageForm.FormBorderStyle = FormBorderStyle.None
                pageForm.Dock = DockStyle.Fill
                tab.Controls.Add(pageForm)
                ' A closed page form is disposed, so its tab goes with it.
                AddHandler pageForm.FormClosed, Sub(sender As Object, e As FormClosedEventArgs) _host.TabPages.Remove(tab)
                _host.TabPages.Add(tab)
                pageForm.Show()
                _host.SelectedTab = tab
                Return New i.DialogData(tab, pageForm)
            End Function

            Public Sub SelectPage(ByVal page As i.DialogData)
                If page.PageForm.IsDisposed Then
                    Return
                End If
                If Not _host.TabPages.Contains(page.Tab) Then
                    _host.TabPages.Add(page.Tab)
                End If
                _host.SelectedTab = page.Tab
            End Sub
        End Class
    End Class
End Namespace
