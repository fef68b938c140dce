' Extends TextBox with three optional behaviours: a silver hint shown while the box is empty, a
' five-item context menu whose items send key sequences, and per-keystroke filtering chosen by
' DataType. The hint runs through handle creation, GotFocus and LostFocus, which share _showHint,
' _hintEnabled and _hasText; the hint first appears at handle creation or, failing that, at the
' next LostFocus. The menu items are built once in the constructor and attached or detached by
' UpdateContextMenu when ShowContextMenu changes. KeyPress refuses keys by setting e.Handled,
' calling ValidateText for the IP address mode.
Imports System.ComponentModel
Imports Localization3

Namespace TextControls
Partial Friend Class ContextTextBox
    Inherits TextBox

    ''' <summary>
    ''' Master switch tested first by all three hint handlers; when False they change nothing.
    ''' </summary>
    Private _showHint As Boolean
    Private _hintText As String
    ''' <summary>
    ''' Starts True in the constructor, so the focus handlers act even when handle creation did not
    ''' show the hint.
    ''' </summary>
    Private _hintEnabled As Boolean
    ''' <summary>
    ''' Records whether the box held real text at the last LostFocus or handle creation; typing does
    ''' not update it, and GotFocus clears the box only while it is False.
    ''' </summary>
    Private _hasText As Boolean
    Private _dataType As TextDataType
    ''' <summary>
    ''' Built once in New; UpdateContextMenu refills its items and assigns or removes it as the
    ''' box's ContextMenuStrip.
    ''' </summary>
    Private _contextMenu As ContextMenuStrip
    Private _showContextMenu As Boolean
    Private _menuItem1 As ToolStripMenuItem
    Private _menuItem2 As ToolStripMenuItem
    Private _menuItem3 As ToolStripMenuItem
    Private _menuItem4 As ToolStripMenuItem
    Private _menuItem5 As ToolStripMenuItem

#Region " 自定义属性 "

    <Description("是否显示自定义的右键菜单.")> _
    <Category("MyCustomize")> _
    <DefaultValue(False)> _
    Public Property ShowContextMenu As Boolean
        Get
            Return _showContextMenu
        End Get
        Set(value As Boolean)
            ' Comparing first keeps each Click handler subscribed once; enabling twice in a row
            ' would otherwise attach the handlers again and send each key sequence twice per
            ' click.
            If _showContextMenu <> value Then

                _showContextMenu = value

                UpdateContextMenu(_showContextMenu)

            End If
        End Set
    End Property
    <Category("MyCustomize")> _
    <Description("提示文本.")> _
    <DefaultValue(0)> _
    Public Property HintText As String
        Get
            Return _hintText
        End Get
        Set(value As String)
            _hintText = value
        End Set
    End Property

    <Description("提示文本开关.")> _
    <Category("MyCustomize")> _
    <DefaultValue(False)> _
    Public Property ShowHint As Boolean
        Get
            Return _showHint
        End Get
        Set(value As Boolean)
            _showHint = value
        End Set
    End Property

    <Browsable(True)> _
    <Category("MyCustomize")> _
    <Description("文本数据类型.")> _
    <DefaultValue(1)> _
    Public Property DataType As TextDataType
        Get
            Return _dataType
        End Get
        Set(value As TextDataType)
            _dataType = value
        End Set
    End Property

    Private Sub ContextTextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus

        ' Clears the hint on entry so the user types into an empty black box; skipped when
        ' _hasText says the content is real.
        If _showHint = True Then

            If _hintEnabled = True Then

                If _hasText = False Then

                    Me.Text = ""
                    Me.ForeColor = Color.Black

                End If

            End If

        End If
    End Sub

    Private Sub ContextTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus

        If _showHint = True Then

            If _hintEnabled = True Then

                ' Any text on leaving counts as real, even text equal to the hint; an empty box
                ' gets the hint back in silver.
                If Len(Me.Text) > 0 Then

                    _hasText = True

                Else

                    _hasText = False
                    Me.Text = _hintText
                    Me.ForeColor = Color.Silver

                End If

            End If

        End If

    End Sub

    Private Sub ContextTextBox_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleCreated

        If _showHint = True Then

            ' Shows the hint when there is hint text and the box is empty or still holds the hint.
            ' Example: HintText "Search" and Text "" give a silver "Search" with _hintEnabled
            ' True.
            If Len(_hintText) > 0 And (Len(Me.Text) = 0 Or (_hasText = False And Me.Text = _hintText)) Then

                Me.Text = _hintText
                Me.ForeColor = Color.Silver

                _hintEnabled = True

            Else

                Me.Text = Me.Text
                Me.ForeColor = Color.Black
                _hasText = Len(Me.Text) > 0

            End If

        End If

    End Sub

    ''' <summary>
    ''' Disabling unsubscribes the handlers and detaches the strip but leaves the items in
    ''' _contextMenu; enabling clears and re-adds all five, so the menu order is always item1 to
    ''' item5.
    ''' </summary>
    Private Sub UpdateContextMenu(ByVal enabled As Boolean)

        If enabled = False Then

            RemoveHandler _menuItem1.Click, AddressOf MenuItem1_Click

            RemoveHandler _menuItem2.Click, AddressOf MenuItem2_Click

            RemoveHandler _menuItem3.Click, AddressOf MenuItem3_Click

            RemoveHandler _menuItem4.Click, AddressOf MenuItem4_Click

            RemoveHandler _menuItem5.Click, AddressOf MenuItem5_Click

            Me.ContextMenuStrip = Nothing

        Else

            Me._contextMenu.Items.Clear()

            AddHandler _menuItem1.Click, AddressOf MenuItem1_Click
            Me._contextMenu.Items.Add(_menuItem1)

            AddHandler _menuItem2.Click, AddressOf MenuItem2_Click
            Me._contextMenu.Items.Add(_menuItem2)

            AddHandler _menuItem3.Click, AddressOf MenuItem3_Click
            Me._contextMenu.Items.Add(_menuItem3)

            AddHandler _menuItem4.Click, AddressOf MenuItem4_Click
            Me._contextMenu.Items.Add(_menuItem4)

            AddHandler _menuItem5.Click, AddressOf MenuItem5_Click
            Me._contextMenu.Items.Add(_menuItem5)

            Me.ContextMenuStrip = _contextMenu

        End If
    End Sub

    ''' <summary>
    ''' Item names and captions come from ResourceLookup by numeric key; the menu is not attached
    ''' until ShowContextMenu becomes True.
    ''' </summary>
    Public Sub New()
        PrepareInstance(Me)

        _showHint = False
        _hintText = ""
        _hintEnabled = True
        _hasText = False
        _dataType = TextDataType.General
        _contextMenu = New ContextMenuStrip
        _showContextMenu = False

        _menuItem1 = New ToolStripMenuItem
        _menuItem1.Name = ResourceLookup.GetString(71112)
        _menuItem1.Text = ResourceLookup.GetString(23426)

        _menuItem2 = New ToolStripMenuItem
        _menuItem2.Name = ResourceLookup.GetString(27042)
        _menuItem2.Text = ResourceLookup.GetString(8580)

        _menuItem3 = New ToolStripMenuItem
        _menuItem3.Name = ResourceLookup.GetString(27084)
        _menuItem3.Text = ResourceLookup.GetString(8532)

        _menuItem4 = New ToolStripMenuItem
        _menuItem4.Name = ResourceLookup.GetString(58810)
        _menuItem4.Text = ResourceLookup.GetString(23608)

        _menuItem5 = New ToolStripMenuItem
        _menuItem5.Name = ResourceLookup.GetString(25408)
        _menuItem5.Text = ResourceLookup.GetString(11082)
    End Sub

    ''' <summary>
    ''' Each click handler passes a key sequence fetched from ResourceLookup to SendKeys, so it acts
    ''' on the control holding keyboard focus.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(ResourceLookup.GetString(23744))
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(ResourceLookup.GetString(23752))
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(ResourceLookup.GetString(23760))
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(ResourceLookup.GetString(23768))
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(ResourceLookup.GetString(23776))
    End Sub
#End Region

    Private Sub ContextTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Dim newText As String

        ' General applies no filter; the other modes refuse a key by setting e.Handled to True.
        Select Case Me.DataType
            Case TextDataType.General

            Case TextDataType.WholeNumber '整数
                ' Accepted keys are digits, backspace and the character with lookup key 71154.
                ' That character is refused once the box has any text, so it can only lead; the
                ' test uses the whole text length, not the selection.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = ResourceLookup.GetString(71154) Then

                    If e.KeyChar = ResourceLookup.GetString(71154) And Me.Text.Length > 0 Then

                        e.Handled = True

                    ElseIf e.KeyChar = ResourceLookup.GetString(24754) And InStr(Me.Text, ResourceLookup.GetString(24754)) > 0 Then

                        e.Handled = True

                    ElseIf e.KeyChar = ResourceLookup.GetString(24754) Then

                        If Me.Text.Length > 0 Then

                            e.Handled = False

                        Else

                            e.Handled = True

                        End If

                    ElseIf (Me.Text = ResourceLookup.GetString(4322) Or Me.Text = ResourceLookup.GetString(71160)) And e.KeyChar = ResourceLookup.GetString(4322) Then

                        ' A key equal to lookup 4322 is refused when the whole text already equals
                        ' the string from 4322 or from 71160.
                        e.Handled = True

                    Else

                        e.Handled = False

                    End If

                Else

                    ' Any other printable or whitespace key is swallowed; control characters
                    ' outside these categories pass through.
                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then

                        e.Handled = True

                    End If

                End If
            Case TextDataType.DecimalNumber '小数
                ' Same rules as WholeNumber, but the outer test also admits the character from
                ' lookup 24754; it is refused when the text already contains it or is empty.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = ResourceLookup.GetString(24754) Or e.KeyChar = ResourceLookup.GetString(71154) Then

                    If e.KeyChar = ResourceLookup.GetString(71154) And Me.Text.Length > 0 Then

                        e.Handled = True

                    ElseIf e.KeyChar = ResourceLookup.GetString(24754) And InStr(Me.Text, ResourceLookup.GetString(24754)) > 0 Then

                        e.Handled = True

                    ElseIf e.KeyChar = ResourceLookup.GetString(24754) Then

                        If Me.Text.Length > 0 Then

                            e.Handled = False

                        Else

                            e.Handled = True

                        End If

                    ElseIf (Me.Text = ResourceLookup.GetString(4322) Or Me.Text = ResourceLookup.GetString(71160)) And e.KeyChar = ResourceLookup.GetString(4322) Then

                        e.Handled = True

                    Else

                        e.Handled = False

                    End If

                Else

                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then

                        e.Handled = True

                    End If

                End If
            Case TextDataType.IPAddress
                ' Builds the prospective text. Example: Text "19" with the caret at 2 and no
                ' selection plus key "2" gives "192"; "1.1" fully selected plus key "8" gives "8".
                newText = Me.Text
                newText = newText.Remove(Me.SelectionStart, Me.SelectionLength).Insert(Me.SelectionStart, e.KeyChar.ToString())

                ' The check judges the text as it will be after the key replaces the selection at
                ' the caret. A False result blocks printable keys; backspace and other control
                ' characters still get through.
                If Not ValidateText(newText) Then

                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then

                        e.Handled = True

                    End If

                Else

                    ' Once the prospective text passes, digits and backspace get through, the
                    ' 24754 character is refused only on an empty box, and a key equal to lookup
                    ' 4322 is refused when the text is exactly that string.
                    If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = ResourceLookup.GetString(24754) Then

                        If e.KeyChar = ResourceLookup.GetString(24754) Then

                            If Me.Text.Length > 0 Then

                                e.Handled = False

                            Else

                                e.Handled = True

                            End If

                        Else

                            If Me.Text = ResourceLookup.GetString(4322) And e.KeyChar = ResourceLookup.GetString(4322) Then

                                e.Handled = True

                            Else

                                e.Handled = False

                            End If

                        End If

                    Else

                        If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then

                            e.Handled = True

                        End If

                    End If

                End If
        End Select
    End Sub

    Private Function ValidateText(ByVal value As String) As Boolean

        Dim result As Boolean
        Dim parts() As String
        Dim index As Integer

        result = True

        If value = "" Then

            result = True

        Else

            parts = value.Split(New Char() {"."c})

            If parts.Length > 4 Then

                result = False

            Else

                For index = 0 To parts.Length - 1

                    ' Val reads only a leading number, so a part is judged by its numeric prefix
                    ' and letters alone count as 0.
                    If parts(index) = "" Or Val(parts(index)) > 255 Then

                        If Val(parts(index)) > 255 Then

                            result = False

                            Exit For

                        ElseIf index > 0 Then

                            ' An empty part after the first fails only when the previous part is
                            ' also empty, so a single trailing dot still validates while typing.
                            If parts(index - 1) = "" Then

                                result = False

                                Exit For

                            End If

                        Else

                            ' An empty first part means the text starts with a dot.
                            result = False

                            Exit For

                        End If

                    End If

                Next

            End If

        End If

        Return result

    End Function
End Class
End Namespace
