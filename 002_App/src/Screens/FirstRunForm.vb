' Runs a first-start sequence behind an animated splash panel, then opens the main form. Timer1
' redraws two images rotating in opposite directions. Timer2 steps a state machine held in stage:
' check a stored marker, load an import file, copy its rows into the database and save a generated
' code, then optionally register a file type before handing over. Each stage sets the next stage
' and re-enables Timer2, so the stages run one tick apart and in order.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Localization3

Namespace Screens
Partial Class FirstRunForm
#Region "变量"
    ''' <summary>
    ''' Angle added to the rotation on each animation tick.
    ''' </summary>
    Private rotationStep As Single
    ''' <summary>
    ''' Running total of rotationStep, used to turn the inner image against the outer one.
    ''' </summary>
    Private rotationAngle As Single
    ''' <summary>
    ''' Made once on load and kept, so transforms applied in RotateImages build up from tick to
    ''' tick.
    ''' </summary>
    Private canvas As Graphics
    Private outerImage As Bitmap
    Private innerImage As Bitmap
    ''' <summary>
    ''' Current step of the Timer2 state machine, 1 to 4; 1 starts the sequence.
    ''' </summary>
    Private stage As Long = 1
    ''' <summary>
    ''' Shared between stage 2, which loads the file, and stage 3, which reads its rows.
    ''' </summary>
    Private importer As New AlreTor.ImportData
