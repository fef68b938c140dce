' Fills this dialog's controls from a TimingState record when it is built, filters the keys typed
' into TextBox7, and closes the form from either close button. Shared helpers return localized
' strings and bitmaps, and set images, text, colour and an integer on PngButton controls. Object
' arguments are cast to Image when they are assigned.
Namespace App.Dialogs2
Partial Friend Class RecordEditForm
    Inherits App.Forms9.SkinForm

    Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits, backspace (ChrW(8)) and the character from resource 24754 pass this check;
        ' every other key is swallowed.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754)) Then
            e.Handled = True
        ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox7.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
            e.Handled = True
        ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            ' It is also refused as the first character: typing it into an empty box is blocked,
            ' but typing '5' and then it is allowed.
            If Len(TextBox7.Text) > 0 Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        ElseIf TextBox7.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    Public Sub New(ByVal record As App.Models.TimingState)
        MyBase.New()
        RegisterWeakReference(Me)
        InitializeComponent()
        ' The handler is attached after InitializeComponent because TextBox7 is created there.
        AddHandler TextBox7.KeyPress, AddressOf HandleKeyPress
        With record
            ' TextBox1, TextBox2 and TextBox18 are assigned through Value rather than Text, and
            ' receive the three captured values.
            TextBox1.Value = .FirstCapturedAt
            TextBox2.Value = .SecondCapturedAt
            TextBox3.Text = .Caption
            TextBox4.Text = .Subtitle
            TextBox5.Text = .Header
            ' The two scores are converted with CStr. Only TextBox7, which holds ScoreTwo, gets
            ' the key filter.
            TextBox6.Text = CStr(.ScoreOne)
            TextBox7.Text = CStr(.ScoreTwo)
            TextBox8.Text = .Prefix
            TextBox9.Text = .Suffix
            TextBox10.Text = .Placeholder
            TextBox11.Text = .Hint
            TextBox12.Text = .Notes
            TextBox13.Text = .Title
            TextBox14.Text = .Heading
            TextBox15.Text = .Description
            TextBox16.Text = .Comment
            TextBox17.Text = .ResourceValueA
            TextBox18.Value = .ThirdCapturedAt
            TextBox19.Text = .Summary
            TextBox20.Text = .Remark
            TextBox21.Text = .Footer
            TextBox22.Text = .Tooltip
            TextBox23.Text = .Tag
        End With
    End Sub

    ''' <summary>
    ''' Both Button1 and PngButton1 only close the form; nothing here writes the edited fields back
    ''' to the record.
    ''' </summary>
    Private Sub CloseDetails(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click, PngButton1.Click
        Me.Close()
    End Sub

    Friend Shared Function LookupItem(ByVal id As Integer) As Object
        Return Localization3.ResourceLookup.GetString(id)
    End Function

    Friend Shared Function GetDefaultBackground() As Object
        Return Localization2.LocalizedResources.Background2
    End Function

    Friend Shared Function GetFirstAppResource() As Object
        Return Localization2.LocalizedResources.ResourceBitmap17()
    End Function

    Friend Shared Function GetSecondAppResource() As Object
        Return Localization2.LocalizedResources.ResourceBitmap19()
    End Function

    Friend Shared Function GetThirdAppResource() As Object
        Return Localization2.LocalizedResources.ResourceBitmap18()
    End Function

    ''' <summary>
    ''' Despite its name, this sets buttonDownImage. DirectCast throws if value is not an Image.
    ''' </summary>
    Friend Shared Sub SetImageButtonImage(ByVal target As Buttons.PngButton, ByVal value As Object)
        target.buttonDownImage = DirectCast(value, System.Drawing.Image)
    End Sub

    Friend Shared Sub SetImageButtonText(ByVal target As Buttons.PngButton, ByVal value As String)
        target.buttonText = value
    End Sub

    ''' <summary>
    ''' Sets buttonEnterImage, with the same Image cast.
    ''' </summary>
    Friend Shared Sub SetImageButtonOverlayImage(ByVal target As Buttons.PngButton, ByVal value As Object)
        target.buttonEnterImage = DirectCast(value, System.Drawing.Image)
    End Sub

    Friend Shared Sub SetImageButtonIndex(ByVal target As Buttons.PngButton, ByVal value As Integer)
        ' Writes the integer straight to buttonTransparent.
        target.buttonTransparent = value
    End Sub

    Friend Shared Sub SetImageButtonColor(ByVal target As Buttons.PngButton, ByVal value As System.Drawing.Color)
        target.buttonBackColor = value
    End Sub

    Friend Shared Sub SetImageButtonHoverImage(ByVal target As Buttons.PngButton, ByVal value As Object)
        ' Sets buttonNormalImage, not a hover image.
        target.buttonNormalImage = DirectCast(value, System.Drawing.Image)
    End Sub
End Class
End Namespace
