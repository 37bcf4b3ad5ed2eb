Imports System.Drawing.Printing

''' <summary>
''' Prints one block of text, page after page, inside the margins of the page. Lines too wide for
''' the margins wrap at a word; only whole lines go on a page and the rest carries to the next.
''' </summary>
Public Class TextPrint
    Inherits PrintDocument

    Private mText As String
    Private mFont As Font
    ''' <summary>
    ''' Index in mText of the first character not yet printed.
    ''' </summary>
    Private mCurrentChar As Integer

    Public Sub New(ByVal Text As String)
        MyBase.New()
        mText = Text
    End Sub

    Public Property Font() As Font
        Get
            Return mFont
        End Get
        Set(ByVal Value As Font)
            mFont = Value
        End Set
    End Property

    ''' <summary>
    ''' Every print run starts again at the first character.
    ''' </summary>
    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        mCurrentChar = 0
    End Sub

    ''' <summary>
    ''' MeasureString reports how many characters of the rest fit in the margins as whole lines
    ''' (LineLimit), so the page prints exactly those and the next page starts after them.
    ''' </summary>
    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim charactersOnPage As Integer
        Dim linesOnPage As Integer
        ' Laid out in points, as Mono's printing measures and draws text in points whatever the page
        ' unit; the margins, in hundredths of an inch, are turned into points.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim area As New RectangleF(e.MarginBounds.Left * 0.72F, e.MarginBounds.Top * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        Dim format As New StringFormat(StringFormatFlags.LineLimit)
        format.Trimming = StringTrimming.Word
        Dim rest As String = mText.Substring(mCurrentChar)

        e.Graphics.MeasureString(rest, mFont, area.Size, format, charactersOnPage, linesOnPage)
        ' A line that cannot fit even alone would never print; it is cut at the page instead.
        If charactersOnPage = 0 Then charactersOnPage = rest.Length
        e.Graphics.DrawString(rest.Substring(0, charactersOnPage), mFont, Brushes.Black, area, format)
        format.Dispose()

        mCurrentChar += charactersOnPage
        e.HasMorePages = (mCurrentChar < mText.Length)
    End Sub

End Class
