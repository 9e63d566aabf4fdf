' Stand-in for the commercial control suite's grid control; no package registry serves that suite.
' Only the members this program uses are provided: a plain cell store that paints, prints and
' saves/loads its cells as delimited text.
Imports System.Drawing.Printing
Imports System.Globalization

Namespace C1.Win.C1FlexGrid

    Public Enum FileFormatEnum
        TextComma
        TextTab
    End Enum

    <Flags> Public Enum FileFlags
        None = 0
        AsDisplayed = 1
    End Enum

    <Flags> Public Enum PrintGridFlags
        None = 0
        ShowPreviewDialog = 1
    End Enum

    ' Value \ 3 is the horizontal part (left, center, right, general), value Mod 3 the vertical one.
    Public Enum TextAlignEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
        GeneralTop
        GeneralCenter
        GeneralBottom
    End Enum

    Public Class CellStyle
        Public Property Name As String
        Public Property BackColor As Color
    End Class

    Public Class CellStyleCollection
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)

        ' Returns the existing style when the name is already taken.
        Public Function Add(name As String) As CellStyle
            If Not _styles.ContainsKey(name) Then _styles(name) = New CellStyle With {.Name = name}
            Return _styles(name)
        End Function

        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Return _styles(name)
            End Get
        End Property
    End Class

    Public Class CellRange
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Friend Sub New(grid As C1FlexGrid, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            _grid = grid : _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
        End Sub

        Public Property Style As CellStyle
            Get
                Return _grid.CellStyles(_r1, _c1)
            End Get
            Set(value As CellStyle)
                For r As Integer = Math.Min(_r1, _r2) To Math.Max(_r1, _r2)
                    For c As Integer = Math.Min(_c1, _c2) To Math.Max(_c1, _c2)
                        _grid.CellStyles(r, c) = value
                    Next
                Next
                _grid.Changed()
            End Set
        End Property
    End Class

    Public Class RowCol
        Friend Grid As C1FlexGrid
        Friend Size As Integer
        Public Property UserData As Object

        Friend Sub SetSize(value As Integer)
            Size = value
            If Grid IsNot Nothing Then Grid.Changed()
        End Sub
    End Class

    Public Class Row
        Inherits RowCol

        Public Sub New()
            Size = 20
        End Sub

        Public Property Height As Integer
            Get
                Return Size
            End Get
            Set(value As Integer)
                SetSize(value)
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
    End Class

    Public Class Column
        Inherits RowCol

        Public Sub New()
            Size = 75
        End Sub

        Public Property Width As Integer
            Get
                Return Size
            End Get
            Set(value As Integer)
                SetSize(value)
            End Set
        End Property
    End Class

    Public Class RowColCollection(Of T As {RowCol, New})
        Friend ReadOnly Grid As C1FlexGrid
        Friend ReadOnly List As New List(Of T)
        Private _fixed As Integer = 1

        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                While List.Count < value
                    List.Add(New T With {.Grid = Grid})
                End While
                If List.Count > value Then List.RemoveRange(value, List.Count - value)
                Grid.ResizeCells()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = value
                Grid.Changed()
            End Set
        End Property

        Default Public ReadOnly Property Item(i As Integer) As T
            Get
                Return List(i)
            End Get
        End Property

        ' Indexes of the rows/columns with a size above 0.
        Friend Function Visible() As List(Of Integer)
            Dim res As New List(Of Integer)
            For i As Integer = 0 To List.Count - 1
                If List(i).Size > 0 Then res.Add(i)
            Next
            Return res
        End Function
    End Class

    Public Class RowCollection
        Inherits RowColCollection(Of Row)
        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub
    End Class

    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)
        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub
    End Class

    Public Class GridPrinter
        Private _doc As PrintDocument
        Private _dlg As PrintPreviewDialog

        Public ReadOnly Property PrintDocument As PrintDocument
            Get
                If _doc Is Nothing Then _doc = New PrintDocument()
                Return _doc
            End Get
        End Property

        Public ReadOnly Property PrintPreviewDialog As PrintPreviewDialog
            Get
                If _dlg Is Nothing Then _dlg = New PrintPreviewDialog()
                Return _dlg
            End Get
        End Property

        ' Nothing means the grid's Font.
        Public Property HeaderFont As Font
    End Class

    Public Class C1FlexGrid
        Inherits System.Windows.Forms.ScrollableControl

        Private _cells(-1, -1) As Object
        Friend CellStyles(-1, -1) As CellStyle
        Private _sel() As Integer = {-1, -1, -1, -1}
        Private _header, _footer As String
        Private _printRow As Integer
        Private _hooked As Boolean

        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public ReadOnly Property Styles As New CellStyleCollection
        Public ReadOnly Property PrintParameters As New GridPrinter
        ''' <summary>
        ''' Only stored here: the stub offers no in-cell editor, whereas the library lets the user
        ''' type into scrollable cells while this is True.
        ''' </summary>
        Public Property AllowEditing As Boolean = True

        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            SetStyle(ControlStyles.ResizeRedraw, True)
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            Rows.Count = 50
            Cols.Count = 10
        End Sub

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return _cells(row, col)
            End Get
            Set(value As Object)
                _cells(row, col) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The selection changes only through this call and is only painted. The stub reacts to no
        ''' mouse or keyboard input, while the library moves the selection as the user clicks or
        ''' presses the arrow keys.
        ''' </summary>
        Public Overloads Sub [Select](row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            _sel = New Integer() {Math.Min(row1, row2), Math.Min(col1, col2), Math.Max(row1, row2), Math.Max(col1, col2)}
            Invalidate()
        End Sub

        Public Function GetCellRange(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As CellRange
            Return New CellRange(Me, row1, col1, row2, col2)
        End Function

        ' Grows or shrinks the cell store to Rows.Count x Cols.Count, keeping existing cells.
        Friend Sub ResizeCells()
            If Rows Is Nothing OrElse Cols Is Nothing Then Return
            Dim cells(Rows.Count - 1, Cols.Count - 1) As Object
            Dim st(Rows.Count - 1, Cols.Count - 1) As CellStyle
            For r As Integer = 0 To Math.Min(Rows.Count, _cells.GetLength(0)) - 1
                For c As Integer = 0 To Math.Min(Cols.Count, _cells.GetLength(1)) - 1
                    cells(r, c) = _cells(r, c)
                    st(r, c) = CellStyles(r, c)
                Next
            Next
            _cells = cells
            CellStyles = st
            Changed()
        End Sub

        Friend Sub Changed()
            If Rows Is Nothing OrElse Cols Is Nothing Then Return
            Dim w As Integer = 0, h As Integer = 0
            For Each c As Integer In Cols.Visible() : w += Cols(c).Width : Next
            For Each r As Integer In Rows.Visible() : h += Rows(r).Height : Next
            AutoScrollMinSize = New Size(w + 1, h + 1)
            Invalidate()
        End Sub

        Private Function CellText(r As Integer, c As Integer) As String
            If _cells(r, c) Is Nothing Then Return ""
            Return Convert.ToString(_cells(r, c), CultureInfo.CurrentCulture)
        End Function

        Private Shared Function IsNum(v As Object) As Boolean
            If v Is Nothing Then Return False
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.SByte To TypeCode.Decimal
                    Return True
                Case TypeCode.String
                    Dim d As Double
                    Return Double.TryParse(CStr(v), NumberStyles.Number, CultureInfo.CurrentCulture, d)
            End Select
            Return False
        End Function

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle, showSel As Boolean)
            Dim back As Color = Color.White
            Dim fixedCell As Boolean = r < Rows.Fixed OrElse c < Cols.Fixed
            If fixedCell Then
                back = SystemColors.Control
            ElseIf CellStyles(r, c) IsNot Nothing AndAlso Not CellStyles(r, c).BackColor.IsEmpty Then
                back = CellStyles(r, c).BackColor
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            If showSel AndAlso Not fixedCell AndAlso r >= _sel(0) AndAlso r <= _sel(2) AndAlso c >= _sel(1) AndAlso c <= _sel(3) Then
                Using b As New SolidBrush(Color.FromArgb(50, SystemColors.Highlight))
                    g.FillRectangle(b, rc)
                End Using
            End If
            g.DrawRectangle(Pens.DarkGray, rc)
            Dim s As String = CellText(r, c)
            If s = "" Then Return
            Dim a As Integer = CInt(Rows(r).TextAlign)
            Dim hz As Integer = a \ 3
            If hz = 3 Then hz = If(IsNum(_cells(r, c)), 2, 0)
            Using sf As New StringFormat(StringFormatFlags.NoWrap), fb As New SolidBrush(ForeColor)
                sf.Alignment = CType(hz, StringAlignment)
                sf.LineAlignment = CType(a Mod 3, StringAlignment)
                sf.Trimming = StringTrimming.EllipsisCharacter
                g.DrawString(s, Font, fb, New RectangleF(rc.X + 2, rc.Y + 1, rc.Width - 4, rc.Height - 2), sf)
            End Using
        End Sub

        Private Sub DrawRow(g As Graphics, r As Integer, x As Integer, y As Integer, vc As List(Of Integer), showSel As Boolean)
            For Each c As Integer In vc
                DrawCell(g, r, c, New Rectangle(x, y, Cols(c).Width, Rows(r).Height), showSel)
                x += Cols(c).Width
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim vc As List(Of Integer) = Cols.Visible()
            ' Fixed rows and columns are drawn at the scroll offset like all others, so they
            ' scroll out of view here. The library keeps them frozen at the top and left.
            Dim y As Integer = AutoScrollPosition.Y
            For Each r As Integer In Rows.Visible()
                If y + Rows(r).Height >= e.ClipRectangle.Top AndAlso y <= e.ClipRectangle.Bottom Then
                    DrawRow(e.Graphics, r, AutoScrollPosition.X, y, vc, True)
                End If
                y += Rows(r).Height
            Next
        End Sub

        ''' <summary>
        ''' flags is ignored here, and every cell is written as its current-culture string. In the
        ''' library, FileFlags.AsDisplayed chooses between the displayed text and the raw cell data.
        ''' </summary>
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            Dim sep As Char = If(format = FileFormatEnum.TextTab, ControlChars.Tab, ","c)
            Dim special() As Char = {sep, """"c, ControlChars.Cr, ControlChars.Lf}
            Dim sb As New System.Text.StringBuilder()
            For r As Integer = 0 To Rows.Count - 1
                For c As Integer = 0 To Cols.Count - 1
                    If c > 0 Then sb.Append(sep)
                    Dim s As String = CellText(r, c)
                    If s.IndexOfAny(special) >= 0 Then s = """" & s.Replace("""", """""") & """"
                    sb.Append(s)
                Next
                sb.AppendLine()
            Next
            IO.File.WriteAllText(fileName, sb.ToString(), New System.Text.UTF8Encoding(False))
        End Sub

        Public Sub LoadGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            Dim sep As Char = If(format = FileFormatEnum.TextTab, ControlChars.Tab, ","c)
            Dim lines As New List(Of List(Of String))
            Dim width As Integer = 0
            For Each line As String In IO.File.ReadAllLines(fileName, System.Text.Encoding.UTF8)
                lines.Add(SplitLine(line, sep))
                width = Math.Max(width, lines(lines.Count - 1).Count)
            Next
            Rows.Count = lines.Count
            Cols.Count = width
            For r As Integer = 0 To lines.Count - 1
                For c As Integer = 0 To width - 1
                    _cells(r, c) = If(c < lines(r).Count, lines(r)(c), "")
                Next
            Next
            Invalidate()
        End Sub

        Private Shared Function SplitLine(line As String, sep As Char) As List(Of String)
            Dim res As New List(Of String)
            Dim sb As New System.Text.StringBuilder()
            Dim quoted As Boolean = False
            Dim i As Integer = 0
            While i < line.Length
                Dim ch As Char = line(i)
                If quoted Then
                    If ch <> """"c Then
                        sb.Append(ch)
                    ElseIf i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                        sb.Append(ch)
                        i += 1
                    Else
                        quoted = False
                    End If
                ElseIf ch = """"c Then
                    quoted = True
                ElseIf ch = sep Then
                    res.Add(sb.ToString())
                    sb.Clear()
                Else
                    sb.Append(ch)
                End If
                i += 1
            End While
            res.Add(sb.ToString())
            Return res
        End Function

        ' Prints all visible rows and columns, paging by rows; columns wider than the page are cut off.
        Public Function PrintGrid(docName As String, flags As PrintGridFlags, header As String, footer As String) As Boolean
            Dim pd As PrintDocument = PrintParameters.PrintDocument
            pd.DocumentName = docName
            _header = header
            _footer = footer
            If Not _hooked Then
                AddHandler pd.BeginPrint, Sub(s As Object, e As PrintEventArgs) _printRow = 0
                AddHandler pd.PrintPage, AddressOf PrintPage
                _hooked = True
            End If
            If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then
                PrintParameters.PrintPreviewDialog.Document = pd
                PrintParameters.PrintPreviewDialog.ShowDialog()
            Else
                pd.Print()
            End If
            Return True
        End Function

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim g As Graphics = e.Graphics
            Dim m As Rectangle = e.MarginBounds
            Dim top As Integer = m.Top, bottom As Integer = m.Bottom
            ' Header and footer are drawn as one left-aligned block of plain text. The library
            ' splits them at tab characters into left, centre and right parts, and fills in {0}
            ' and {1} with the page number and page count.
            If Not String.IsNullOrEmpty(_header) Then
                Dim hf As Font = If(PrintParameters.HeaderFont, Font)
                Dim sz As SizeF = g.MeasureString(_header, hf, m.Width)
                g.DrawString(_header, hf, Brushes.Black, New RectangleF(m.Left, top, m.Width, sz.Height))
                top += CInt(Math.Ceiling(sz.Height)) + 10
            End If
            If Not String.IsNullOrEmpty(_footer) Then
                Dim sz As SizeF = g.MeasureString(_footer, Font, m.Width)
                bottom -= CInt(Math.Ceiling(sz.Height))
                g.DrawString(_footer, Font, Brushes.Black, New RectangleF(m.Left, bottom, m.Width, sz.Height))
                bottom -= 10
            End If
            Dim vr As List(Of Integer) = Rows.Visible()
            Dim vc As List(Of Integer) = Cols.Visible()
            Dim y As Integer = top
            While _printRow < vr.Count
                Dim r As Integer = vr(_printRow)
                If y + Rows(r).Height > bottom AndAlso y > top Then Exit While
                DrawRow(g, r, m.Left, y, vc, False)
                y += Rows(r).Height
                _printRow += 1
            End While
            e.HasMorePages = _printRow < vr.Count
        End Sub

    End Class

End Namespace
