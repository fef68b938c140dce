' Filters keystrokes in several text boxes and runs a background scan whose results fill a list.
' Three KeyPress handlers share one rule set for numeric boxes, each applied to its own text box.
' Pressing Enter in TextBox2 with non-blank text locks that box, resets and shows MyProgress1, and
' starts the worker from GetInternalValue(Me). OnScanWorkerCompleted fills ListView1 from _items,
' writes totals to labels, hides the progress control and unlocks TextBox2.
Imports System.ComponentModel
Imports Metrics

Namespace App.DataEntry
Partial Friend Class ReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the string from ResolveResource(23776) to SendKeystrokes and ignores the event
    ''' arguments.
    ''' </summary>
    Private Sub ShowStatusText(e As Object, o As EventArgs)
        SendKeystrokes(ResolveResource(23776))
    End Sub

#Region "数字输入框"

    ''' <summary>
    ''' Keeps TextBox3 numeric by accepting only digits, backspace (ChrW(8)) and the separator from
    ''' ResolveResource(24754). A separator is refused when the box already holds one or is still
    ''' empty, so typing cannot put one first or add a second. For example, with text "12" the first
    ''' separator is accepted and the next is refused. A key equal to ResolveResource(4322) is
    ''' refused only when the whole text already equals that string. Handled = True drops the
    ''' character.
    ''' </summary>
    Private Sub FilterListKeyPress(e As Object, o As KeyPressEventArgs)
        Dim isValid As Boolean
        Dim matches As Boolean
        isValid = Char.IsDigit(o.KeyChar) Or o.KeyChar = ChrW(8) Or CStr(o.KeyChar) = ResolveResource(24754)
        If isValid Then
            matches = CStr(o.KeyChar) = ResolveResource(24754) And InStr(TextBox3.Text, ResolveResource(24754), CompareMethod.Binary) > 0
            If matches Then
                o.Handled = True
            Else
                matches = CStr(o.KeyChar) = ResolveResource(24754)
                If matches Then
                    isValid = Len(TextBox3.Text) > 0
                    If isValid Then
                        o.Handled = False
                    Else
                        o.Handled = True
                    End If
                Else
                    matches = TextBox3.Text = ResolveResource(4322) And CStr(o.KeyChar) = ResolveResource(4322)
                    If matches Then
                        o.Handled = True
                    Else
                        o.Handled = False
                    End If
                End If
            End If
        Else
            o.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rules as FilterListKeyPress, checked against TextBox4; a change to one of the three
    ''' handlers has to be repeated in the others.
    ''' </summary>
    Private Sub FilterEditKeyPress(e As Object, o As KeyPressEventArgs)
        Dim isValid As Boolean
        Dim matches As Boolean
        isValid = Char.IsDigit(o.KeyChar) Or o.KeyChar = ChrW(8) Or CStr(o.KeyChar) = ResolveResource(24754)
        If isValid Then
            matches = CStr(o.KeyChar) = ResolveResource(24754) And InStr(TextBox4.Text, ResolveResource(24754), CompareMethod.Binary) > 0
            If matches Then
                o.Handled = True
            Else
                matches = CStr(o.KeyChar) = ResolveResource(24754)
                If matches Then
                    isValid = Len(TextBox4.Text) > 0
                    If isValid Then
                        o.Handled = False
                    Else
                        o.Handled = True
                    End If
                Else
                    matches = TextBox4.Text = ResolveResource(4322) And CStr(o.KeyChar) = ResolveResource(4322)
                    If matches Then
                        o.Handled = True
                    Else
                        o.Handled = False
                    End If
                End If
            End If
        Else
            o.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rules, checked against TextBox6.
    ''' </summary>
    Private Sub FilterSearchKeyPress(e As Object, o As KeyPressEventArgs)
        Dim isValid As Boolean
        Dim matches As Boolean
        isValid = Char.IsDigit(o.KeyChar) Or o.KeyChar = ChrW(8) Or CStr(o.KeyChar) = ResolveResource(24754)
        If isValid Then
            matches = CStr(o.KeyChar) = ResolveResource(24754) And InStr(TextBox6.Text, ResolveResource(24754), CompareMethod.Binary) > 0
            If matches Then
                o.Handled = True
            Else
                matches = CStr(o.KeyChar) = ResolveResource(24754)
                If matches Then
                    isValid = Len(TextBox6.Text) > 0
                    If isValid Then
                        o.Handled = False
                    Else
                        o.Handled = True
                    End If
                Else
                    matches = TextBox6.Text = ResolveResource(4322) And CStr(o.KeyChar) = ResolveResource(4322)
                    If matches Then
                        o.Handled = True
                    Else
                        o.Handled = False
                    End If
                End If
            End If
        Else
            o.Handled = True
        End If
    End Sub

#End Region

#Region "后台统计"

    ''' <summary>
    ''' Only Enter (vbCr) acts. It is marked handled even when the text is blank, so the carriage
    ''' return never reaches TextBox2. Trim makes whitespace-only text count as empty.
    ''' </summary>
    Private Sub FilterTextKeyPress(e As Object, o As KeyPressEventArgs)
        Dim proceed As Boolean
        proceed = o.KeyChar = vbCr
        If proceed Then
            o.Handled = True
            proceed = Not (Trim(TextBox2.Text) = "")
            If proceed Then
                ' Both worker flags are set on every Enter, before the busy check, so they are in
                ' place before StartWorkerAsync runs.
                SetWorkerReportsProgress(GetInternalValue(Me), True)
                SetWorkerSupportsCancellation(GetInternalValue(Me), True)
                ' If a run is already in progress, Enter does nothing, so the worker is never
                ' started twice. Disabling TextBox2 below also blocks input until the completion
                ' handler re-enables it.
                proceed = Not IsWorkerBusy(GetInternalValue(Me))
                If proceed Then
                    TextBox2.Enabled = False
                    InvokeSinkValue(MyProgress1, 0L)
                    InvokeSinkMessage(MyProgress1, ResolveResource(26188))
                    StartSink(MyProgress1)
                    MyProgress1.Visible = True
                    StartWorkerAsync(GetInternalValue(Me))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears ListView1 on every completion. When _hasPendingRows is False the list stays empty and
    ''' the total labels keep their old values.
    ''' </summary>
    Private Sub OnScanWorkerCompleted(e As Object, o As RunWorkerCompletedEventArgs)
        Dim total As Vector3
        ListView1.Items.Clear()
        If _hasPendingRows Then
            total = New Vector3
            ' _items must be an Object() whose elements are Strings, or the casts below throw. A
            ' click during DoEvents may replace _items, so the loop keeps the array it started on.
            Dim items As Object = _items
            For index As Long = 0 To UBound(items, 1)
                ' Pumping messages for each row keeps the form responsive while long lists are
                ' built.
                Application.DoEvents()
                Dim item As New ListViewItem(DirectCast(DirectCast(items, Object())(CInt(index)), String))
                Dim current As New Vector3
                current = DirectCast(LoadDataSetFor(DirectCast(items, Object())(CInt(index))), Vector3)
                item.SubItems.Add(CStr(current.X))
                item.SubItems.Add(CStr(current.Y))
                item.SubItems.Add(CStr(current.Z))
                ' The fourth column is Y minus Z for the row; for example, Y 10 and Z 4 show 6.
                ' The same difference of the sums goes into Label10.
                item.SubItems.Add(CStr(current.Y - current.Z))
                total.X = total.X + current.X
                total.Y = total.Y + current.Y
                total.Z = total.Z + current.Z
                ListView1.Items.Add(item)
            Next
            Label3.Text = CStr(total.X)
            Label5.Text = CStr(total.Y)
            Label7.Text = CStr(total.Z)
            Label10.Text = CStr(total.Y - total.Z)
        End If
        ' Any exception from setting the first column width, such as the grid having no columns,
        ' is swallowed so the cleanup below still runs.
        Try
            DataGridView1.Columns(0).Width = 50
        Catch ex As Exception
        End Try
        ' Undoes what FilterTextKeyPress set up before starting the worker.
        MyProgress1.Visible = False
        _isCanceled = True
        TextBox2.Enabled = True
    End Sub

#End Region

End Class
End Namespace
