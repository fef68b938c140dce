Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Localization3

Public Class StartTests

    Private Shared Sub SignIn(ByVal login As Views.登录, ByVal user As String, ByVal password As String, ByVal captcha As String)
        Views.登录._sessionToken = "ab12"
        login.MyTextBox1.Text = user
        login.MyTextBox2.Text = password
        login.MyTextBox3.Text = captcha
        GetType(Views.登录).GetMethod("Login", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(login, Nothing)
    End Sub

    ''' <summary>The program's My.Forms entry of that name (another assembly's My is not reachable by name).</summary>
    Private Shared Function ProgramForm(ByVal name As String) As Object
        Dim forms As Object = GetType(Views.登录).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return forms.GetType().GetProperty(name).GetValue(forms)
    End Function

    ''' <summary>Clicks the main window's context-menu item, runs act inside the modal dialog of type T that it opens, and closes that.</summary>
    Friend Shared Sub FromMenu(Of T As Form)(ByVal item As Func(Of App.Ui.快递出账易综合版, ToolStripMenuItem), ByVal act As Action(Of T))
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing, opened As Boolean
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                   timer.Stop()
                                   opened = True
                                   Try
                                       act(dialog)
                                   Catch ex As Exception
                                       failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                   End Try
                                   dialog.Close()
                               End Sub
        Using window As New App.Ui.快递出账易综合版()
            timer.Start()
            item(window).PerformClick()
        End Using
        timer.Dispose()
        If failure IsNot Nothing Then failure.Throw()
        Assert.True(opened)
    End Sub

    <Theory>
    <InlineData("", "28626", "ab12", 28514)>
    <InlineData("28612", "", "ab12", 28534)>
    <InlineData("28612", "28626", "", 28552)>
    <InlineData("28612", "28626", "AB13", 28572)>
    Public Sub LoginRefusesWithItsOwnMessage(ByVal user As String, ByVal password As String, ByVal captcha As String, ByVal message As Integer)
        Using login As New Views.登录()
            SignIn(login, user, password, captcha)
            Assert.Equal(ResourceLookup.GetString(message), login.Label9.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OfflineSignInOpensTheFirstRunAndThenTheMainWindow()
        ' Pages whose hidden date formats fail raise in their own events; the program's application
        ' framework reports those and goes on, as this handler does.
        Dim report As ThreadExceptionEventHandler = Sub(sender, e) Console.WriteLine(e.Exception.Message)
        AddHandler Application.ThreadException, report
        Dim regions As String = Application.StartupPath & ResourceLookup.GetString(12964)
        IO.File.Copy(IO.Path.Combine(Environment.CurrentDirectory, "..", "..", "..", "..", "002_App", "src", "Resources", "Regions.dat"), regions, True)
        Dim login As Views.登录 = ProgramForm("登录")
        SignIn(login, "28612", "28626", "AB12")
        Assert.True(Application2.AppState.CurrentUser.IsReady)
        Assert.False(login.Visible)
        Dim firstRun As Screens.FirstRunForm = ProgramForm("FirstRunForm")
        Assert.True(firstRun.Visible)
        Dim deadline As Date = Now.AddSeconds(20)
        While Not firstRun.IsDisposed AndAlso Now < deadline
            Application.DoEvents()
        End While
        Dim window As App.Ui.快递出账易综合版 = ProgramForm("快递出账易综合版")
        For pump As Integer = 1 To 20
            Application.DoEvents()
        Next
        Try
            Assert.True(firstRun.IsDisposed)
            Assert.True(window.Visible)
            Assert.Equal(ResourceLookup.GetString(13134), au.StoreHelper.fce(ResourceLookup.GetString(12894)).fbw)
            Assert.True(window.TabControl1.TabCount >= 2)
            window.ShowModuleB()
            Assert.Equal(1, window.TabControl1.SelectedIndex)
            Dim console As App.Designer.Forms.MainForm = window._pendingItem
            Assert.True(console.PngButtonLable1.Enabled)
            Dim pages As Integer = window.TabControl2.TabCount
            console.CreateFirstTab()
            console.CreateFirstTab()
            Assert.Equal(pages + 1, window.TabControl2.TabCount)
            Assert.IsType(Of Ledger.Views.FirstTabPage)(window.TabControl2.SelectedTab.Controls(0))
        Finally
            IO.File.Delete(Application2.AppState.IniFilePath)
            IO.File.Delete(regions)
            window.Dispose()
            RemoveHandler Application.ThreadException, report
        End Try
    End Sub

End Class