#End Region

    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    Private Sub DragArea_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseDown, Label6.MouseDown
        ' Dragging stays off while maximized.
        If e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' Mouse capture is released before the message below is sent to this window's handle.
        ReleaseCapture()
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    Private Sub StartupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A missing or unreadable image leaves its field Nothing. The Catch keeps loading
            ' going, and RotateImages then fails quietly inside its own Try.
            Using sourceImage As Image = Image.FromFile(Application.StartupPath & ResourceLookup.GetString(12792))
                outerImage = New Bitmap(sourceImage)
            End Using
        Catch ex As Exception
        End Try
        Try
            Using sourceImage As Image = Image.FromFile(Application.StartupPath & ResourceLookup.GetString(12830))
                innerImage = New Bitmap(sourceImage)
            End Using
        Catch ex As Exception
        End Try
        ' The Graphics must exist before the first RotateImages call below, and before either
        ' timer ticks.
        canvas = Panel1.CreateGraphics()
        Timer1.Enabled = True
        Timer2.Enabled = True
        RotateImages()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        RotateImages()
    End Sub

    Private Sub RotateImages()
        Try
            ' Refresh clears the panel; then drawing follows. The world transform is never reset,
            ' so each tick adds rotationStep to the outer image's rotation. Example: after n ticks
            ' the outer turn is n*step and rotationAngle is n*step. The inner image is drawn with
            ' a further -2*n*step turn, which is then undone, so it ends up at -n*step, turning
            ' the other way.
            rotationAngle += rotationStep
            Panel1.Refresh()
            canvas.TranslateTransform(outerImage.Width / 2, outerImage.Height / 2)
            canvas.RotateTransform(rotationStep)
            canvas.TranslateTransform(-outerImage.Width / 2, -outerImage.Height / 2)
            canvas.DrawImage(outerImage, 0, 0, outerImage.Width, outerImage.Height)
            canvas.TranslateTransform(innerImage.Width / 2, innerImage.Height / 2)
            canvas.RotateTransform(-2 * rotationAngle)
            canvas.TranslateTransform(-innerImage.Width / 2, -innerImage.Height / 2)
            canvas.DrawImage(innerImage, 0, 0, innerImage.Width, innerImage.Height)
            ' Undoes the inner image's extra turn so only the outer rotation carries into the next
            ' tick.
            canvas.TranslateTransform(innerImage.Width / 2, innerImage.Height / 2)
            canvas.RotateTransform(2 * rotationAngle)
            canvas.TranslateTransform(-innerImage.Width / 2, -innerImage.Height / 2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim storedItem As at.DataItem
        Dim markerItem As at.DataItem
        Dim record As dm.ItemRecord
        Dim finishedItem As at.DataItem
        Dim generator As Random
        Dim index As Long
        Dim fieldA As String
        Dim fieldB As String
        Dim fieldC As String
        Dim fieldD As String
        Dim codeItem As at.DataItem
        Dim newCodeItem As at.DataItem
        Dim savedValue As String
        Dim loaded As Boolean

        ' Stopped first so the tick cannot re-enter while a stage runs; stage 3 calls DoEvents and
        ' would otherwise let Timer2 fire again mid-loop.
        Timer2.Enabled = False
        Select Case stage
            Case 1
                Label3.Text = ResourceLookup.GetString(12872)
                storedItem = New at.DataItem
                ' The object created on the line above is replaced at once by the stored item for
                ' this key.
                storedItem = CType(au.StoreHelper.fce(ResourceLookup.GetString(12894)), at.DataItem)
                ' Import runs when the stored value is empty or equals the marker string. On an
                ' empty value the marker is written first. Any other value skips straight to stage
                ' 4.
                If storedItem.fbw = "" Or storedItem.fbw = ResourceLookup.GetString(12904) Then
                    If storedItem.fbw = "" Then
                        markerItem = New at.DataItem
                        markerItem.fbv = ResourceLookup.GetString(12894)
                        markerItem.fbw = ResourceLookup.GetString(12904)
                        au.StoreHelper.fcf(markerItem)
                    End If
                    stage = 2
                    Timer2.Enabled = True
                Else
                    Label2.Text = ResourceLookup.GetString(12910)
                    stage = 4
                    Timer2.Enabled = True
                End If
            Case 2
                Label3.Text = ResourceLookup.GetString(12938)
                Try
                    ' A failed load or an exception both go to stage 4 with the same message, so
                    ' setup continues without importing.
                    importer.IntLoad()
                    loaded = importer.InPutData(Application.StartupPath & ResourceLookup.GetString(12964))
                    If loaded Then
                        stage = 3
                    Else
                        Label3.Text = ResourceLookup.GetString(13028)
                        stage = 4
                    End If
                    Timer2.Enabled = True
                Catch ex As Exception
                    Label3.Text = ResourceLookup.GetString(13028)
                    stage = 4
                    Timer2.Enabled = True
                End Try
            Case 3
                Label3.Text = ResourceLookup.GetString(13050)
                Label2.Text = ResourceLookup.GetString(13080)
                record = New dm.ItemRecord
                ' The loop bound is read once. A count of zero skips the loop but still writes the
                ' items below.
                For index = 1 To importer.GetZongTiaoShu()
                    ' Keeps the window painting and the animation ticking during a long import.
                    Application.DoEvents()
                    fieldA = ""
                    fieldB = ""
                    fieldC = ""
                    fieldD = ""
                    importer.GetOneData(fieldA, fieldB, fieldC, fieldD, index)
                    ' Example: row 25 of 200 gives Fix(0.125 * 100) = 12.
                    Label2.Text = ResourceLookup.GetString(13110) & CStr(Fix(index / importer.GetZongTiaoShu() * 100)) & ResourceLookup.GetString(5526)
                    ' Rows lacking any of the last three fields are skipped; an empty first field
                    ' is allowed.
                    If fieldB = "" Or fieldC = "" Or fieldD = "" Then
                        Continue For
                    End If
                    ' One record object is reused for every row, and all four fields are
                    ' overwritten before each save.
                    record.Title = fieldA
                    record.Keyword1 = fieldB
                    record.Keyword2 = fieldC
                    record.Keyword3 = fieldD
                    ' The three keyword fields decide whether the row updates an existing record
                    ' or is inserted as new.
                    If App.Database.DatabaseHelper.SaveRecord(record.Keyword1, record.Keyword2, record.Keyword3) Then
                        App.Database.DatabaseHelper.UpdateRecord(record)
                    Else
                        App.Database.DatabaseHelper.InsertRecord(record)
                    End If
                Next
                finishedItem = New at.DataItem
                finishedItem.fbv = ResourceLookup.GetString(12894)
                finishedItem.fbw = ResourceLookup.GetString(13134)
                au.StoreHelper.fcg(finishedItem)
                generator = New Random
                ' The code is a random nine-digit number from 100000000 to 999999998, since the
                ' upper bound of Next is exclusive. It is passed through der with a fixed string.
                ' The result of fcd chooses between fcg and fcf for saving it.
                If au.StoreHelper.fcd(ResourceLookup.GetString(13140)) Then
                    codeItem = New at.DataItem
                    codeItem.fbv = ResourceLookup.GetString(13140)
                    codeItem.fbw = Application2.AppState.der(generator.Next(100000000, 999999999).ToString(), ResourceLookup.GetString(13148))
                    au.StoreHelper.fcg(codeItem)
                Else
                    newCodeItem = New at.DataItem
                    newCodeItem.fbv = ResourceLookup.GetString(13140)
                    newCodeItem.fbw = Application2.AppState.der(generator.Next(100000000, 999999999).ToString(), ResourceLookup.GetString(13148))
                    au.StoreHelper.fcf(newCodeItem)
                End If
                stage = 4
                Timer2.Enabled = True
            Case 4
                Label3.Text = ResourceLookup.GetString(13158)
                Label2.Text = ""
                savedValue = Application2.AppState.dfg()
                ' Registration is tried only when the stored value is empty or equals the marker.
                ' Afterwards the value is set to the same string stage 3 writes, so later starts
                ' go straight to the main form.
                If savedValue = "" Or savedValue = ResourceLookup.GetString(12904) Then
                    Try
                        ' A registry failure only changes the status text; the main form still
                        ' opens.
                        RegisterFileType()
                    Catch ex As Exception
                        Label3.Text = ResourceLookup.GetString(13186)
                    End Try
                    Application2.AppState.dfh(ResourceLookup.GetString(13134))
                    Me.Hide()
                    My.Forms.快递出账易综合版.Show()
                    Me.Close()
                Else
                    Me.Hide()
                    My.Forms.快递出账易综合版.Show()
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds a chain of keys under ClassesRoot, opening each with write access or creating it when
    ''' missing. rootKey and subKey take turns holding parent and child, and each parent is closed
    ''' once its child is open. The deepest key's default value becomes a command string starting
    ''' with the application folder. A second top-level key then gets the first key's name as its
    ''' default value, which links the two.
    ''' </summary>
    Private Sub RegisterFileType()
        Dim rootKey As RegistryKey
        Dim subKey As RegistryKey
        Dim command As String
        rootKey = My.Computer.Registry.ClassesRoot
        subKey = rootKey.OpenSubKey(ResourceLookup.GetString(13226), True)
        If subKey Is Nothing Then
            subKey = rootKey.CreateSubKey(ResourceLookup.GetString(13226))
        End If
        subKey.SetValue("", ResourceLookup.GetString(13242), RegistryValueKind.String)
        rootKey = subKey.OpenSubKey(ResourceLookup.GetString(13252), True)
        If rootKey Is Nothing Then
            rootKey = subKey.CreateSubKey(ResourceLookup.GetString(13252))
        End If
        subKey.Close()
        subKey = rootKey.OpenSubKey(ResourceLookup.GetString(13266), True)
        If subKey Is Nothing Then
            subKey = rootKey.CreateSubKey(ResourceLookup.GetString(13266))
        End If
        rootKey.Close()
        rootKey = subKey.OpenSubKey(ResourceLookup.GetString(13278), True)
        If rootKey Is Nothing Then
            rootKey = subKey.CreateSubKey(ResourceLookup.GetString(13278))
        End If
        subKey.Close()
        command = Application.StartupPath & ResourceLookup.GetString(13296)
        rootKey.SetValue("", command, RegistryValueKind.String)
        rootKey.Close()
        ' Reset to ClassesRoot because rootKey was closed as the deepest key above.
        rootKey = My.Computer.Registry.ClassesRoot
        subKey = rootKey.OpenSubKey(ResourceLookup.GetString(13328), True)
        If subKey Is Nothing Then
            subKey = rootKey.CreateSubKey(ResourceLookup.GetString(13328))
        End If
        subKey.SetValue("", ResourceLookup.GetString(13226), RegistryValueKind.String)
        subKey.Close()
    End Sub

End Class
End Namespace
