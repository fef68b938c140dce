' Renders a range of a RichTextBox's characters onto a print page by sending the control a native
' message. FormatPage scales the page's margin and full bounds and packs them with the character
' range and the printer's device context into one structure. It marshals that structure into
' unmanaged memory and sends it, then frees the memory and releases the context. The message
' result is returned as an integer, which the caller can use when paging through the text.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Namespace Printing2
Class PrintableRichTextBox
    Inherits RichTextBox

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' Field order in these structures sets their native layout, since VB structures marshal
    ''' sequentially by default.
    ''' </summary>
    Private Structure NativeRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Private Structure NativeCharRange
        Public StartPosition As Integer
        Public EndPosition As Integer
    End Structure

    Private Structure NativeFormatRange
        Public Hdc As IntPtr
        Public HdcTarget As IntPtr
        Public Bounds As NativeRect
        Public PageBounds As NativeRect
        Public CharRange As NativeCharRange
    End Structure

    Public Function FormatPage(ByVal charFrom As Integer, _
      ByVal charTo As Integer, ByVal ev As PrintPageEventArgs) As Integer

        Dim cr As New NativeCharRange
        Dim fr As New NativeFormatRange
        '
        Dim hdc As IntPtr
        Dim tmp As IntPtr
        '
        Dim renderAmount As Integer
        '
        Dim rectBounds As NativeRect
        Dim rectPage As NativeRect
        '
        Dim wparam As IntPtr
        Dim lparam As IntPtr
        cr.StartPosition = charFrom
        cr.EndPosition = charTo

        ' rc contains the printable area of the page
        rectBounds.Top = CInt((ev.MarginBounds.Top * 14.4))
        ' Each edge is multiplied by 14.4 and rounded, so a margin top of 100 becomes 1440.
        rectBounds.Bottom = CInt((ev.MarginBounds.Bottom * 14.4))
        rectBounds.Left = CInt((ev.MarginBounds.Left * 14.4))
        rectBounds.Right = CInt((ev.MarginBounds.Right * 14.4))
        ' rcPage contains the entire page
        rectPage.Top = CInt((ev.PageBounds.Top * 14.4))
        rectPage.Bottom = CInt((ev.PageBounds.Bottom * 14.4))
        rectPage.Left = CInt((ev.PageBounds.Left * 14.4))
        rectPage.Right = CInt((ev.PageBounds.Right * 14.4))

        '
        hdc = ev.Graphics.GetHdc()

        fr.CharRange = cr
        fr.Hdc = hdc
        ' The same device context serves as both the render target and the measuring target.
        fr.HdcTarget = hdc
        fr.Bounds = rectBounds
        fr.PageBounds = rectPage

        '
        tmp = IntPtr.Zero
        '
        wparam = IntPtr.Zero
        wparam = New IntPtr(1)
        lparam = IntPtr.Zero

        ' Allocate the structure in memory.
        lparam = Marshal.AllocCoTaskMem(Marshal.SizeOf(fr))
        ' Copy the structure to the IntPtr.

        Marshal.StructureToPtr(fr, lparam, False)

        tmp = SendMessage(Me.Handle, &H439, wparam, lparam)
        ' The memory can be freed right after the call because SendMessage returns only once the
        ' control has handled the message.
        Marshal.FreeCoTaskMem(lparam)

        ' GetHdc locks the Graphics object, so the context must be released before anything draws
        ' with that Graphics again.
        ev.Graphics.ReleaseHdc(hdc)

        renderAmount = tmp.ToInt32()

        Return renderAmount
    End Function

End Class

End Namespace
