' Shared helpers that let other code reach MainForm's controls, image cards and routines, together
' with a routine that adds a new label item to the document. BuildSlots grows the item array held
' in _documentModel by one, fills in the new entry, and places that entry's label on the content
' panel returned by GetContentPanel. Most other members forward one call to a WinForms control, a
' dialog, an ImageCard or a form method. The import and export wrappers take their data as Object,
' so each call is resolved by late binding at run time, and a missing member fails only when it is
' called.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Namespace App.Editor
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    '添加一个新的标签项
    Private Sub BuildSlots(ByVal sender As Object, ByVal e As EventArgs)
        Dim slot As Long = GetArrayUpperBound(_documentModel.Items, 1)
        ' Preserve is needed because a plain ReDim would clear every existing item along with its
        ' label reference.
        ReDim Preserve _documentModel.Items(slot + 1)
        _documentModel.Items(slot + 1).Label = New Global.Models.ResizableLabel()
        ' The kind and the caption further down both come from ResourceLookup by fixed numeric
        ' ids, the same lookup that FetchResource wraps.
        _documentModel.Items(slot + 1).Kind = CStr(Global.Localization3.ResourceLookup.GetString(61902))
        _documentModel.Items(slot + 1).IsActive = True
        ' The new label starts at (2, 2) inside the content panel, with a pink fill and a fixed
        ' 100 by 100 size.
        SetControlLeft(_documentModel.Items(slot + 1).Label, 2)
        SetControlTop(_documentModel.Items(slot + 1).Label, 2)
        _documentModel.Items(slot + 1).Label.BackColor = GetPinkColor()
        _documentModel.Items(slot + 1).Label.Size = New Size(100, 100)
        _documentModel.Items(slot + 1).Label.Text = CStr(Global.Localization3.ResourceLookup.GetString(61910))
        ' The label is added to Panel4 through GetContentPanel, so its Left and Top set above are
        ' relative to that panel.
        GetContentPanel(Me).Controls.Add(_documentModel.Items(slot + 1).Label)
        ' With AutoSize off, the 100 by 100 size stays fixed and does not shrink or grow to fit
        ' the caption text.
        _documentModel.Items(slot + 1).Label.AutoSize = False
        ' Gives the label a reference back to this form.
        _documentModel.Items(slot + 1).Label._lateTarget = Me
    End Sub
    Friend Shared Function FetchResource(ByVal id As Integer) As String
        Return Global.Localization3.ResourceLookup.GetString(id)
    End Function
    ''' <summary>
    ''' The three image getters after this one also return Nothing, so any control that takes its
    ''' image from one of them is left with no image.
    ''' </summary>
    Friend Shared Function LoadImageCatalog() As Image
        Return Nothing
    End Function
    Friend Shared Function GetHostService() As Image
        Return Nothing
    End Function
    Friend Shared Function GetPreviewService() As Image
        Return Nothing
    End Function
    Friend Shared Function GetDefaultService() As Image
        Return Nothing
    End Function
    ''' <summary>
    ''' The ImageCard wrappers below forward one value each. Go by the setter they call, not by
    ''' their own name: SetThumbnailImage sets the hover image, SetBackgroundImage2 the third image,
    ''' SetSelectionImage the pressed image, and SetCanvasZoom the opacity.
    ''' </summary>
    Friend Shared Sub SetCanvasActive(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Boolean)
        card.SetIsSelected(value)
    End Sub
    Friend Shared Sub SetCanvasImage(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Image)
        card.SetPrimaryImage(value)
    End Sub
    Friend Shared Sub SetOverlayImage(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Image)
        card.SetSecondaryImage(value)
    End Sub
    Friend Shared Sub SetThumbnailImage(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Image)
        card.SetHoverImage(value)
    End Sub
    Friend Shared Sub SetBackgroundImage2(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Image)
        card.SetThirdImage(value)
    End Sub
    Friend Shared Sub SetSelectionImage(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Image)
        card.SetPressedImage(value)
    End Sub
    Friend Shared Sub SetCanvasTitle(ByVal card As Global.App.Imaging.ImageCard, ByVal value As String)
        card.SetCaption(value)
    End Sub
    Friend Shared Sub SetCanvasZoom(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Integer)
        card.SetOpacity(value)
    End Sub
    Friend Shared Sub SetCanvasColor(ByVal card As Global.App.Imaging.ImageCard, ByVal value As Color)
        card.SetTextColor(value)
    End Sub
    ''' <summary>
    ''' Returns the card's selection state through GetIsSelected.
    ''' </summary>
    Friend Shared Function IsSurfaceReady(ByVal card As Global.App.Imaging.ImageCard) As Boolean
        Return card.GetIsSelected()
    End Function
    ''' <summary>
    ''' The readers below each return one designer field of the given form. There is no
    ''' PngButtonLong4 reader.
    ''' </summary>
    Friend Shared Function ReadPngButtonLong1(ByVal form As MainForm) As Global.App.Imaging.ImageCard
        Return form.PngButtonLong1
    End Function
    Friend Shared Function ReadPngButtonLong2(ByVal form As MainForm) As Global.App.Imaging.ImageCard
        Return form.PngButtonLong2
    End Function
    Friend Shared Function ReadPngButtonLong3(ByVal form As MainForm) As Global.App.Imaging.ImageCard
        Return form.PngButtonLong3
    End Function
    Friend Shared Function ReadPngButtonLong5(ByVal form As MainForm) As Global.App.Imaging.ImageCard
        Return form.PngButtonLong5
    End Function
    Friend Shared Function ReadPngButtonLong6(ByVal form As MainForm) As Global.App.Imaging.ImageCard
        Return form.PngButtonLong6
    End Function
    Friend Shared Function ReadPngButtonLong7(ByVal form As MainForm) As Global.App.Imaging.ImageCard
        Return form.PngButtonLong7
    End Function
    Friend Shared Function ReadPngButtonLong8(ByVal form As MainForm) As Global.App.Imaging.ImageCard
        Return form.PngButtonLong8
    End Function
    ''' <summary>
    ''' Returns Panel4, the panel that BuildSlots adds new item labels to.
    ''' </summary>
    Friend Shared Function GetContentPanel(ByVal form As MainForm) As Panel
        Return form.Panel4
    End Function
    Friend Shared Function ReadPanel3(ByVal form As MainForm) As Panel
        Return form.Panel3
    End Function
    Friend Shared Function ReadLabel3(ByVal form As MainForm) As Label
        Return form.Label3
    End Function
    ''' <summary>
    ''' Returns Label4 from the given form.
    ''' </summary>
    Friend Shared Function GetCoordinateLabel(ByVal form As MainForm) As Label
        Return form.Label4
    End Function
    Friend Shared Function GetPropertyGrid(ByVal form As MainForm) As PropertyGrid
        Return form.PropertyGrid1
    End Function
    Friend Shared Function GetStatusStripLabel(ByVal form As MainForm) As ToolStripItem
        Return form.ToolStripStatusLabel1
    End Function
    ''' <summary>
    ''' Each Invoke wrapper calls one instance routine of the given form. InvokeClosePhase and
    ''' InvokeCleanup both end up in ResetRows.
    ''' </summary>
    Friend Shared Sub InvokeSurfaceReset(ByVal form As MainForm)
        form.CenterControls()
    End Sub
    Friend Shared Sub InvokeResetPhase(ByVal form As MainForm)
        form.ResetSelection()
    End Sub
    Friend Shared Sub InvokeRefreshView(ByVal form As MainForm)
        form.ClearPlaceholder()
    End Sub
    Friend Shared Sub InvokeClosePhase(ByVal form As MainForm)
        form.ResetRows()
    End Sub
    Friend Shared Sub InvokeCleanup(ByVal form As MainForm)
        form.ResetRows()
    End Sub
    Friend Shared Sub InvokeLoadState(ByVal form As MainForm)
        form.BindControls()
    End Sub
    ''' <summary>
    ''' Passes back whatever LoadItems returns, typed as the ControlState of Application2.AppState.
    ''' </summary>
    Friend Shared Function GetControlState(ByVal form As MainForm) As Application2.AppState.ControlState
        Return form.LoadItems()
    End Function
    Friend Shared Sub InvokeOpenPath(ByVal form As MainForm, ByVal fileName As String)
        form.ShowItems(fileName)
    End Sub
    ''' <summary>
    ''' Sends the point to DrawSegments, while InvokeApplyPoint below sends it to HitTestPoints.
    ''' </summary>
    Friend Shared Sub InvokeSetPoint(ByVal form As MainForm, ByVal location As Point)
        form.DrawSegments(location)
    End Sub
    Friend Shared Sub InvokeApplyPoint(ByVal form As MainForm, ByVal location As Point)
        form.HitTestPoints(location)
    End Sub
    ''' <summary>
    ''' Tests only whether a file exists at the path. It does not open or read the file.
    ''' </summary>
    Friend Shared Function CheckConfiguration(ByVal path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function
    ''' <summary>
    ''' The import and export wrappers take the data object as Object. Each call is therefore
    ''' resolved by name at run time, and a missing member raises MissingMemberException only at
    ''' that moment.
    ''' </summary>
    Friend Shared Sub LoadImportData(ByVal data As Object)
        data.IntLoad()
    End Sub
    ''' <summary>
    ''' Passes back unchanged the Boolean result of the object's InPutData for the given path.
    ''' </summary>
    Friend Shared Function InputImportData(ByVal data As Object, ByVal path As String) As Boolean
        Return data.InPutData(path)
    End Function
    Friend Shared Function GetImportSize(ByVal data As Object) As Size
        Return data.GetSize()
    End Function
    ''' <summary>
    ''' Widens the object's GetZongTiaoShu result to Long.
    ''' </summary>
    Friend Shared Function GetImportCount(ByVal data As Object) As Long
        Return data.GetZongTiaoShu()
    End Function
    Friend Shared Sub InvokeExportIntLoad(ByVal data As Object)
        data.IntLoad()
    End Sub
    Friend Shared Sub InvokeExportAddSize(ByVal data As Object, ByVal size As Size)
        data.AddSize(size)
    End Sub
    ''' <summary>
    ''' Passes every field of one entry in the same order that AddOneData takes them: the two line
    ''' end points, the texts, the font, the active flag, the position, the size and the image.
    ''' </summary>
    Friend Shared Sub InvokeExportAddOneData(ByVal data As Object, ByVal startPoint As Point, ByVal endPoint As Point, ByVal text As String, ByVal kind As String, ByVal content As String, ByVal font As Font, ByVal isActive As Boolean, ByVal location As Point, ByVal size As Size, ByVal image As Image)
        data.AddOneData(startPoint, endPoint, text, kind, content, font, isActive, location, size, image)
    End Sub
    ''' <summary>
    ''' Passes back unchanged the Boolean result of the object's OutData for the given file name.
    ''' </summary>
    Friend Shared Function InvokeExportOutData(ByVal data As Object, ByVal fileName As String) As Boolean
        Return data.OutData(fileName)
    End Function
    Friend Shared Function GetMouseButton(ByVal e As MouseEventArgs) As MouseButtons
        Return e.Button
    End Function
    Friend Shared Function GetMouseLocation(ByVal e As MouseEventArgs) As Point
        Return e.Location
    End Function
    Friend Shared Function GetMouseX(ByVal e As MouseEventArgs) As Integer
        Return e.X
    End Function
    Friend Shared Function GetMouseY(ByVal e As MouseEventArgs) As Integer
        Return e.Y
    End Function
    ''' <summary>
    ''' DoDragDrop blocks until the drag operation ends, and its resulting effect is discarded here.
    ''' </summary>
    Friend Shared Sub StartDragDrop(ByVal control As Control, ByVal data As Object, ByVal effects As DragDropEffects)
        control.DoDragDrop(data, effects)
    End Sub
    ''' <summary>
    ''' Two points differ when either their X or their Y values are not equal.
    ''' </summary>
    Friend Shared Function PointsDiffer(ByVal a As Point, ByVal b As Point) As Boolean
        Return a <> b
    End Function
    ''' <summary>
    ''' The rank is 1-based, so 1 gives the upper bound of the first dimension. On a zero-length
    ''' array it returns -1.
    ''' </summary>
    Friend Shared Function GetArrayUpperBound(ByVal items As Array, ByVal rank As Integer) As Long
        Return UBound(items, rank)
    End Function
    ''' <summary>
    ''' Copies the elements of source into target and returns the target array.
    ''' </summary>
    Friend Shared Function CopyArrayContents(ByVal source As Array, ByVal target As Array) As Array
        Return Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(source, target)
    End Function
    ''' <summary>
    ''' With textCompare True the comparison ignores case. The result is negative, zero or positive,
    ''' and Nothing is treated as an empty string.
    ''' </summary>
    Friend Shared Function CompareText(ByVal a As String, ByVal b As String, ByVal textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(a, b, textCompare)
    End Function
    ''' <summary>
    ''' The &amp; operator treats Nothing as an empty string, so it never yields Nothing.
    ''' </summary>
    Friend Shared Function ConcatStrings(ByVal a As String, ByVal b As String) As String
        Return a & b
    End Function
    ''' <summary>
    ''' Null entries in parts are treated as empty strings.
    ''' </summary>
    Friend Shared Function JoinStrings(ByVal parts As String()) As String
        Return String.Concat(parts)
    End Function
    ''' <summary>
    ''' Returns the folder that holds the running executable, not the current working directory.
    ''' </summary>
    Friend Shared Function GetStartupPath() As String
        Return Application.StartupPath
    End Function
    Friend Shared Function SquareRootValue(ByVal value As Double) As Double
        Return Math.Sqrt(value)
    End Function
    Friend Shared Function PowerValue(ByVal value As Double, ByVal power As Double) As Double
        Return Math.Pow(value, power)
    End Function
    Friend Shared Function AbsoluteValue(ByVal value As Double) As Double
        Return Math.Abs(value)
    End Function
    ''' <summary>
    ''' Draws on whatever Graphics object is passed in. The caller owns both the Graphics and the
    ''' Pen and must dispose them.
    ''' </summary>
    Friend Shared Sub DrawLineSegment(ByVal canvas As Graphics, ByVal pen As Pen, ByVal startPoint As Point, ByVal endPoint As Point)
        canvas.DrawLine(pen, startPoint, endPoint)
    End Sub
    Friend Shared Function GetBlackColor() As Color
        Return Color.Black
    End Function
    Friend Shared Function GetRedColor() As Color
        Return Color.Red
    End Function
    Friend Shared Function GetPinkColor() As Color
        Return Color.Pink
    End Function
    Friend Shared Function GetBeigeColor() As Color
        Return Color.Beige
    End Function
    Friend Shared Function GetGreenColor() As Color
        Return Color.Green
    End Function
    Friend Shared Function GetCornflowerColor() As Color
        Return Color.CornflowerBlue
    End Function
    Friend Shared Function GetPeruColor() As Color
        Return Color.Peru
    End Function
    ''' <summary>
    ''' Shows the given object's public properties in the grid for editing.
    ''' </summary>
    Friend Shared Sub SetGridSelection(ByVal grid As PropertyGrid, ByVal value As Object)
        grid.SelectedObject = value
    End Sub
    Friend Shared Sub SetBackgroundImage(ByVal control As Control, ByVal image As Image)
        control.BackgroundImage = image
    End Sub
    Friend Shared Sub SetBackColor(ByVal control As Control, ByVal color As Color)
        control.BackColor = color
    End Sub
    Friend Shared Sub SetControlLeft(ByVal control As Control, ByVal value As Integer)
        control.Left = value
    End Sub
    Friend Shared Sub SetControlTop(ByVal control As Control, ByVal value As Integer)
        control.Top = value
    End Sub
    Friend Shared Function GetControlTop(ByVal control As Control) As Integer
        Return control.Top
    End Function
    Friend Shared Function GetControlWidth(ByVal control As Control) As Integer
        Return control.Width
    End Function
    Friend Shared Function GetControlHeight(ByVal control As Control) As Integer
        Return control.Height
    End Function
    Friend Shared Function GetControlSize(ByVal control As Control) As Size
        Return control.Size
    End Function
    Friend Shared Sub SetSize(ByVal control As Control, ByVal value As Size)
        control.Size = value
    End Sub
    Friend Shared Function GetControlLocation(ByVal control As Control) As Point
        Return control.Location
    End Function
    Friend Shared Sub SetLocation(ByVal control As Control, ByVal value As Point)
        control.Location = value
    End Sub
    Friend Shared Function GetControlFont(ByVal control As Control) As Font
        Return control.Font
    End Function
    Friend Shared Sub SetControlFont(ByVal control As Control, ByVal value As Font)
        control.Font = value
    End Sub
    ''' <summary>
    ''' Returns the live child collection, so anything added through AddControl appears in the
    ''' parent at once.
    ''' </summary>
    Friend Shared Function GetControls(ByVal control As Control) As Control.ControlCollection
        Return control.Controls
    End Function
    Friend Shared Sub AddControl(ByVal controls As Control.ControlCollection, ByVal control As Control)
        controls.Add(control)
    End Sub
    ''' <summary>
    ''' Disposing a control also removes it from its parent's Controls collection.
    ''' </summary>
    Friend Shared Sub DisposeComponent(ByVal control As IDisposable)
        control.Dispose()
    End Sub
    Friend Shared Function GetLabelText(ByVal label As Label) As String
        Return label.Text
    End Function
    Friend Shared Sub SetLabelText(ByVal label As Label, ByVal value As String)
        label.Text = value
    End Sub
    Friend Shared Sub SetLabelAutoSize(ByVal label As Label, ByVal value As Boolean)
        label.AutoSize = value
    End Sub
    Friend Shared Function GetLabelImage(ByVal label As Label) As Image
        Return label.Image
    End Function
    Friend Shared Sub SetLabelImage(ByVal label As Label, ByVal value As Image)
        label.Image = value
    End Sub
    Friend Shared Sub SetToolStripItemText(ByVal item As ToolStripItem, ByVal value As String)
        item.Text = value
    End Sub
    ''' <summary>
    ''' Shows the form modally and returns only after it closes.
    ''' </summary>
    Friend Shared Function ShowFormDialog(ByVal form As Form) As DialogResult
        Return form.ShowDialog()
    End Function
    Friend Shared Function ShowCommonDialog(ByVal dialog As CommonDialog) As DialogResult
        Return dialog.ShowDialog()
    End Function
    Friend Shared Sub SetDialogFilter(ByVal dialog As FileDialog, ByVal value As String)
        dialog.Filter = value
    End Sub
    Friend Shared Sub SetDialogFilterIndex(ByVal dialog As FileDialog, ByVal value As Integer)
        dialog.FilterIndex = value
    End Sub
    ''' <summary>
    ''' When True, the dialog puts the process's current directory back after it closes.
    ''' </summary>
    Friend Shared Sub SetRestoreDirectory(ByVal dialog As FileDialog, ByVal value As Boolean)
        dialog.RestoreDirectory = value
    End Sub
    Friend Shared Sub SetDialogDirectory(ByVal dialog As FileDialog, ByVal value As String)
        dialog.InitialDirectory = value
    End Sub
    Friend Shared Function GetDialogFileName(ByVal dialog As FileDialog) As String
        Return dialog.FileName
    End Function
    ''' <summary>
    ''' With AddExtension on, DefaultExt is appended to a file name that the user typed without an
    ''' extension.
    ''' </summary>
    Friend Shared Sub SetAddExtension(ByVal dialog As FileDialog, ByVal value As Boolean)
        dialog.AddExtension = value
    End Sub
    Friend Shared Sub SetFileDialogDefaultExt(ByVal dialog As FileDialog, ByVal value As String)
        dialog.DefaultExt = value
    End Sub
    Friend Shared Sub SetFileDialogTitle(ByVal dialog As FileDialog, ByVal value As String)
        dialog.Title = value
    End Sub
    ''' <summary>
    ''' Sets the file name the dialog shows first. After ShowDialog, GetDialogFileName reads the
    ''' user's choice from the same property.
    ''' </summary>
    Friend Shared Sub SetFileDialogFileName(ByVal dialog As FileDialog, ByVal value As String)
        dialog.FileName = value
    End Sub
End Class
End Namespace
