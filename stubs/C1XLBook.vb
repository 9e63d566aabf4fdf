' Stand-in for the commercial control suite's Excel book; no package registry serves that suite.
' It hands on to NPOI's HSSF (.xls). Only the members this program uses are provided.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace C1.C1Excel

    ' A book starts with one sheet.
    Public Class C1XLBook
        Inherits System.ComponentModel.Component

        Private ReadOnly _book As New HSSFWorkbook()
        Private ReadOnly _sheets As New List(Of XLSheet)

        Public Sub New()
            _sheets.Add(New XLSheet(_book.CreateSheet("Sheet1")))
        End Sub

        Public ReadOnly Property Sheets(index As Integer) As XLSheet
            Get
                Return _sheets(index)
            End Get
        End Property

        Public Sub Save(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                _book.Write(fs)
            End Using
        End Sub

    End Class

    Public Class XLSheet
        Private ReadOnly _sheet As ISheet

        Friend Sub New(sheet As ISheet)
            _sheet = sheet
            PrintSettings = New XLPrintSettings(sheet)
        End Sub

        Public ReadOnly Property PrintSettings As XLPrintSettings

        Default Public ReadOnly Property Item(row As Integer, col As Integer) As XLCell
            Get
                Dim r As IRow = If(_sheet.GetRow(row), _sheet.CreateRow(row))
                Return New XLCell(If(r.GetCell(col), r.CreateCell(col)))
            End Get
        End Property
    End Class

    Public Class XLCell
        Private ReadOnly _cell As ICell

        Friend Sub New(cell As ICell)
            _cell = cell
        End Sub

        ' Numbers go in as numeric cells, anything else as its text, Nothing as a blank cell.
        Public Property Value As Object
            Get
                Select Case _cell.CellType
                    Case CellType.Numeric : Return _cell.NumericCellValue
                    Case CellType.String : Return _cell.StringCellValue
                    Case Else : Return Nothing
                End Select
            End Get
            Set(v As Object)
                If v Is Nothing Then
                    _cell.SetCellType(CellType.Blank)
                ElseIf Type.GetTypeCode(v.GetType()) >= TypeCode.SByte AndAlso Type.GetTypeCode(v.GetType()) <= TypeCode.Decimal Then
                    _cell.SetCellValue(CDbl(v))
                Else
                    _cell.SetCellValue(v.ToString())
                End If
            End Set
        End Property
    End Class

    Public Class XLPrintSettings
        Private ReadOnly _sheet As ISheet
        Private _header As String = ""
        Private _footer As String = ""

        Friend Sub New(sheet As ISheet)
            _sheet = sheet
        End Sub

        ' Header and footer take Excel's codes (&L, &C, &R, &D, &P, &N) as they are.
        Public Property Header As String
            Get
                Return _header
            End Get
            Set(value As String)
                _header = value
                SetSections(_sheet.Header, value)
            End Set
        End Property

        Public Property Footer As String
            Get
                Return _footer
            End Get
            Set(value As String)
                _footer = value
                SetSections(_sheet.Footer, value)
            End Set
        End Property

        Public Property Landscape As Boolean
            Get
                Return _sheet.PrintSetup.Landscape
            End Get
            Set(value As Boolean)
                _sheet.PrintSetup.Landscape = value
            End Set
        End Property

        ' Splits the text at &L, &C and &R; text before the first of them belongs to the centre, as in Excel.
        Private Shared Sub SetSections(hf As IHeaderFooter, text As String)
            Dim parts() As String = {"", "", ""}
            Dim k As Integer = 1
            Dim i As Integer = 0
            text = If(text, "")
            Do While i < text.Length
                If text(i) = "&"c AndAlso i + 1 < text.Length AndAlso "LCR".IndexOf(text(i + 1)) >= 0 Then
                    k = "LCR".IndexOf(text(i + 1))
                    i += 2
                Else
                    parts(k) &= text(i)
                    i += 1
                End If
            Loop
            hf.Left = parts(0)
            hf.Center = parts(1)
            hf.Right = parts(2)
        End Sub
    End Class

End Namespace
