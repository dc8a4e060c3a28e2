' Stand-in for Excel's interop types (Microsoft.Office.Interop.Excel), which need Excel itself, a
' host program reached through COM that can't be had here. Only the members that datagrid's
' exportexcel calls. The cells live in memory: values, 2-D array writes, column inserts and
' deletes, the fill series and merged ranges do their real work; formatting is kept as plain
' properties of the ranges (one Range object an address of a sheet); SaveAs writes the first
' sheet's values as text, a line a row and a tab between cells.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlAutoFillType
        xlFillSeries = 2
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
        xlMedium = -4138
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property SheetsInNewWorkbook As Integer = 1
        Public Property Visible As Boolean

        Public ReadOnly Property Worksheets As Sheets
            Get
                ' Always returns the first workbook's sheets, while Excel's Application.Worksheets
                ' returns those of the active workbook.
                Return Workbooks(1).Worksheets
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here, whereas Excel's Quit shuts the Excel application down.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application
        Private ReadOnly books As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Add() As Workbook
            Dim book As New Workbook
            For i = 1 To app.SheetsInNewWorkbook
                book.Worksheets.Add()
            Next
            books.Add(book)
            Return book
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Workbook
            Get
                Return books(index - 1)
            End Get
        End Property
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets

        Public Sub SaveAs(ByVal Filename As Object)
            IO.File.WriteAllLines(CStr(Filename), Worksheets(1).Lines())
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly list As New List(Of Worksheet)

        Public Function Add() As Worksheet
            Dim sheet As New Worksheet With {.Name = "Sheet" & (list.Count + 1)}
            list.Add(sheet)
            Return sheet
        End Function

        Default Public ReadOnly Property Item(ByVal index As Object) As Worksheet
            Get
                ' An unknown name ends in an InvalidOperationException from First, where Excel
                ' raises a COMException.
                If TypeOf index Is String Then Return list.First(Function(s) String.Equals(s.Name, index, StringComparison.OrdinalIgnoreCase))
                Return list(CInt(index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Const MaxRow As Integer = 1048576
        Public Property Name As String
        Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Friend ReadOnly Merged As New List(Of Range)
        Private ReadOnly ranges As New Dictionary(Of String, Range)

        Friend Function GetRange(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer) As Range
            Dim key = String.Join(",", Math.Min(r1, r2), Math.Min(c1, c2), Math.Max(r1, r2), Math.Max(c1, c2))
            If Not ranges.ContainsKey(key) Then ranges(key) = New Range(Me, Math.Min(r1, r2), Math.Min(c1, c2), Math.Max(r1, r2), Math.Max(c1, c2))
            Return ranges(key)
        End Function

        ' An address such as "A1", "L2:N2" or "A:N", or two corners (addresses or ranges).
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim a = Corner(Cell1)
                Dim b = If(Cell2 Is Nothing, a, Corner(Cell2))
                Return GetRange(Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column), Math.Max(a.LastRow, b.LastRow), Math.Max(a.LastColumn, b.LastColumn))
            End Get
        End Property

        Private Function Corner(ByVal cell As Object) As Range
            If TypeOf cell Is Range Then Return cell
            Dim parts = CStr(cell).ToUpperInvariant().Split(":"c)
            Dim first = Parse(parts(0)), last = Parse(parts(parts.Length - 1))
            Return New Range(Me, If(first.Item1 = 0, 1, first.Item1), first.Item2, If(last.Item1 = 0, MaxRow, last.Item1), last.Item2)
        End Function

        Private Shared Function Parse(ByVal address As String) As Tuple(Of Integer, Integer)
            Dim col = 0, i = 0
            While i < address.Length AndAlso Char.IsLetter(address(i))
                col = col * 26 + AscW(address(i)) - AscW("A"c) + 1
                i += 1
            End While
            Return Tuple.Create(If(i < address.Length, CInt(address.Substring(i)), 0), col)
        End Function

        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return GetRange(RowIndex, ColumnIndex, RowIndex, ColumnIndex)
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal index As Integer) As Range
            Get
                Return GetRange(1, index, MaxRow, index)
            End Get
        End Property

        Friend Function Cell(ByVal row As Integer, ByVal col As Integer) As Object
            Dim v As Object = Nothing
            Values.TryGetValue(Tuple.Create(row, col), v)
            Return v
        End Function

        Friend Sub SetCell(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            If value Is Nothing Then Values.Remove(Tuple.Create(row, col)) Else Values(Tuple.Create(row, col)) = value
        End Sub

        ' Moves every cell at or right of column "at" by "by" columns; a negative "by" first drops
        ' the columns it covers.
        Friend Sub ShiftColumns(ByVal at As Integer, ByVal by As Integer)
            Dim moved = Values.Where(Function(kv) kv.Key.Item2 >= at).ToList()
            For Each kv In moved
                Values.Remove(kv.Key)
            Next
            For Each kv In moved
                If by < 0 AndAlso kv.Key.Item2 < at - by Then Continue For
                Values(Tuple.Create(kv.Key.Item1, kv.Key.Item2 + by)) = kv.Value
            Next
        End Sub

        Friend Function Lines() As List(Of String)
            Dim rows = If(Values.Count = 0, 0, Values.Keys.Max(Function(k) k.Item1))
            Dim cols = If(Values.Count = 0, 0, Values.Keys.Max(Function(k) k.Item2))
            Dim text As New List(Of String)
            For r = 1 To rows
                text.Add(String.Join(vbTab, Enumerable.Range(1, cols).Select(Function(c) Convert.ToString(Cell(r, c), Globalization.CultureInfo.InvariantCulture))))
            Next
            Return text
        End Function
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Public ReadOnly Row, Column, LastRow, LastColumn As Integer
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
        Public ReadOnly Property Interior As New Interior
        Public Property HorizontalAlignment As Object
        Public Property ColumnWidth As Object
        Public Property AutoFitted As Boolean

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
            Me.sheet = sheet
            Me.Row = row
            Me.Column = column
            Me.LastRow = lastRow
            Me.LastColumn = lastColumn
        End Sub

        ' One cell's value; a 2-D array writes its top-left part cell by cell, any other value goes
        ' to every cell, and a merged range keeps it in its top-left cell. As in Excel, a range that
        ' covers only part of a merged range can't be written.
        Public Property Value As Object
            Get
                If Row = LastRow AndAlso Column = LastColumn Then Return sheet.Cell(Row, Column)
                Dim a(LastRow - Row, LastColumn - Column) As Object
                For r = Row To LastRow
                    For c = Column To LastColumn
                        a(r - Row, c - Column) = sheet.Cell(r, c)
                    Next
                Next
                Return a
            End Get
            Set(ByVal v As Object)
                If sheet.Merged.Any(Function(m) m.Row <= LastRow AndAlso m.LastRow >= Row AndAlso m.Column <= LastColumn AndAlso m.LastColumn >= Column AndAlso
                                        (m.Row < Row OrElse m.LastRow > LastRow OrElse m.Column < Column OrElse m.LastColumn > LastColumn)) Then
                    Throw New System.Runtime.InteropServices.COMException("Cannot change part of a merged cell.")
                End If
                Dim array = TryCast(v, Array)
                For r = Row To LastRow
                    For c = Column To LastColumn
                        If Hidden(r, c) Then Continue For
                        If array Is Nothing Then
                            sheet.SetCell(r, c, v)
                        ElseIf r - Row <= array.GetUpperBound(0) AndAlso c - Column <= array.GetUpperBound(1) Then
                            sheet.SetCell(r, c, array.GetValue(r - Row, c - Column))
                        End If
                    Next
                Next
            End Set
        End Property

        ' A cell inside a merged range other than its top-left one.
        Private Function Hidden(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return sheet.Merged.Any(Function(m) r >= m.Row AndAlso r <= m.LastRow AndAlso c >= m.Column AndAlso c <= m.LastColumn AndAlso (r <> m.Row OrElse c <> m.Column))
        End Function

        Public Function Offset(Optional ByVal RowOffset As Integer = 0, Optional ByVal ColumnOffset As Integer = 0) As Range
            Return sheet.GetRange(Row + RowOffset, Column + ColumnOffset, LastRow + RowOffset, LastColumn + ColumnOffset)
        End Function

        Public Function Resize(ByVal RowSize As Integer, ByVal ColumnSize As Integer) As Range
            Return sheet.GetRange(Row, Column, Row + RowSize - 1, Column + ColumnSize - 1)
        End Function

        Public ReadOnly Property EntireColumn As Range
            Get
                Return sheet.GetRange(1, Column, Worksheet.MaxRow, LastColumn)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return Me
            End Get
        End Property

        ' Inserts as many blank columns as the range spans, at its first column.
        Public Sub Insert()
            sheet.ShiftColumns(Column, LastColumn - Column + 1)
        End Sub

        ''' <summary>
        ''' Shift is ignored here: whole columns are always removed and later columns move left. In
        ''' Excel, a range that isn't whole columns removes only its own cells, shifted up or left
        ''' by Shift.
        ''' </summary>
        Public Sub Delete(Optional ByVal Shift As Object = Nothing)
            sheet.ShiftColumns(Column, -(LastColumn - Column + 1))
        End Sub

        ' xlFillSeries from this cell down or right over the destination: numbers count up by one,
        ' anything else is copied.
        Public Sub AutoFill(ByVal Destination As Range, Optional ByVal Type As XlAutoFillType = XlAutoFillType.xlFillSeries)
            ' Type is ignored and Destination is not checked, while Excel fails when Destination
            ' doesn't contain the source range. Numbers count up from the destination's first
            ' cell.
            Dim start = sheet.Cell(Row, Column)
            Dim k = 0
            For r = Destination.Row To Destination.LastRow
                For c = Destination.Column To Destination.LastColumn
                    sheet.SetCell(r, c, If(IsNumeric(start), CDbl(start) + k, start))
                    k += 1
                Next
            Next
        End Sub

        Public Sub Merge()
            sheet.Merged.Add(Me)
        End Sub

        Public Sub AutoFit()
            ' Only sets the flag and changes no column width, unlike Excel.
            AutoFitted = True
        End Sub
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Object
    End Class

    Public Class Interior
        Public Property ColorIndex As Object
    End Class

    Public Class Border
        Public Property Weight As Object
    End Class

    Public Class Borders
        Public Property Weight As Object
        Private ReadOnly edges As New Dictionary(Of XlBordersIndex, Border)

        Default Public ReadOnly Property Item(ByVal Index As XlBordersIndex) As Border
            Get
                If Not edges.ContainsKey(Index) Then edges(Index) = New Border
                Return edges(Index)
            End Get
        End Property
    End Class
End Namespace
