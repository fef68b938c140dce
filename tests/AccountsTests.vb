Imports System.Reflection
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports Localization3

Public Class AccountsTests

    ''' <summary>Runs the action and closes the dialog of type T that it opens, returning what read gives of it.</summary>
    Private Shared Function TextOfNext(Of T As Form)(ByVal action As Action, ByVal read As Func(Of T, String)) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If dialog IsNot Nothing AndAlso dialog.Visible Then text = read(dialog) : dialog.Close()
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

    Private Shared Function MessageOf(ByVal action As Action) As String
        Return TextOfNext(Of App.Dialogs.DraggableForm)(action, Function(box) box.Label1.Text)
    End Function

    <Fact>
    Public Sub AccountIsReadByNameThroughTheAccountQuery()
        Using connection = TestDatabase.Open()
            Dim failure = Assert.Throws(Of MySqlException)(Function() DataAccess8.DataAccessHelper.LoadRecord("clerk"))
            Assert.Contains("51886clerk4328", failure.Message)
            Using page As New Ledger.Views.FirstTabPage()
                page.Show()
                page.ListView1.Items.Add("clerk").Selected = True
                page.Label6.Text = "previous"
                Dim click = GetType(Ledger.Views.FirstTabPage).GetMethod("ListView1_MouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                Assert.Contains("51886clerk4328", MessageOf(Sub() click.Invoke(page, {page.ListView1, Nothing})))
                Assert.Equal("", page.Label6.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AccountsStripGatesItsTilesByTheSignedInUser()
        Dim user = Application2.AppState.CurrentUser
        Application2.AppState.CurrentUser = New App.Workflow.WorkflowState With {.Note = "66698"}
        Using strip As New App.Ui4.MainForm()
            Try
                For Each handler As String In {"帐套管理_Load", "帐套管理_Closing"}
                    GetType(App.Ui4.MainForm).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(strip, {strip, Nothing})
                Next
            Finally
                Application2.AppState.CurrentUser = user
            End Try
            Assert.False(strip.PngButtonLable1.Enabled)
            Assert.True(strip.PngButtonLable2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationRequestCarriesTheSplashsHardwareId()
        Using splash As New ar.MainForm()
            GetType(ar.MainForm).GetField("hearIdPtr", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(splash, Marshal.StringToHGlobalAnsi("x|ABCDEFGHIJKLMNOPQ|"))
            GetType(ar.MainForm).GetMethod("BackgroundWorker1_RunWorkerCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(splash, {Nothing, Nothing})
        End Using
        Using dialog As New Ui.MainForm("title")
            dialog.Show()
            Dim request = TextOfNext(Of TextTrimmer.MainForm)(AddressOf dialog.Button1.PerformClick, Function(box) box.TextBox1.Text)
            Dim texts = Enumerable.Range(2585, 1000).Select(Function(n) Decrypted(request, u.ValueConverter.Encode(ResourceLookup.GetString(8460) & n)))
            Assert.Contains(ResourceLookup.GetString(8448) & "ABCDEFGHIJKLMNOPQ", texts)
        End Using
    End Sub

    Private Shared Function Decrypted(ByVal request As String, ByVal key As String) As String
        Try
            Return Application2.AppState.des(request, key)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    <Fact>
    Public Sub NewAccountNeedsAPasswordOfThreeAndADigitsOnlyId()
        Using page As New Ledger.Views.FirstTabPage()
            page.Show()
            page.TextBox1.Text = "clerk"
            page.TextBox2.Text = "7"
            page.TextBox3.Text = "ab"
            Assert.Equal(ResourceLookup.GetString(60044), MessageOf(AddressOf page.Button1.PerformClick))
            Assert.Equal(ResourceLookup.GetString(60044), MessageOf(AddressOf page.Button2.PerformClick))
            Dim filter = GetType(Ledger.Views.FirstTabPage).GetMethod("TextBox2_KeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("5"c)
            filter.Invoke(page, {page.TextBox2, letter})
            filter.Invoke(page, {page.TextBox2, digit})
            Assert.True(letter.Handled)
            Assert.False(digit.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub BindingIsRefusedAndTheCopyStaysUnregistered()
        Using dialog As New Ui.MainForm("title")
            dialog.Show()
            Assert.Equal("title", dialog.Label6.Text)
            dialog.Button3.PerformClick()
            Assert.False(dialog.Button3.Enabled)
            Assert.True(dialog.Timer1.Enabled)
            dialog.Close()
            Assert.Equal(DialogResult.No, dialog.DialogResult)
        End Using
        Dim state As String = Nothing
        Application2.AppState.GetState(state)
        Assert.NotEqual(ResourceLookup.GetString(3298), state)
    End Sub

    <Fact>
    Public Sub HelpLinkOpensTheRegistrationDialogAndStaysOffered()
        Using help As New App.Forms11.HelpDialog()
            help.Show()
            Dim link = GetType(App.Forms11.HelpDialog).GetMethod("LinkLabel1_LinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
            Assert.Equal("邮箱找回密码", TextOfNext(Of Ui.MainForm)(Sub() link.Invoke(help, {help.LinkLabel1, Nothing}), Function(dialog) dialog.Text))
            Assert.True(help.LinkLabel1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DetailsTextIsShown()
        Using details As New TextTrimmer.MainForm("request text")
            details.Show()
            Assert.Equal("request text", details.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordChangeChecksTheOldOneAndTheRepeat()
        Dim key As String = ResourceLookup.GetString(6972)
        Try
            Application2.AppState.SaveStoredPassword(Application2.AppState.der("old", key))
            StartTests.FromMenu(Of App.Ui6.BorderlessForm)(Function(window) window.ChangePasswordMenuItem, Sub(dialog)
                dialog.MyTextBox3.Text = "wrong"
                dialog.MyTextBox1.Text = "new1"
                dialog.MyTextBox2.Text = "new1"
                Assert.Equal(ResourceLookup.GetString(71852), MessageOf(AddressOf dialog.Button1.PerformClick))
                dialog.MyTextBox3.Text = "old"
                dialog.MyTextBox2.Text = "new2"
                Assert.Equal(ResourceLookup.GetString(71832), MessageOf(AddressOf dialog.Button1.PerformClick))
                dialog.MyTextBox2.Text = "new1"
                Assert.Equal(ResourceLookup.GetString(71814), MessageOf(AddressOf dialog.Button1.PerformClick))
            End Sub)
            Assert.Equal("new1", Application2.AppState.des(Application2.AppState.GetStoredPassword(), key))
        Finally
            IO.File.Delete(Application2.AppState.IniFilePath)
        End Try
    End Sub

    <Fact>
    Public Sub ThemeFolderIsKeptInTheSettingsAndMissingColoursFallBack()
        Try
            Dim theme As New App.ThemeLoader()
            theme.SetFilePath("blue")
            Assert.Equal("blue", New App.ThemeLoader().GetFilePath())
            Assert.Equal(Color.FromArgb(249, 252, 252), theme.GetColor(1))
            Assert.Null(theme.GetImage(2))
        Finally
            IO.File.Delete(Application2.AppState.IniFilePath)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageLevelIsKeptInTheSettings()
        Try
            Dim table As New Localization.ResourceTable()
            table.Level = 2
            Assert.Equal(ResourceLookup.GetString(8628), table(1))
            Assert.Equal(2, New Localization.ResourceTable().Level)
        Finally
            IO.File.Delete(Application2.AppState.IniFilePath)
        End Try
    End Sub

End Class
