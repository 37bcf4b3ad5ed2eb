Option Explicit On
Option Strict On
Imports System.Runtime.InteropServices
''' <summary>
''' Copies a form's on-screen pixels into a shared bitmap for printing.
''' </summary>
Public Class PrintForm
    ''' <summary>
    ''' Holds only the latest capture. Each GetFormImage call replaces it.
    ''' </summary>
    Public Shared formImage As Bitmap
    <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, ExactSpelling:=True, _
        SetLastError:=True)> _
Private Shared Function BitBlt( _
    ByVal hdcDest As IntPtr, _
    ByVal nXDest As Integer, _
    ByVal nYDest As Integer, _
    ByVal nWidth As Integer, _
    ByVal nHeight As Integer, _
    ByVal hdcSrc As IntPtr, _
    ByVal nXSrc As Integer, _
    ByVal nYSrc As Integer, _
    ByVal dwRop As Integer) As Long
    End Function
    Public Shared Sub GetFormImage(ByVal frm As Form)
        Dim wt As Integer
        Dim ht As Integer
        Dim g As System.Drawing.Graphics = frm.CreateGraphics()

        formImage = New Bitmap(frm.Size.Width, frm.Size.Height, g)

        Dim memoryGraphics As Graphics = _
            System.Drawing.Graphics.FromImage(formImage)

        Dim dc1 As IntPtr = g.GetHdc()
        Dim dc2 As IntPtr = memoryGraphics.GetHdc()

        wt = frm.Width - frm.ClientRectangle.Width
        ht = frm.Height - frm.ClientRectangle.Height

        ' Example: width 816 over client 800 gives wt 16 and bw 8. Height 639 over client 600
        ' gives ht 39 and btm 31, the title bar plus the top border.
        Dim bw As Integer = wt \ 2
        Dim btm As Integer = ht - bw

        ' The negative source offset moves from the client origin back to the window's top-left
        ' corner. 13369376 is SRCCOPY (&HCC0020), a straight pixel copy.
        BitBlt(dc2, 0, 0, _
           frm.ClientRectangle.Width + wt, _
           frm.ClientRectangle.Height + ht, _
           dc1, -bw, -btm, 13369376)

        ' Both HDCs are released here. While an HDC is held, GDI+ drawing on its Graphics fails.
        g.ReleaseHdc(dc1)
        memoryGraphics.ReleaseHdc(dc2)

    End Sub

End Class
