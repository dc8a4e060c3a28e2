Imports datagrid

''' <summary>
''' A field table built with createctab and itab drives both the panel layout (input2012) and the
''' grid (madedatagrid2012). After Laid, dg.info is already set, since later tests pass it on
''' without assigning it. listgroup2012, initdat2012, availabilitys and the SQL builders then work
''' on that panel.
''' </summary>
Public Class datagridATests

    ' The field table as the program's forms build it: createctab, then one itab row a field.
    Private Function Fields(ByVal dg As datagridA) As DataTable
        ' itab returns the table with the new row, so each result must be reassigned to t. The
        ' seven fields cover textbox, combobox, radiobutton, datetimepicker and checkbox.
        Dim t As DataTable = dg.createctab("con")
        ' id is laid out hidden in both form and grid, and, like flag, it is absent from the
        ' generated insert and update text.
        t = dg.itab(t, 1, "t", "", "id", 10, "ID", "textbox", "int", 4, 7, "", False, "", 18, False, False, False, True, "", False, 20, 15, True, False, False, False, "textbox", 10, 100, True)
        ' company is required: emptying it makes availabilitys fail with 为必输项 and makes
        ' insertrecord2012 return "-1000". Its initial value "init" is what initdat2012 fills in.
        t = dg.itab(t, 2, "t", "", "company", 20, "公司名称", "textbox", "String", 6, 1, "", True, "", 18, False, False, True, True, "init", True, 80, 40, True, True, True, True, "textbox", 20, 100, True)
        ' amount is numeric with initial "7". Non-numeric text fails availabilitys with 为数值类型, and
        ' the value is written unquoted in SQL.
        t = dg.itab(t, 3, "t", "", "amount", 30, "数量", "textbox", "integer", 4, 7, "", True, "", 18, False, False, True, True, "7", False, 50, 40, True, True, False, True, "textbox", 20, 100, True)
        ' The pipe-separated option text becomes the combobox items, in order.
        t = dg.itab(t, 4, "t", "", "class", 40, "种类", "combobox", "String", 10, 1, "A|B", True, "", 18, False, False, True, True, "", False, 50, 40, True, True, False, True, "combobox", 20, 100, True)
        ' A radiobutton field becomes a panel with one RadioButton per option; getcontrol with "T"
        ' and 2 reaches a TextBox for the same field.
        t = dg.itab(t, 5, "t", "", "sex", 50, "性别", "radiobutton", "String", 2, 1, "男|女", True, "", 18, False, False, True, True, "", False, 50, 40, True, True, False, True, "textbox", 20, 130, True)
        ' In the generated SQL the date is written as yyyy-MM-dd HH:mm:ss text, quoted.
        t = dg.itab(t, 6, "t", "", "created", 60, "日期", "datetimepicker", "datetime", 20, 1, "", True, "yyyy-MM-dd", 18, False, False, True, True, "", False, 80, 40, True, True, False, True, "textbox", 20, 100, True)
        t = dg.itab(t, 7, "t", "", "flag", 70, "标记", "checkbox", "boolean", 1, 4, "", True, "", 18, False, False, False, True, "1", False, 30, 20, True, True, False, True, "checkbox", 20, 60, True)
        Return t
    End Function

    ' A panel on a shown form, laid out by input2012 as Form_linkman does.
    Private Function Laid(ByVal dg As datagridA, ByRef frm As Form) As Panel
        ' The form is shown before layout because a control's Visible reads False while its parent
        ' is hidden, which would make the hidden-id check meaningless.
        frm = New Form With {.Width = 900, .Height = 600}
        Dim p As New Panel With {.Dock = DockStyle.Fill}
        frm.Controls.Add(p)
        frm.Show()
        dg.panel = p
        dg.padding_left = 100
        dg.input2012(Fields(dg), p, 260, "X")
        Return p
    End Function

    ''' <summary>
    ''' A single row with every field as text; "True" in flag is what checks the box and "B" matches
    ''' the second combobox item.
    ''' </summary>
    Private Function Row(ByVal company As String, ByVal amount As String) As DataTable
        Dim t As New DataTable
        For Each c In {"id", "company", "amount", "class", "sex", "created", "flag"}
            t.Columns.Add(c)
        Next
        t.Rows.Add("5", company, amount, "B", "女", "2024-01-02", "True")
        Return t
    End Function

    <Fact>
    Public Sub Input2012LaysOutLabelledControls()
        Dim dg As New datagridA, frm As Form = Nothing
        Dim p = Laid(dg, frm)
        Assert.IsType(Of TextBox)(dg.getcontrol(p, "company"))
        ' getcontrol with "L" returns the label made for the field, which carries the field's
        ' heading.
        Assert.Equal("公司名称", CType(dg.getcontrol(p, "company", "L"), Label).Text)
        Dim kind As ComboBox = dg.getcontrol(p, "class")
        Assert.Equal(New Object() {"A", "B"}, kind.Items.Cast(Of Object).ToArray())
        Dim sex As Panel = dg.getcontrol(p, "sex")
        Assert.Equal(2, sex.Controls.OfType(Of RadioButton).Count())
        Assert.IsType(Of TextBox)(dg.getcontrol(p, "sex", "T", 2))
        Assert.IsType(Of DateTimePicker)(dg.getcontrol(p, "created"))
        Assert.IsType(Of CheckBox)(dg.getcontrol(p, "flag"))
        Assert.False(CType(dg.getcontrol(p, "id"), TextBox).Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Madedatagrid2012BuildsColumnsAndTypedTable()
        Dim dg As New datagridA
        Dim grid As New DataGridView
        Dim info = Fields(dg)
        dg.info = info
        ' madedatagrid2012 creates the table law1 in dg.dat and binds the grid to it; int and
        ' datetime field types become Integer and Date columns.
        dg.madedatagrid2012(grid, "law1", info)
        Assert.Equal(7, grid.Columns.Count)
        Assert.Equal("公司名称", grid.Columns("company").HeaderText)
        Assert.False(grid.Columns("id").Visible)
        Assert.Same(dg.dat.Tables("law1"), grid.DataSource)
        Assert.Equal(GetType(Integer), dg.dat.Tables("law1").Columns("id").DataType)
        Assert.Equal(GetType(Date), dg.dat.Tables("law1").Columns("created").DataType)
        ' getsqlstring2012 lists the fields in table order, with each one prefixed by the alias
        ' and a dot when an alias is given. This is the column list the search dialogs select.
        Assert.Equal("id,company,amount,class,sex,created,flag", dg.getsqlstring2012(""))
        Assert.Equal("l.id,l.company,l.amount,l.class,l.sex,l.created,l.flag", dg.getsqlstring2012("l"))
    End Sub

    <Fact>
    Public Sub Listgroup2012FillsAndEnablesOrDisables()
        Dim dg As New datagridA, frm As Form = Nothing
        Dim p = Laid(dg, frm)
        ' Mode "E" fills the controls and leaves them editable, while mode "D" fills them and
        ' makes them read-only or disabled.
        dg.listgroup2012(Row("ACME", "3"), p, dg.info, "E")
        Dim company As TextBox = dg.getcontrol(p, "company")
        Assert.Equal("ACME", company.Text)
        Assert.False(company.ReadOnly)
        Assert.Equal("B", CType(dg.getcontrol(p, "class"), ComboBox).Text)
        ' The radio button whose text equals the value is the one checked.
        Assert.True(CType(dg.getcontrol(p, "sex"), Panel).Controls.OfType(Of RadioButton).Single(Function(r) r.Text = "女").Checked)
        Assert.Equal(New Date(2024, 1, 2), CType(dg.getcontrol(p, "created"), DateTimePicker).Value.Date)
        Dim flag As CheckBox = dg.getcontrol(p, "flag")
        Assert.True(flag.Checked)
        ' An empty value clears a checkbox.
        dg.setvalue(flag, "")
        Assert.False(flag.Checked)
        Dim list As New CheckedListBox
        list.Items.AddRange({"(01)甲", "(02)乙"})
        ' For a CheckedListBox the value is matched against the code in each item's leading
        ' parentheses, so "02" selects index 1.
        dg.setvalue(list, "02")
        Assert.Equal(1, list.SelectedIndex)
        dg.listgroup2012(Row("Other", "4"), p, dg.info, "D")
        Assert.Equal("Other", company.Text)
        Assert.True(company.ReadOnly)
        Assert.False(CType(dg.getcontrol(p, "class"), ComboBox).Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Initdat2012SetsInitialValuesAndEnables()
        Dim dg As New datagridA, frm As Form = Nothing
        Dim p = Laid(dg, frm)
        ' initdat2012(True) writes each field's initial value and enables the controls; flag's
        ' initial "1" checks the box.
        dg.initdat2012(True)
        Dim company As TextBox = dg.getcontrol(p, "company")
        Assert.Equal("init", company.Text)
        Assert.False(company.ReadOnly)
        Assert.Equal("7", CType(dg.getcontrol(p, "amount"), TextBox).Text)
        Assert.True(CType(dg.getcontrol(p, "flag"), CheckBox).Checked)
        ' Disabling makes text boxes read-only but disables other controls such as the date
        ' picker.
        dg.enabledgroupbox2012(p, False)
        Assert.True(company.ReadOnly)
        Assert.False(CType(dg.getcontrol(p, "created"), DateTimePicker).Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AvailabilitysRefusesEmptyMustAndNonNumeric()
        Dim dg As New datagridA, frm As Form = Nothing
        Dim p = Laid(dg, frm)
        dg.initdat2012(True)
        Dim company As TextBox = dg.getcontrol(p, "company")
        Dim amount As TextBox = dg.getcontrol(p, "amount")
        company.Text = ""
        ' availabilitys returns False and leaves the reason in StrError.
        Assert.False(dg.availabilitys(p))
        Assert.Contains("为必输项", dg.StrError)
        company.Text = "ACME"
        amount.Text = "abc"
        Assert.False(dg.availabilitys(p))
        Assert.Contains("为数值类型", dg.StrError)
        amount.Text = "12"
        Assert.True(dg.availabilitys(p))
        frm.Close()
    End Sub

    <Fact>
    Public Sub InsertAndUpdateText()
        Dim dg As New datagridA, frm As Form = Nothing
        Dim p = Laid(dg, frm)
        dg.listgroup2012(Row("O'Neil & Co", "3"), p, dg.info, "E")
        CType(dg.getcontrol(p, "class"), ComboBox).SelectedIndex = 1
        ' The extra "note|'x'" pair is appended as one more column and its raw value.
        Dim sql = dg.insertrecord2012(p, "t", "", "note|'x'")
        Assert.Equal("insert into t(company,amount,class,sex,created,note) values('O''Neil',3,'B','女','2024-01-02 00:00:00','x')", sql)
        ' sqlinsertstring with 1 gives just the column list of the insert.
        Assert.Equal("company,amount,class,sex,created", dg.sqlinsertstring(p, 1))
        Assert.Equal("company='O''Neil',amount=3,class='B',sex='女',created='2024-01-02 00:00:00'", dg.sqlupdatstr2012(p))
        ' A quote at the field's last place stays paired.
        CType(dg.getcontrol(p, "company"), TextBox).Text = "Smith's"
        Assert.StartsWith("company='Smith''',", dg.sqlupdatstr2012(p))
        Assert.Contains("values('Smith''',", dg.insertrecord2012(p, "t"))
        CType(dg.getcontrol(p, "company"), TextBox).Text = ""
        ' An empty required field makes insertrecord2012 return "-1000" instead of SQL text.
        Assert.Equal("-1000", dg.insertrecord2012(p, "t"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub CombolistFillsFromTextTableAndView()
        Dim dg As New datagridA
        Dim cb As New ComboBox
        Dim t As New DataTable
        t.Columns.Add("n")
        t.Columns.Add("g")
        For Each v In {"x|1", "y|2", "x|2"}
            t.Rows.Add(v.Split("|"c))
        Next
        Dim items = Function() cb.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()

        ' Plain text is split on | into items.
        dg.combolist2012("", "a|b", cb)
        Assert.Equal({"a", "b"}, items())
        ' A non-empty fourth argument adds a blank first item, and True selects index 0.
        dg.combolist2012(t, "n", cb, " ", True)
        Assert.Equal({"", "x", "y", "x"}, items())
        Assert.Equal(0, cb.SelectedIndex)
        ' The last True removes repeated items, keeping the first occurrence's order.
        dg.combolist2012(New DataView(t), "n", cb, "", False, True)
        Assert.Equal({"x", "y"}, items())

        dg.combolist("", "a|b", cb, "")
        Assert.Equal({"a", "b"}, items())
        ' The first argument filters the table's rows, so g = '2' yields y then x in table order.
        dg.combolist("g = '2'", "n", cb, t)
        Assert.Equal({"y", "x"}, items())
        dg.combolist("", "n", cb, t, "", False, True)
        Assert.Equal({"x", "y"}, items())
        ' A DataView's own row filter is honored.
        dg.combolist("", "n", cb, New DataView(t, "g = '1'", "", DataViewRowState.CurrentRows))
        Assert.Equal({"x"}, items())
    End Sub

    <Fact>
    Public Sub TreesAreBuiltAndWalked()
        Dim dg As New datagridA
        Dim t As New DataTable
        For Each c In {"id", "pid", "BH", "PARM"}
            t.Columns.Add(c)
        Next
        t.Rows.Add("A0", "", "01", "01")
        t.Rows.Add("A1", "A0", "0101", "税")
        t.Rows.Add("B1", "A0", "0102", "0102")
        t.Rows.Add("A2", "A1", "010101", "010101")
        t.Rows.Add("A3", "B1", "010201", "010201")
        Dim root As New TreeNode("root")
        ' create_treevie names each node by id, labels it "(BH)PARM", tags it with BH and nests it
        ' under the node whose id equals its pid.
        dg.create_treevie(root, t)
        Dim a1 = root.Nodes.Find("A1", True).Single()
        Assert.Equal("(0101)税", a1.Text)
        Assert.Equal("0101", a1.Tag)
        Assert.Equal("A0", a1.Parent.Name)
        ' A3 starts with "A" but is not returned, because its parent B1 does not.
        Dim keys = dg.get_nodes(root.Nodes(0), "A").Select(Function(n) n.key).ToArray()
        Assert.Equal({"A0", "A1", "A2"}, keys)

        Dim m As New DataTable
        For Each c In {"id", "pid", "BH", "authkey", "imagekey"}
            m.Columns.Add(c)
        Next
        m.Rows.Add("1", "", "文件", "k1", "2")
        m.Rows.Add("2", "1", "打开", "k2", "3")
        Dim tv As New TreeView
        ' tree_menu labels nodes with BH, tags them with authkey and takes ImageIndex from
        ' imagekey.
        dg.tree_menu(tv, m)
        Assert.Equal("打开", tv.Nodes(0).Nodes(0).Text)
        Assert.Equal(3, tv.Nodes(0).Nodes(0).ImageIndex)
        Assert.Equal("k1", tv.Nodes(0).Tag)
    End Sub

    <Fact>
    Public Sub SmallHelpers()
        Dim dg As New datagridA
        ' get_xbh increments the code by one at the same width ("0109" becomes "0110"), while a
        ' one-character code gives Nothing.
        Assert.Equal("0110", dg.get_xbh("0109"))
        Assert.Null(dg.get_xbh("1"))
        Dim md5 = System.Security.Cryptography.MD5.Create()
        ' getmd5 is the Base64 of the MD5 of the UTF-8 bytes of the text with a fixed suffix
        ' appended.
        Dim expect = Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes("pw" & "SALT_PLACEHOLDER")))
        Assert.Equal(expect, dg.getmd5("pw"))
    End Sub

    <Fact>
    Public Sub ChildFormIsCenteredAndMenuRestored()
        Dim dg As New datagridA
        Dim parent As New Form With {.ClientSize = New Size(800, 600)}
        Dim tree As New TreeView With {.Name = "TreeView1", .Width = 10}
        Dim label As New Label With {.Name = "Label7", .Visible = False}
        parent.Controls.AddRange(New Control() {tree, label})
        Dim child As New Form With {.TopLevel = False, .Size = New Size(200, 100)}
        parent.Controls.Add(child)
        parent.Show()
        dg.autocenter(child)
        ' Centering within the client area: (800 − 200) / 2 = 300 and (600 − 100) / 2 = 250.
        Assert.Equal(New Point(300, 250), child.Location)
        child.Location = New Point(0, 0)
        dg.CenterWithinParent(child)
        Assert.Equal(New Point(300, 250), child.Location)
        ' restore_menu finds TreeView1 and Label7 on the parent by name, sets the tree back to
        ' width 130 and shows the label.
        dg.restore_menu(child)
        Assert.Equal(130, tree.Width)
        Assert.True(label.Visible)
        parent.Close()
    End Sub
End Class
