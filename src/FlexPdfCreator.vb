Imports System.Globalization
Imports System.IO
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

''' <summary>
''' Writes the visible cells of a grid as a PDF: the title on top of each page, "Seite n" at the
''' bottom, a new page before each visible row whose UserData is "*" and whenever a page is full.
''' The file goes beside the data file, or to appdatapath while there is none.
''' </summary>
Public Class FlexPdfCreator
    Private Const Rand As Single = 40
    Private ReadOnly _grid As C1FlexGrid
    Private ReadOnly _titel As String
    Private ReadOnly _querformat As Boolean

    Public Sub New(grid As C1FlexGrid, titel As String, datei As String, querformat As Boolean)
        _grid = grid
        _titel = titel
        _querformat = querformat
        If datei = "" Then
            Dateipfad = appdatapath & "\" & titel & ".pdf"
        Else
            Dateipfad = Path.ChangeExtension(datei, ".pdf")
        End If
    End Sub

    ''' <summary>The path the PDF is written to.</summary>
    Public ReadOnly Property Dateipfad As String

    ' seitenversatz: pages that come before this output; 0 numbers the pages from 1.
    Public Sub Save(seitenversatz As Integer)
        Dim pdf As New C1PdfDocument()
        pdf.Landscape = _querformat
        Dim seite As RectangleF = pdf.PageRectangle
        Dim schrift As New Font(_grid.Font.Name, 9)
        Dim fett As New Font(_grid.Font.Name, 14, FontStyle.Bold)
        Dim links As New StringFormat() With {.LineAlignment = StringAlignment.Center}
        Dim rechts As New StringFormat() With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
        Dim mitte As New StringFormat() With {.Alignment = StringAlignment.Center}
        Dim linie As New Pen(Color.Gray, 0.5F)

        ' Column widths in proportion to the grid's, shrunk to the page when too wide.
        Dim gesamt As Single = 0
        For c As Integer = 0 To _grid.Cols.Count - 1
            If _grid.Cols(c).Width > 0 Then gesamt += _grid.Cols(c).Width
        Next
        Dim faktor As Single = Math.Min(0.75F, (seite.Width - 2 * Rand) / Math.Max(gesamt, 1))

        Dim oben As Single = Rand + 30
        Dim unten As Single = seite.Height - Rand - 20
        Dim nr As Integer = 1
        Dim y As Single = oben
        Kopf(pdf, seite, fett, mitte)
        For r As Integer = 0 To _grid.Rows.Count - 1
            If _grid.Rows(r).Height <= 0 Then Continue For
            Dim h As Single = _grid.Rows(r).Height * 0.75F
            If y > oben AndAlso (CStr(_grid.Rows(r).UserData) = "*" OrElse y + h > unten) Then
                Fuss(pdf, seite, schrift, mitte, nr + seitenversatz)
                pdf.NewPage()
                Kopf(pdf, seite, fett, mitte)
                nr += 1
                y = oben
            End If
            Dim x As Single = Rand
            For c As Integer = 0 To _grid.Cols.Count - 1
                If _grid.Cols(c).Width <= 0 Then Continue For
                Dim w As Single = _grid.Cols(c).Width * faktor
                Dim text As String = Convert.ToString(_grid(r, c))
                Dim d As Double
                Dim zahl As Boolean = Double.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, d)
                pdf.DrawRectangle(linie, New RectangleF(x, y, w, h))
                pdf.DrawString(text, schrift, Brushes.Black, New RectangleF(x + 2, y, w - 4, h), If(zahl, rechts, links))
                x += w
            Next
            y += h
        Next
        Fuss(pdf, seite, schrift, mitte, nr + seitenversatz)
        pdf.Save(Dateipfad)
    End Sub

    Private Sub Kopf(pdf As C1PdfDocument, seite As RectangleF, fett As Font, mitte As StringFormat)
        pdf.DrawString(_titel, fett, Brushes.Black, New RectangleF(Rand, Rand, seite.Width - 2 * Rand, 24), mitte)
    End Sub

    Private Sub Fuss(pdf As C1PdfDocument, seite As RectangleF, schrift As Font, mitte As StringFormat, nr As Integer)
        pdf.DrawString("Seite " & nr, schrift, Brushes.Black, New RectangleF(Rand, seite.Height - Rand - 12, seite.Width - 2 * Rand, 12), mitte)
    End Sub

End Class
