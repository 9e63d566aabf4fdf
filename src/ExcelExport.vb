Imports System.Globalization
Imports System.IO
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Public Module ExcelExport

    ''' <summary>
    ''' Writes the visible cells of the grid, packed together, to the first sheet of an .xls file at
    ''' Pfad: numbers as numbers, other texts as texts, Kopfzeile and Fußzeile as page header and
    ''' footer, landscape when Querformat.
    ''' </summary>
    Public Sub Excel_Export(grid As C1FlexGrid, Pfad As String, Querformat As Boolean)
        Dim book As New C1XLBook()
        Dim sheet As XLSheet = book.Sheets(0)
        Dim z As Integer = 0
        For r As Integer = 0 To grid.Rows.Count - 1
            If grid.Rows(r).Height <= 0 Then Continue For
            Dim s As Integer = 0
            For c As Integer = 0 To grid.Cols.Count - 1
                If grid.Cols(c).Width <= 0 Then Continue For
                Dim text As String = Convert.ToString(grid(r, c))
                Dim d As Double
                If Double.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then
                    sheet(z, s).Value = d
                ElseIf text <> "" Then
                    sheet(z, s).Value = text
                End If
                s += 1
            Next
            z += 1
        Next
        sheet.PrintSettings.Header = Kopfzeile
        sheet.PrintSettings.Footer = Fußzeile
        sheet.PrintSettings.Landscape = Querformat
        Directory.CreateDirectory(Path.GetDirectoryName(Pfad))
        book.Save(Pfad)
    End Sub

End Module
