' A ComboBox that adds a grey hint text shown while the box is empty and unfocused, keystroke
' filtering chosen by TextDataType, optional autocomplete from its own items, and an optional
' right-click menu whose items send editing keystrokes. The hint follows a cycle: HandleCreated
' writes it in, GotFocus clears it, and LostFocus puts it back when the box was left empty. The OK
' flag records whether the user left text behind, so GotFocus knows whether the shown text is the
' hint. For IP-address input, KeyPress builds the text as it would look after the key and asks
' CheckIsVaildIpAddress whether to accept it. Setting ShowCustomContextMenu calls SetCan, which
' fills the menu, wires its handlers and attaches it to the control, or detaches it all again.
Imports System.ComponentModel
Namespace App.Combo
''' <summary>
''' 特定用法的ComboBox
''' </summary>
Partial Friend Class SuggestComboBox
    Inherits System.Windows.Forms.ComboBox

#Region "新增属性"
    ''' <summary>
    ''' Backs ShowHint; the HandleCreated, GotFocus and LostFocus handlers do nothing while it is
    ''' False.
    ''' </summary>
    Private bTipText As Boolean = False
    Private pTipText As String = ""
    ''' <summary>
    ''' Starts True and is set True again in HandleCreated; the hint handlers act only while it is
    ''' True.
    ''' </summary>
    Private EnteringText As Boolean = True
    '输入完成
    Private OK As Boolean = False
    ''' <summary>
    ''' Defaults to vbString, under which KeyPress lets every key through; the other kinds restrict
    ''' what can be typed.
    ''' </summary>
    Private nType As TextKind = TextKind.vbString
    ''' <summary>
    ''' One menu instance is reused. SetCan refills it on each enable and attaches it to the control
    ''' only while ShowCustomContextMenu is True.
    ''' </summary>
    Private m_cmenu As New System.Windows.Forms.ContextMenuStrip
    Private _CanUseCustomContextMenu As Boolean = False
    Private bAutoCompleteMatch As Boolean = False

    Private m_cmnuText As New System.Windows.Forms.ToolStripMenuItem With {.Name = "", .Text = ""}
    Private m_cmenu_Cuting As New System.Windows.Forms.ToolStripMenuItem With {.Name = "", .Text = ""}
    Private m_cmenu_Copy As New System.Windows.Forms.ToolStripMenuItem With {.Name = "", .Text = ""}
    Private m_cmenu_Paste As New System.Windows.Forms.ToolStripMenuItem With {.Name = "", .Text = ""}
    Private m_cmenu_Delete As New System.Windows.Forms.ToolStripMenuItem With {.Name = "", .Text = ""}
    ''' <summary>
    ''' 是否显示自定义的右键菜单
    ''' </summary>
    <Description("是否显示自定义的右键菜单.")> _
    <Category("MyCustomize")> _
    <DefaultValue(False)> _
    Public Property ShowCustomContextMenu As Boolean
        Get
            Return _CanUseCustomContextMenu
        End Get
        Set(ByVal value As Boolean)
            ' SetCan runs only on a real change, so each enable adds one Click handler per item
            ' and the next disable removes it. Setting True twice in a row would otherwise attach
            ' the handlers twice, and each click would then send its keys twice.
            If _CanUseCustomContextMenu <> value Then
                _CanUseCustomContextMenu = value
                '检查显示或隐藏右键菜单
                Call Me.SetCan(_CanUseCustomContextMenu)
            End If
        End Set
    End Property
    ''' <summary>
    ''' 是否显示自定义的查询下拉列表
    ''' </summary>
    <Category("MyCustomize")> _
    <DefaultValue(False)> _
    <Description("是否显示自定义的查询下拉列表.")> _
    Public Property ShowCustomDropDown As Boolean
        Get
            Return bAutoCompleteMatch
        End Get
        Set(ByVal value As Boolean)
            If bAutoCompleteMatch <> value Then
                bAutoCompleteMatch = value
                ' SuggestAppend with ListItems suggests matches from the Items collection while
                ' typing and appends the rest of the best match.
                If bAutoCompleteMatch Then
                    Me.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    Me.AutoCompleteSource = AutoCompleteSource.ListItems
                Else
                    ' Both are reset so that no autocomplete remains active once the option is
                    ' off.
                    Me.AutoCompleteMode = AutoCompleteMode.None
                    Me.AutoCompleteSource = AutoCompleteSource.None
                End If
            End If
        End Set
    End Property

#End Region

#Region "属性定义"

    ''' <summary>
    ''' 文本数据类型
    ''' </summary>
    <Browsable(True)> _
    <DefaultValue(1)> _
    <Category("MyCustomize")> _
    <Description("文本数据类型.")> _
    Public Property TextDataType As TextKind
        Get
            Return nType
        End Get
        Set(ByVal value As TextKind)
            ' Existing text is not rechecked; only keys typed after the change are filtered by the
            ' new kind.
            nType = value
        End Set
    End Property
    ''' <summary>
    ''' 提示文本
    ''' </summary>
    <Category("MyCustomize")> _
    <DefaultValue(0)> _
    <Description("提示文本.")> _
    Public Property HintText() As String
        Get
            Return pTipText
        End Get
        Set(ByVal value As String)
            ' A new hint is not shown at once if the handle already exists; it appears the next
            ' time the box loses focus while empty.
            pTipText = value
        End Set
    End Property

    ''' <summary>
    ''' 提示文本开关
    ''' </summary>
    <DefaultValue(False)> _
    <Description("提示文本开关.")> _
    <Category("MyCustomize")> _
    Public Property ShowHint() As Boolean
        Get
            Return bTipText
        End Get
        Set(ByVal value As Boolean)
            bTipText = value
        End Set
    End Property


