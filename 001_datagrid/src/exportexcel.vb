' Exports a DataTable to an Excel workbook through Excel automation and saves it to disk.
' CreateExcel fixes the order of work. creatxls makes a one-sheet workbook named Title. fillsheet
' writes BodyTable's column names and values with the header on row offset+1, renames and aligns
' the columns listed in control, and draws borders. For "ckd", FormatReport then reshapes that
' same sheet into a report with serial numbers, a line total, and a header block taken from
' HeaderTable's first row. saveexcel saves to OutFilePath and quits Excel. The steps share Title,
' offset, addline_b and BodyTable, so these must be set before CreateExcel.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal
Public Class exportexcel
    Private _sourceView As DataView
    Private _title As String   'sheet 标题
    Private _outFilePath As String
    Private _inputFilePath As String
    Private _bodyTable As DataTable
    ''' <summary>
    ''' Rows left above the table; the header row is sheet row offset+1. For example, offset 6 puts
    ''' the header on row 7 and the first data row on row 8.
    ''' </summary>
    Private _offset As Integer
    ''' <summary>
    ''' Column settings read by fillsheet: rows whose tabfield matches a header get i_headtext as
    ''' the new header and i_align as the alignment code.
    ''' </summary>
    Private _control As DataTable
    ''' <summary>
    ''' Extra rows counted after the data rows. With offset 6, 3 body rows and addline_b 1, the
    ''' bordered block ends on row 6+3+1+1 = 11, which is also the row FormatReport uses for the
    ''' total.
    ''' </summary>
    Private _addline_b As Integer
    ''' <summary>
    ''' Only row 0 is read, by FormatReport, for the report's header texts.
    ''' </summary>
    Private _headerTable As DataTable
    Public Property HeaderTable() As DataTable
        Get
            Return _headerTable
        End Get
        Set(ByVal value As DataTable)
            _headerTable = value
        End Set
    End Property
    Public Property addline_b() As Integer
        Get
            Return _addline_b
        End Get
        Set(ByVal value As Integer)
            _addline_b = value
        End Set
    End Property
    Public Property control() As DataTable
        Get
            Return _control
        End Get
        Set(ByVal value As DataTable)
            _control = value
        End Set
    End Property
    Public Property offset() As Integer
        Get
            Return _offset
        End Get
        Set(ByVal value As Integer)
            _offset = value
        End Set
    End Property

    Public Property SourceView() As DataView
        Get
            Return _sourceView
        End Get
        Set(ByVal Value As DataView)
            _sourceView = Value
        End Set
    End Property
    Public Property BodyTable() As DataTable
        Get
            Return _bodyTable
        End Get
        Set(ByVal Value As DataTable)
            _bodyTable = Value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property
    '保存路径
    Public Property OutFilePath() As String
        Get
            Return _outFilePath
        End Get
        Set(ByVal Value As String)
            _outFilePath = Value
        End Set
    End Property
    Public Property InputFilePath() As String
        Get
            Return _inputFilePath
        End Get
        Set(ByVal Value As String)
            _inputFilePath = Value
        End Set
    End Property
    Sub New()
        MyBase.New()
    End Sub
    Sub New(ByVal dav As DataView, ByVal titlef As String)
        MyBase.New()
        SourceView = dav
        Title = titlef
    End Sub
    ''' <summary>
    ''' Excel stays hidden throughout; su "ckd" is the only value that adds report formatting, and
    ''' any other value saves the plain grid.
    ''' </summary>
    Sub CreateExcel(ByVal su As String)
        Dim myapp As Excel.Application
        myapp = New Excel.ApplicationClass
        myapp.Visible = False
        creatxls(myapp)
        fillsheet(myapp)
        Select Case su
            Case "ckd"
                FormatReport(myapp)
        End Select
        saveexcel(myapp)
    End Sub
    Sub creatxls(ByVal myexcel As Excel.Application)
        ' With exactly one sheet in the new book, "sheet1" is that sheet; renaming it to Title is
        ' what lets fillsheet and FormatReport find it again.
        myexcel.SheetsInNewWorkbook = 1
        Dim mybook As Workbook = myexcel.Workbooks.Add
        Dim mysheet1 As Worksheet = myexcel.Worksheets("sheet1")
        mysheet1.Name = Title
    End Sub
    Sub addsheet(ByVal mybook As Workbook)
        ' Adds a sheet named Title with columns A:N filled in colour index 10.
        Dim mysheet As Worksheet = mybook.Worksheets.Add
        mysheet.Name = Title
        mysheet.Range("A:N").Interior.ColorIndex = 10
    End Sub
    Sub saveexcel(ByVal myapp As Excel.Application)
        Dim mybook As Workbook = myapp.Workbooks(1)
        ' Quit runs whether SaveAs succeeds or not; a failed save reaches the caller.
        Try
            mybook.SaveAs(OutFilePath)
        Finally
            myapp.Quit()
        End Try
    End Sub
    ''' <summary>
    ''' Rearranges columns first. Inserting at E, deleting A:D and inserting a new A drops the first
    ''' four body columns, leaves A as a narrow margin and B as a serial-number column, and moves
    ''' the fifth body column to C.
    ''' </summary>
    Sub FormatReport(ByVal myapp As Excel.Application)
        Dim _c As Integer = BodyTable.Columns.Count
        Dim _rows As Integer = BodyTable.Rows.Count
        Dim mysheet As Worksheet = myapp.Workbooks(1).Worksheets(Title)

        Dim _rg1 As Range
        Dim _r As Range
        _r = mysheet.Range("E:E")
        _r.Insert()

        _r = mysheet.Range("A:D")

        _r.EntireColumn.Delete(0)

        _r = mysheet.Range("A:A")
        _r.Insert()

        _r = mysheet.Range("A:A")
        _r.ColumnWidth = 1
        _r = mysheet.Range("B:B")
        _r.ColumnWidth = 4

        _rg1 = mysheet.Range("A1")
        _r = _rg1.Offset(offset, 1)
        _r.Value = "序号"
        _r = _r.Offset(1, 0)
        ' Numbers the data rows 1, 2, 3… by filling the series down _rows cells; with one row only
        ' the 1 is written.
        _r.Value = 1
        If _rows > 1 Then
            _r.AutoFill(mysheet.Range(_r, _r.Offset(_rows - 1, 0)), Excel.XlAutoFillType.xlFillSeries)
        End If

        _r = mysheet.Range("A:A")
        _r.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ' Scans the header row for the first "单价" cell. Three blank columns are inserted after it
        ' and given headers, then column 10 gets column 8 times column 9 for each data row. The
        ' running sum goes into column 10 of the total row.
        For ii As Integer = 0 To _c - 1

            _r = _rg1.Offset(offset, ii)
            If _r.Value = "单价" Then

                _rg1 = mysheet.Columns(_r.Column + 1)
                _rg1.Insert()
                _rg1.Insert()
                _rg1.Insert()
                _rg1 = _r.Offset(0, 1)
                _rg1.Value = "合计"
                _rg1 = _r.Offset(0, 2)
                _rg1.Value = "领用人"
                _rg1 = _r.Offset(0, 3)
                _rg1.Value = "时间"
                _r = _r.Offset(0, 1)
                Dim fld As Decimal = 0
                For jj As Integer = 1 To _rows
                    ' Data row jj sits on sheet row offset+1+jj; with offset 6, jj = 1 is row 8.
                    mysheet.Cells(offset + 1 + jj, 10).value = mysheet.Cells(offset + 1 + jj, 8).value * mysheet.Cells(offset + 1 + jj, 9).value
                    fld = fld + mysheet.Cells(offset + 1 + jj, 10).value
                Next
                mysheet.Cells(offset + 1 + _rows + addline_b, 10).value = fld
                Exit For
            End If
        Next

        _rg1 = mysheet.Range("A1")
        ' Font covers the header row down to the total row, across columns B to _c+1.
        _r = mysheet.Range(_rg1.Offset(offset, 1), _rg1.Offset(offset + _rows + addline_b, _c))
        _r.Font.Name = "黑体"
        _r.Font.Size = 10

        _rg1 = mysheet.Range(_rg1.Offset(offset, 1), _rg1.Offset(offset + _rows + addline_b, 1))
        _rg1.Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium

        'make head
        _rg1 = mysheet.Range("A1")
        ' The title is merged over row 1 from B to column _c+1, matching the table's shifted
        ' width.
        _rg1 = mysheet.Range("B1", _rg1.Offset(0, _c))
        _rg1.Merge()
        _rg1.Value = Title
        _rg1.HorizontalAlignment = Excel.XlVAlign.xlVAlignCenter
        _rg1.Font.Size = 16
        _rg1.Font.Name = "黑体"

        'make head2
        _rg1 = mysheet.Range("L2:N2")
        _rg1.Merge()

        ' JC and thdh are joined with no separator into the merged L2:N2 cell.
        _rg1.Value = HeaderTable.Rows(0)("JC") & HeaderTable.Rows(0)("thdh")
        _rg1.Font.Name = "黑体"
        _rg1.Font.Size = 10

        _rg1 = mysheet.Range("C3")
        _rg1.Value = "供应商："
        ' Each label in C3:C5 gets a merged value cell from D to column _c+1, since offset _c-2
        ' from column C lands on column _c+1.
        _r = mysheet.Range(_rg1.Offset(0, 1), _rg1.Offset(0, _c - 2))
        _r.Merge()
        _r.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        _r.Value = IIf(HeaderTable.Rows(0)("mc") Is Nothing, "", HeaderTable.Rows(0)("mc"))
        _r = _rg1.Offset(1, 0)
        _r.Value = "地  址："
        _r = mysheet.Range(_rg1.Offset(1, 1), _rg1.Offset(1, _c - 2))
        _r.Merge()
        _r.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        ' Concatenating with "" makes the cell receive text rather than the raw field object.
        _r.Value = HeaderTable.Rows(0)("addr") & ""
        _r = _rg1.Offset(2, 0)
        _r.Value = "联系人："
        _r = mysheet.Range(_rg1.Offset(2, 1), _rg1.Offset(2, _c - 2))
        _r.Merge()
        _r.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        _r.Value = HeaderTable.Rows(0)("linkman") & " " &
                     HeaderTable.Rows(0)("tele") & "  " &
                     HeaderTable.Rows(0)("mobile") & "  " &
                     HeaderTable.Rows(0)("thrq")

        'make head3
        _r = mysheet.Range(_rg1, _rg1.Offset(3, 11))
        _r.Font.Name = "黑体"
        _r.Font.Size = 10
        'make head4 ("C3")
        _r = mysheet.Range(_rg1.Offset(3, 0), _rg1.Offset(3, 10))
        _r.Merge()
        _r.Value = HeaderTable.Rows(0)("JC") & "工程材料计划"
        _r.Font.Name = "黑体"
        _r.Font.Size = 16
        _r.HorizontalAlignment = Excel.XlVAlign.xlVAlignCenter
        _r = _rg1.Offset(3, 11)
        _r.Value = "单位：元"
        _r.Font.Name = "黑体"
        _r.Font.Size = 10
        _r.ColumnWidth = 8

        _rg1 = mysheet.Range(mysheet.Cells(offset + 1 + _rows + addline_b, 3), mysheet.Cells(offset + 1 + _rows + addline_b, 9))
        _rg1.Merge()
        _rg1.Value = "合计"
        _rg1.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        ' Signature labels go one row below the total row, in columns C and L.
        _rg1 = mysheet.Cells(offset + 2 + _rows + addline_b, 3)
        _rg1.Value = "施工部门："
        _rg1.Font.Name = "黑体"
        _rg1.Font.Size = 10
        _rg1 = mysheet.Cells(offset + 2 + _rows + addline_b, 12)
        _rg1.Value = "负责人："
        _rg1.Font.Name = "黑体"
        _rg1.Font.Size = 10

        ' Resets the fill of A:T to automatic.
        mysheet.Range("A:T").Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
    End Sub
    Sub fillsheet(ByVal myapp As Excel.Application)
        Dim _rows As Integer = BodyTable.Rows.Count
        Dim _c As Integer = BodyTable.Columns.Count
        Dim _s As Integer = 1
        ' Array bounds are upper indices, so it holds (_rows+2+addline_b) × (_c+1) cells. Row 0
        ' takes the column names, and rows 1.._rows take the values.
        Dim s(_rows + 1 + addline_b, _c) As String
        Dim mysheet As Worksheet = myapp.Workbooks(1).Worksheets(Title)

        Dim _rg1 As Range
        Dim _r As Range
        _rg1 = mysheet.Range("A1")
        _rg1 = _rg1.Offset(offset, 0)

        For i As Integer = 0 To _c - 1
            s(0, i) = BodyTable.Columns.Item(i).ColumnName
        Next

        For i As Integer = 1 To _rows
            ' _s is 1, so ii runs over every column, 0 to _c-1.
            For ii As Integer = 0 To _c - _s
                ' DBNull fields are skipped, so their array slot stays Nothing and the cell is
                ' written empty.
                If Not IsDBNull(BodyTable.Rows(i - 1)(ii)) Then
                    s(i, ii) = BodyTable.Rows(i - 1)(ii)
                End If
            Next
        Next
        ' One bulk write of the 2-D array; Resize takes only the top-left (_rows + 1) × _c part, so
        ' the extra row and column the array bounds allow are never written.
        _rg1.Resize(_rows + 1, _c).Value = s

        _rg1 = mysheet.Range("A1").Offset(offset, 0)

        ' Each control row is matched against every header cell, so one control row can rename and
        ' align several columns with the same name.
        For i As Integer = 0 To control.Rows.Count - 1
            ' Checks every header cell of the body's columns, comparing names case-insensitively
            ' against tabfield.
            For ii As Integer = 0 To _c - 1
                _r = _rg1.Offset(0, ii)
                If _r.Value.ToString.ToLower = control.Rows(i)("tabfield").ToString.ToLower Then
                    _r.Value = control.Rows(i)("i_headtext")
                    _r = mysheet.Range(_r, _r.Offset(_rows, 0))
                    ' Alignment covers the header cell and the _rows data rows below it.
                    _r.HorizontalAlignment = getalign(Val(control.Rows(i)("i_align")))
                    _r.Columns.AutoFit()
                End If
            Next
        Next
        _rg1 = mysheet.Range("A1")
        ' A thin grid covers the header through the last addline_b row. The lines below set medium
        ' outer edges, a thin line under the header, centred headers and a medium bottom edge.
        mysheet.Range(_rg1.Offset(offset, 0), _rg1.Offset(offset + _rows + addline_b, _c - 1)).Borders.Weight = 1
        mysheet.Range(_rg1.Offset(offset, 0), _rg1.Offset(offset + _rows + addline_b, 0)).Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium
        mysheet.Range(_rg1.Offset(offset, _c - 1), _rg1.Offset(offset + _rows + addline_b, _c - 1)).Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = Excel.XlBorderWeight.xlMedium
        mysheet.Range(_rg1.Offset(offset, 0), _rg1.Offset(offset, _c - 1)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlMedium
        mysheet.Range(_rg1.Offset(offset, 0), _rg1.Offset(offset, _c - 1)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlThin
        mysheet.Range(_rg1.Offset(offset, 0), _rg1.Offset(offset, _c - 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        mysheet.Range(_rg1.Offset(offset + _rows + addline_b, 0), _rg1.Offset(offset + _rows + addline_b, _c - 1)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium

    End Sub
    ''' <summary>
    ''' Codes 4 and 7 map to center and right; 1 and any other code to left.
    ''' </summary>
    Function getalign(ByVal ai As Integer) As Excel.XlHAlign
        Select Case ai
            Case 1
                Return Excel.XlHAlign.xlHAlignLeft
            Case 4
                Return Excel.XlHAlign.xlHAlignCenter
            Case 7
                Return Excel.XlHAlign.xlHAlignRight
            Case Else
                Return Excel.XlHAlign.xlHAlignLeft
        End Select
    End Function

End Class
