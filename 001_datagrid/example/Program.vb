' Exports a small table to plain.xls and ckd.xls (the Excel stand-in writes them as text).
Module Program
    Sub Main(ByVal args As String())
        ' The output folder is the first command-line argument, or the current directory when none
        ' is given.
        Dim folder = If(args.Length > 0, args(0), ".")
        Dim body As New DataTable("body")
        For Each c In {"c1", "c2", "c3", "c4", "name", "spec", "unit", "brand", "supplier", "qty", "price"}
            body.Columns.Add(c)
        Next
        body.Rows.Add("1", "", "", "", "钢管", "DN50", "米", "宝钢", "甲", "10", "12.5")
        body.Rows.Add("2", "", "", "", "阀门", "DN50", "个", "", "乙", "2", "80")
        Dim control As New DataTable
        For Each c In {"tabfield", "i_headtext", "i_align"}
            control.Columns.Add(c)
        Next
        ' The control table is built by index from these headings and the body columns, so both
        ' lists must keep the same length and order.
        Dim heads = {"编号", "类别", "部门", "仓库", "名称", "规格", "单位", "品牌", "供应商", "数量", "单价"}
        For i = 0 To heads.Length - 1
            ' Each control row maps a body column name to its heading and an alignment code: qty
            ' and price (i >= 9) get 7, which getalign maps to right alignment, and the rest get 1
            ' (left).
            control.Rows.Add(body.Columns(i).ColumnName, heads(i), If(i >= 9, "7", "1"))
        Next
        Dim header As New DataTable
        For Each c In {"JC", "thdh", "mc", "addr", "linkman", "tele", "mobile", "thrq"}
            header.Columns.Add(c)
        Next
        header.Rows.Add("一公司", "TH001", "某供应商", "广州", "张三", "020-1", "138", "2024-06-01")

        ' With offset 6 the heading line lands on the seventh line of the sheet. One exporter
        ' serves both files, and only OutFilePath and the layout name change between the calls.
        Dim export As New datagrid.exportexcel(body.DefaultView, "材料单") With {
            .BodyTable = body, .control = control, .HeaderTable = header, .offset = 6, .addline_b = 1}
        export.OutFilePath = IO.Path.Combine(folder, "plain.xls")
        ' An empty layout name gives the plain sheet; "ckd" gives the delivery-slip layout.
        export.CreateExcel("")
        export.OutFilePath = IO.Path.Combine(folder, "ckd.xls")
        export.CreateExcel("ckd")
        Console.WriteLine("wrote plain.xls and ckd.xls in " & folder)
    End Sub
End Module
