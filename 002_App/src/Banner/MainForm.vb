' Builds a form whose two image buttons react to each state change: one shows a modal help dialog,
' the other starts whatever resource string 8316 names.
Namespace Banner
Partial Class MainForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' PrepareInstance runs before InitializeComponent, so it sees the form before any control
        ' exists.
        PrepareInstance(Me)
        InitializeComponent()
    End Sub

    Private Sub PngButtonLable1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable1.StateChanged
        Dim f As New Global.App.Forms11.HelpDialog
        f.ShowDialog()
    End Sub

    Private Sub PngButtonLable2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable2.StateChanged
        System.Diagnostics.Process.Start(Global.Localization3.ResourceLookup.GetString(8316))
    End Sub


End Class
End Namespace
