Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Namespace App.Editor
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    '添加一个新的标签项
    Private Sub BuildSlots(ByVal sender As Object, ByVal e As EventArgs)
        Dim slot As Long = GetArrayUpperBound(_documentModel.dii, 1)
        ' Grow the list by one while keeping existing entries; every following line writes to the
        ' new entry at slot + 1.
        ReDim Preserve _documentModel.dii(slot + 1)
        ' Create the label first, because the lines below set its position, colour and size.
        _documentModel.dii(slot + 1).diq = New Global.Models.ResizableLabel()
        _documentModel.dii(slot + 1).[dim] = CStr(Global.Localization3.ResourceLookup.GetString(61902))
        _documentModel.dii(slot + 1).dip = True
        SetControlLeft(_documentModel.dii(slot + 1).diq, 2)
        SetControlTop(_documentModel.dii(slot + 1).diq, 2)
        _documentModel.dii(slot + 1).diq.BackColor = GetPinkColor()
        _documentModel.dii(slot + 1).diq.Size = New Size(100, 100)
        _documentModel.dii(slot + 1).diq.Text = CStr(Global.Localization3.ResourceLookup.GetString(61910))
        GetContentPanel(Me).Controls.Add(_documentModel.dii(slot + 1).diq)
        _documentModel.dii(slot + 1).diq.AutoSize = False
        ' Links the label back to this window.
        _documentModel.dii(slot + 1).diq._lateTarget = Me
    End Sub
End Class
End Namespace
