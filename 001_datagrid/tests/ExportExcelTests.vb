Imports datagrid
Imports Microsoft.Office.Interop.Excel

' exportexcel on the Excel stand-in: the plain sheet and the "ckd" delivery-slip layout.
Public Class ExportExcelTests

    ''' <summary>
    ''' Control rows name the columns in upper case, yet the plain test still expects every heading,
    ''' so matching control rows to body columns ignores case. Each call writes to its own temp
    ''' file.
    ''' </summary>
    Private Function Export() As exportexcel
        Dim body As New System.Data.DataTable("body")
        For Each c In {"c1", "c2", "c3", "c4", "name", "spec", "unit", "brand", "supplier", "qty", "price"}
            body.Columns.Add(c)
        Next
        ' The DBNull spec is expected to come out as an empty cell in both layouts.
        body.Rows.Add("1", "a", "b", "c", "钢管", DBNull.Value, "米", "宝钢", "甲", "10", "12.5")
        body.Rows.Add("2", "a", "b", "c", "阀门", "DN50", "个", "", "乙", "2", "80")
        Dim control As New System.Data.DataTable
        For Each c In {"tabfield", "i_headtext", "i_align"}
            control.Columns.Add(c)
        Next
        Dim heads = {"编号", "类别", "部门", "仓库", "名称", "规格", "单位", "品牌", "供应商", "数量", "单价"}
        For i = 0 To heads.Length - 1
            control.Rows.Add(body.Columns(i).ColumnName.ToUpper, heads(i), "1")
        Next
        Dim header As New System.Data.DataTable
        For Each c In {"JC", "thdh", "mc", "addr", "linkman", "tele", "mobile", "thrq"}
            header.Columns.Add(c)
        Next
        header.Rows.Add("一公司", "TH1", "供应商甲", "广州", "张三", "020", "138", "6月1日")
        Return New exportexcel(body.DefaultView, "材料单") With {.BodyTable = body, .control = control, .HeaderTable = header,
            .offset = 6, .addline_b = 1, .OutFilePath = IO.Path.GetTempFileName()}
    End Function

    Private Function Cells(ByVal ex As exportexcel) As String()()
        ' Reads the written file back as tab-separated rows; index 6 is the heading line because
        ' offset is 6.
        Return IO.File.ReadAllLines(ex.OutFilePath).Select(Function(l) l.Split(vbTab)).ToArray()
    End Function

    <Fact>
    Public Sub PlainExportWritesHeadersRowsAndBorders()
        Dim ex = Export()
        ex.CreateExcel("")
        Dim s = Cells(ex)
        Assert.Equal({"编号", "类别", "部门", "仓库", "名称", "规格", "单位", "品牌", "供应商", "数量", "单价"}, s(6))
        Assert.Equal({"1", "a", "b", "c", "钢管", "", "米", "宝钢", "甲", "10", "12.5"}, s(7))
        Assert.Equal("阀门", s(8)(4))
        ' Six offset lines, one heading line and two data rows make nine lines.
        Assert.Equal(9, s.Length)
        ' With the first control row gone, 单价 still sits at index 10, so each heading is placed at
        ' its body column's position, found by name rather than by its order in the control table.
        ex.control.Rows.RemoveAt(0)
        ex.CreateExcel("")
        Assert.Equal("单价", Cells(ex)(6)(10))
        ex.OutFilePath = IO.Path.Combine(IO.Path.GetTempPath(), "no-such-folder", "x.xls")
        ' A path inside a folder that does not exist makes CreateExcel throw.
        Assert.ThrowsAny(Of Exception)(Sub() ex.CreateExcel(""))

        ' creatxls and fillsheet are called directly so the sheet can be inspected. A7:K10 runs
        ' from the heading row to one row past the last data row, with thin inner lines and a
        ' medium outer edge.
        Dim app As New ApplicationClass
        ex.creatxls(app)
        ex.fillsheet(app)
        Dim sheet = app.Workbooks(1).Worksheets("材料单")
        Assert.Equal(1, sheet.Range("A7:K10").Borders.Weight)
        Assert.Equal(XlBorderWeight.xlMedium, sheet.Range("A7:A10").Borders(XlBordersIndex.xlEdgeLeft).Weight)
        Assert.Equal(XlBorderWeight.xlMedium, sheet.Range("K7:K10").Borders(XlBordersIndex.xlEdgeRight).Weight)
        Assert.Equal(XlBorderWeight.xlMedium, sheet.Range("A10:K10").Borders(XlBordersIndex.xlEdgeBottom).Weight)
    End Sub

    <Fact>
    Public Sub CkdLayoutNumbersTotalsAndHeads()
        Dim ex = Export()
        ex.CreateExcel("ckd")
        Dim s = Cells(ex)
        ' In the ckd layout column A stays blank, 序号 numbers the rows and c2 to c4 are dropped;
        ' 合计, 领用人 and 时间 follow the price.
        Assert.Equal({"", "序号", "名称", "规格", "单位", "品牌", "供应商", "数量", "单价", "合计", "领用人", "时间"}, s(6).Take(12).ToArray())
        ' 合计 is qty times price: 10 × 12.5 = 125, and the second row gives 2 × 80 = 160, so the
        ' total row below shows 285.
        Assert.Equal({"", "1", "钢管", "", "米", "宝钢", "甲", "10", "12.5", "125"}, s(7).Take(10).ToArray())
        Assert.Equal({"2", "阀门"}, s(8).Skip(1).Take(2).ToArray())
        Assert.Equal("160", s(8)(9))
        Assert.Equal("285", s(9)(9))
        Assert.Equal("材料单", s(0)(1))
        ' JC and thdh are joined into one cell, while linkman, tele, mobile and thrq share
        ' another, separated by spaces.
        Assert.Equal("一公司TH1", s(1)(11))
        Assert.Equal({"供应商：", "供应商甲"}, s(2).Skip(2).Take(2).ToArray())
        Assert.Equal("张三 020  138  6月1日", s(4)(3))
        Assert.Equal("合计", s(9)(2))
        ' Row index 5 holds only JC with 工程材料计划 appended, plus the unit note.
        Assert.Equal({"一公司工程材料计划", "单位：元"}, s(5).Where(Function(v) v <> "").ToArray())
    End Sub

    <Fact>
    Public Sub GetalignMapsTheThreeCodes()
        ' getalign maps 1 to left, 4 to center and 7 to right, and any other code, such as 2,
        ' falls back to left.
        Dim ex As New exportexcel
        Assert.Equal(XlHAlign.xlHAlignLeft, ex.getalign(1))
        Assert.Equal(XlHAlign.xlHAlignCenter, ex.getalign(4))
        Assert.Equal(XlHAlign.xlHAlignRight, ex.getalign(7))
        Assert.Equal(XlHAlign.xlHAlignLeft, ex.getalign(2))
    End Sub
End Class
