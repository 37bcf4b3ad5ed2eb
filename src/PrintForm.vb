Option Explicit On
Option Strict On
''' <summary>
''' Copies a form's on-screen pixels into a shared bitmap for printing.
''' </summary>
Public Class PrintForm
    ''' <summary>
    ''' Holds only the latest capture. Each GetFormImage call replaces it.
    ''' </summary>
    Public Shared formImage As Bitmap
    Public Shared Sub GetFormImage(ByVal frm As Form)
        Dim wt As Integer
        Dim ht As Integer
        Dim g As System.Drawing.Graphics = frm.CreateGraphics()

        formImage = New Bitmap(frm.Size.Width, frm.Size.Height, g)

        Dim memoryGraphics As Graphics = _
            System.Drawing.Graphics.FromImage(formImage)

        wt = frm.Width - frm.ClientRectangle.Width
        ht = frm.Height - frm.ClientRectangle.Height

        ' Example: width 816 over client 800 gives wt 16 and bw 8. Height 639 over client 600
        ' gives ht 39 and btm 31, the title bar plus the top border.
        Dim bw As Integer = wt \ 2
        Dim btm As Integer = ht - bw

        ' The negative offset moves from the client origin back to the window's top-left corner.
        ' The form's pixels are copied from the part of the screen it covers; a part off the
        ' screen stays blank.
        Dim origin As Point = frm.PointToScreen(New Point(-bw, -btm))
        Dim onScreen As Rectangle = Rectangle.Intersect(New Rectangle(origin, frm.Size), SystemInformation.VirtualScreen)
        memoryGraphics.CopyFromScreen(onScreen.Location, New Point(onScreen.X - origin.X, onScreen.Y - origin.Y), onScreen.Size)

    End Sub

End Class