#End Region

#Region "重载事件"
    ''' <summary>
    ''' 获得焦点
    ''' </summary>
    Private Sub comboBox_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' The hint is cleared on focus only while OK is False and the box still shows the hint
        ' rather than entered text.
        If bTipText Then
            If EnteringText Then
                If Not OK Then
                    If Me.Text = pTipText Then Me.Text = ""
                    ' The normal colour is restored even when the text was kept, undoing the
                    ' Silver set by HandleCreated or LostFocus.
                    Me.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' 失去焦点
    ''' </summary>
    Private Sub comboBox_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        If bTipText Then
            If EnteringText Then
                ' For example, with HintText "Name", leaving the box empty writes "Name" in Silver
                ' and sets OK False, so the next GotFocus clears it. Leaving any text sets OK
                ' True, so that text is kept on the next focus.
                If Len(Me.Text) > 0 Then
                    OK = True
                Else
                    OK = False
                    Me.Text = pTipText
                    Me.ForeColor = Color.Silver
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' 显示提示文本
    ''' </summary>
    Private Sub comboBox_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ' This runs when the window handle is created, so ShowHint and HintText must be set before
        ' that for the first hint to appear.
        If bTipText Then
            If Len(pTipText) > 0 Then
                Me.Text = pTipText
                Me.ForeColor = Color.Silver
                EnteringText = True
            Else
                Me.Text = Me.Text
                Me.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' 输入控制
    ''' </summary>
    Private Sub SuggestComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Setting e.Handled to True discards the typed character; leaving it False lets the key
        ' through.
        Select Case TextDataType
            Case TextKind.vbString '文本

            Case TextKind.vbInteger '整数
                ' Digits and Backspace go through the inner rules. Any other letter, punctuation,
                ' separator, symbol or whitespace falls to the ElseIf and is rejected. Keys
                ' matching neither test keep the Handled value they arrived with.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "" Then
                    If e.KeyChar = "" And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." And InStr(Me.Text, ".", CompareMethod.Binary) > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = "" Or Me.Text = "") And e.KeyChar = "" Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If
            Case TextKind.vbMoney '金额
                ' Money input also allows a dot, but only one, and never as the first character.
                ' For example, "12" plus "." is accepted, while "12.5" plus "." and an empty box
                ' plus "." are rejected. The checks look at the whole Text, not the selection.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "." Or e.KeyChar = "" Then
                    If e.KeyChar = "" And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." And InStr(Me.Text, ".", CompareMethod.Binary) > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = "" Or Me.Text = "") And e.KeyChar = "" Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If
            Case TextKind.vbIpAddress 'IP地址
                Dim ipText As String = Me.Text
                ' The key replaces the current selection in a copy of the text. For example,
                ' "192.16" with the caret at the end and key "8" gives "192.168", which is then
                ' validated before the real text changes.
                ipText = ipText.Remove(Me.SelectionStart, Me.SelectionLength).Insert(Me.SelectionStart, e.KeyChar.ToString())
                ' If the resulting text is not a valid partial address, every printable key is
                ' rejected. Otherwise digits, Backspace and a dot pass the rules below.
                If Not CheckIsVaildIpAddress(ipText) Then
                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "." Then
                    ' A dot is refused while the box is empty, so an address cannot begin with a
                    ' separator.
                    If e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf Me.Text = "" And e.KeyChar = "" Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' These Click handlers are attached and removed only by SetCan.
    ''' </summary>
    Private Sub CustomContextmenu_Text(sender As Object, e As EventArgs)
        System.Windows.Forms.SendKeys.Send("")
    End Sub

    ''' <summary>
    ''' Each editing command works by sending the matching shortcut, such as Ctrl+X here, through
    ''' SendKeys to whichever control has focus, and relies on the combo's edit box to handle it.
    ''' </summary>
    Private Sub CustomContextmenu_Cutting(sender As Object, e As EventArgs)
        '剪切
        System.Windows.Forms.SendKeys.Send("^x")
    End Sub

    Private Sub CustomContextmenu_Copy(sender As Object, e As EventArgs)
        '复制
        System.Windows.Forms.SendKeys.Send("^c")
    End Sub

    Private Sub CustomContextmenu_Paste(sender As Object, e As EventArgs)
        '粘贴
        System.Windows.Forms.SendKeys.Send("^v")
    End Sub

    Private Sub CustomContextmenu_Delete(sender As Object, e As EventArgs)
        '删除
        System.Windows.Forms.SendKeys.Send("{DEL}")
    End Sub
#End Region


#Region "成员方法"
    ''' <summary>
    ''' 设置是否可自定义右键菜单
    ''' </summary>
    ''' <param name="b">是否显示自定义右键菜单</param>
    Private Sub SetCan(ByVal b As Boolean)
        If b = True Then
            ' Clearing first keeps the items from being added a second time when the menu is
            ' re-enabled after being disabled.
            Me.m_cmenu.Items.Clear()
            AddHandler Me.m_cmnuText.Click, AddressOf CustomContextmenu_Text
            Me.m_cmenu.Items.Add(Me.m_cmnuText)
            AddHandler Me.m_cmenu_Cuting.Click, AddressOf CustomContextmenu_Cutting
            Me.m_cmenu.Items.Add(Me.m_cmenu_Cuting)
            AddHandler Me.m_cmenu_Copy.Click, AddressOf CustomContextmenu_Copy
            Me.m_cmenu.Items.Add(Me.m_cmenu_Copy)
            AddHandler Me.m_cmenu_Paste.Click, AddressOf CustomContextmenu_Paste
            Me.m_cmenu.Items.Add(Me.m_cmenu_Paste)
            AddHandler Me.m_cmenu_Delete.Click, AddressOf CustomContextmenu_Delete
            Me.m_cmenu.Items.Add(Me.m_cmenu_Delete)
            ' Once this is assigned, a right-click shows this menu in place of the default edit
            ' menu.
            Me.ContextMenuStrip = Me.m_cmenu
        Else    '取消右键菜单
            ' Each RemoveHandler undoes the one AddHandler made by the matching enable. The items
            ' stay in m_cmenu, and only the menu's link to the control is dropped.
            RemoveHandler Me.m_cmnuText.Click, AddressOf CustomContextmenu_Text
            RemoveHandler Me.m_cmenu_Cuting.Click, AddressOf CustomContextmenu_Cutting
            RemoveHandler Me.m_cmenu_Copy.Click, AddressOf CustomContextmenu_Copy
            RemoveHandler Me.m_cmenu_Paste.Click, AddressOf CustomContextmenu_Paste
            RemoveHandler Me.m_cmenu_Delete.Click, AddressOf CustomContextmenu_Delete
            Me.ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 验证IP地址
    ''' </summary>
    ''' <param name="IpAddress">IP地址文本</param>
    Private Function CheckIsVaildIpAddress(ByVal IpAddress As String) As Boolean
        ' The result starts as True, and only the early Returns in the loop produce False.
        CheckIsVaildIpAddress = True
        If IpAddress = "" Then
            Return True
        Else
            ' Splitting on the dot gives one part per octet, so "1.2.3.4.5" yields five parts and
            ' is refused.
            Dim stringArray() As String = IpAddress.Split(CChar("."))
            If stringArray.Length > 4 Then
                Return False
            End If

            For i As Integer = 0 To stringArray.Length - 1
                ' Val converts each part, so "300" exceeds 255 and fails. An empty part passes
                ' only when it is not first and follows a non-empty part. So "192." passes,
                ' letting a trailing dot be typed, while ".1" and "1.." fail.
                If stringArray(i) = "" Or Val(stringArray(i)) > 255 Then
                    If Val(stringArray(i)) > 255 Then
                        Return False
                    ElseIf i > 0 Then
                        If stringArray(i - 1) = "" Then
                            Return False
                        End If
                    Else
                        Return False
                    End If
                End If
            Next
        End If
    End Function


#End Region

End Class

End Namespace
