' Stand-in for the commercial control suite's PDF document; no package registry serves that suite.
' A small drawing surface that hands on to PDFsharp. Only the members this program uses are provided.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace C1.C1Pdf

    Public Class C1PdfDocument
        Inherits System.ComponentModel.Component

        Private ReadOnly _doc As New PdfDocument()
        Private _gfx As XGraphics

        Public Sub New()
            ' PDFsharp finds no fonts by itself under Mono; the resolver may be set only once.
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New DejaVuFontResolver()
        End Sub

        ' Applies to the pages added after it is set.
        Public Property Landscape As Boolean

        ' The page in points (A4).
        Public ReadOnly Property PageRectangle As RectangleF
            Get
                Return If(Landscape, New RectangleF(0, 0, 842, 595), New RectangleF(0, 0, 595, 842))
            End Get
        End Property

        Public Sub NewPage()
            If _gfx IsNot Nothing Then _gfx.Dispose()
            Dim page As PdfPage = _doc.AddPage()
            page.Width = XUnit.FromPoint(PageRectangle.Width)
            page.Height = XUnit.FromPoint(PageRectangle.Height)
            _gfx = XGraphics.FromPdfPage(page)
        End Sub

        Public Sub DrawString(text As String, font As Font, brush As Brush, rc As RectangleF, format As StringFormat)
            Dim xf As New XStringFormat()
            If format IsNot Nothing Then
                xf.Alignment = CType(format.Alignment, XStringAlignment)
                xf.LineAlignment = CType(format.LineAlignment, XLineAlignment)
            End If
            Dim color As Color = If(TypeOf brush Is SolidBrush, CType(brush, SolidBrush).Color, Color.Black)
            Dim style As XFontStyleEx = If(font.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular)
            Surface().DrawString(text, New XFont(font.Name, font.SizeInPoints, style), New XSolidBrush(XColor.FromArgb(color.ToArgb())),
                                 New XRect(rc.X, rc.Y, rc.Width, rc.Height), xf)
        End Sub

        Public Sub DrawRectangle(pen As Pen, rc As RectangleF)
            Surface().DrawRectangle(New XPen(XColor.FromArgb(pen.Color.ToArgb()), pen.Width), rc.X, rc.Y, rc.Width, rc.Height)
        End Sub

        Public Sub Save(fileName As String)
            Surface().Dispose()
            _gfx = Nothing
            _doc.Save(fileName)
        End Sub

        ' The first drawing call starts the first page.
        Private Function Surface() As XGraphics
            If _gfx Is Nothing Then NewPage()
            Return _gfx
        End Function

    End Class

    ' Maps every font family to DejaVu Sans, regular or bold; italic is simulated.
    Friend Class DejaVuFontResolver
        Implements IFontResolver

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(isBold, "DejaVuSans-Bold", "DejaVuSans"), False, isItalic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
        End Function
    End Class

End Namespace
