' The screens that Formmain opens, used as a user does: contacts, memos, tax types and industries,
' shared laws.
Public Class ScreenTests

    ''' <summary>
    ''' Points dba back at the database connstring() names before clearing, since a test may leave
    ''' it on another server. Then deletes every row of the table.
    ''' </summary>
    Private Sub Empty(ByVal table As String)
        dba = New DB.DbBase(connstring())
        dba.ExecuteNonQuery("delete from " & table)
    End Sub

    ''' <summary>
    ''' Takes field and value pairs. For each pair it sets the text of the control that
    ''' dg.getcontrol finds in the panel for that field, so an odd number of arguments runs past the
    ''' end.
    ''' </summary>
    Private Sub Fill(ByVal panel As Panel, ByVal ParamArray pairs As String())
        For i = 0 To pairs.Length - 1 Step 2
            dg.getcontrol(panel, pairs(i), "T", 3).Text = pairs(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Selects column 1 of the row and raises Click, which fills the screen's detail labels from
    ''' that row.
    ''' </summary>
    Private Sub Pick(ByVal grid As DataGridView, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(1)
        Raise(grid, "OnClick")
    End Sub

    <Fact>
    Public Sub ContactsAddEditSearchSaveDelete()
        Empty("linkman")
        Dim c As New Form_linkman
        c.Show()
        ' Button1 opens Panel5 for a new contact.
        c.Button1.PerformClick()
        Fill(c.Panel5, "company", "ACME", "xingmin", "张三", "mobile", "138", "phone", "020", "email", "a@b.cn", "caddr", "广州", "host", "acme.cn")
        ' An address on port 1 with a 2-second timeout makes the save fail. The screen reports
        ' 保存失败 and keeps the entry panel open with its values, so the next OK saves them once dba
        ' is restored.
        dba = New DB.DbBase("Data Source=127.0.0.1,1;Initial Catalog=DAT;Connect Timeout=2")
        Using m As New Modals
            c.OK_Button.PerformClick()
            Assert.Contains("保存失败", m.All)
        End Using
        Assert.True(c.Panel5.Visible)
        dba = New DB.DbBase(connstring())
        c.OK_Button.PerformClick()
        Assert.Equal("ACME", dat.Tables("linkman").Rows(0)("company"))
        Pick(c.DataGridView1, 0)
        Assert.Equal("张三", c.Lxm.Text)
        ' The picture box opens the picked contact for editing, so changing only company updates
        ' the existing row.
        Raise(c.PictureBox1, "OnClick")
        Fill(c.Panel5, "company", "ACME2")
        c.OK_Button.PerformClick()
        Assert.Equal("ACME2", dba.ExecuteScalar("select company from linkman"))
        ' TextBox1 filters the list as its text changes; 广州 matches the address field.
        c.TextBox1.Text = "广州"
        Assert.Equal(1, dat.Tables("linkman").Rows.Count)
        c.TextBox1.Text = "北京"
        Assert.Equal(0, dat.Tables("linkman").Rows.Count)
        c.TextBox1.Text = ""
        ' Edits made directly in the bound table, one changed row and one new row, are written by
        ' user_save.
        dat.Tables("linkman").Rows(0)("mobile") = "139"
        dat.Tables("linkman").Rows.Add()("company") = "Beta"
        c.user_save.PerformClick()
        Assert.Equal("139", dba.ExecuteScalar("select mobile from linkman where company = 'ACME2'"))
        Assert.Equal(2, dba.ExecuteScalar("select count(*) from linkman"))
        ' Row 0 is ACME2, so Beta alone remains.
        c.DataGridView1.CurrentCell = c.DataGridView1.Rows(0).Cells(1)
        c.user_delete.PerformClick()
        Assert.Equal("Beta", dba.ExecuteScalar("select company from linkman"))
        ' A contact with only a company must still fill the labels when picked.
        dba.ExecuteNonQuery("insert into linkman (company) values('Solo')")
        c.TextBox1.Text = "Solo"
        Pick(c.DataGridView1, 0)
        Assert.Equal("Solo", c.Lc.Text)
        c.Close()
    End Sub

    <Fact>
    Public Sub MemosAddEditDeleteAndFilter()
        Empty("zmemo")
        dba.ExecuteNonQuery("insert into zmemo (zsubject,mdate,edate,mnote,nme) values('旧事','2024-05-01 09:00','2024-05-01 10:00','',0)")
        Dim m As New Form_memo
        m.Show()
        m.CheckBox1.Checked = False
        m.Button1.PerformClick()
        Fill(m.Panel5, "zsubject", "开会", "mnote", "三楼")
        CType(dg.getcontrol(m.Panel5, "mdate", "T", 3), DateTimePicker).Value = New Date(2024, 6, 3, 14, 0, 0)
        CType(dg.getcontrol(m.Panel5, "edate", "T", 3), DateTimePicker).Value = New Date(2024, 6, 3, 16, 0, 0)
        m.OK_Button.PerformClick()
        Assert.Equal(New Date(2024, 6, 3, 14, 0, 0), dba.ExecuteScalar("select mdate from zmemo where zsubject = '开会'"))
        Assert.Equal("开会", dat.Tables("zmemo").Rows(0)("zsubject"))
        Pick(m.DataGridView1, 0)
        Raise(m.PictureBox1, "OnClick")
        ' The edit panel shows mdate to the minute.
        Assert.Equal("2024-06-03 14:00", dg.getcontrol(m.Panel5, "mdate", "T", 3).Text)
        Fill(m.Panel5, "zsubject", "开大会")
        m.OK_Button.PerformClick()
        Assert.Equal(1, dba.ExecuteScalar("select count(*) from zmemo where zsubject = '开大会'"))
        ' Picking 1 May lists only the memo on that day.
        m.MonthCalendar1.SetDate(New Date(2024, 5, 1))
        Assert.Equal({"旧事"}, dat.Tables("zmemo").Rows.Cast(Of DataRow).Select(Function(r) r("zsubject").ToString).ToArray())
        ' With CheckBox1 checked, 2 May lists the June memo and not the May one.
        m.MonthCalendar1.SetDate(New Date(2024, 5, 2))
        m.CheckBox1.Checked = True
        Assert.Equal({"开大会"}, dat.Tables("zmemo").Rows.Cast(Of DataRow).Select(Function(r) r("zsubject").ToString).ToArray())
        m.CheckBox1.Checked = False
        m.DataGridView1.CurrentCell = m.DataGridView1.Rows(0).Cells(1)
        m.user_delete.PerformClick()
        Assert.Equal("旧事", dba.ExecuteScalar("select zsubject from zmemo"))
        ' A memo with only a subject and a start must still fill the labels.
        dba.ExecuteNonQuery("insert into zmemo (zsubject,mdate) values('无详情','2024-07-01 08:00')")
        m.TextBox1.Text = "无详情"
        Pick(m.DataGridView1, 0)
        Assert.Equal("无详情", m.Lc.Text)
        m.Close()
    End Sub

    <Fact>
    Public Sub MemoGridEditIsSavedWithoutContactsTable()
        Empty("zmemo")
        dba.ExecuteNonQuery("insert into zmemo (zsubject,mdate,edate,mnote,nme) values('开会','2024-05-01 09:00','2024-05-01 10:00','',0)")
        ' Removing the global linkman table shows that saving memo grid edits does not need the
        ' contacts table loaded.
        If dat.Tables.Contains("linkman") Then dat.Tables.Remove("linkman")
        Dim m As New Form_memo
        m.Show()
        m.CheckBox1.Checked = False
        m.DataGridView1.Rows(0).Cells("mdate").Value = New Date(2026, 12, 20, 9, 0, 0)
        m.user_save.PerformClick()
        Assert.Equal(New Date(2026, 12, 20, 9, 0, 0), dba.ExecuteScalar("select mdate from zmemo"))
        m.Close()
    End Sub

    <Fact>
    Public Sub TaxTypesAndIndustriesListAndOnlineUpdateStopsAtSignIn()
        Empty("cuser")
        Empty("tax_type")
        Empty("industry")
        dba.ExecuteNonQuery("insert into tax_type (taxtype_name,code) values('增值税','01')")
        dba.ExecuteNonQuery("insert into industry (industry_name,code) values('制造业','11')")
        ' The web service refuses this local user, so both online updates stop at sign-in.
        dba.ExecuteNonQuery("insert into cuser (uname,pwd) values('zhang','x')")
        Dim t As New Form_taxtype
        t.Show()
        Assert.Equal("增值税", dat.Tables("taxtype").Rows(0)("taxtype_name"))
        Dim i As New Form_industry2
        i.Show()
        Assert.Equal("制造业", dat.Tables("industry").Rows(0)("industry_name"))
        Using m As New Modals
            t.Button1.PerformClick()
            i.Button1.PerformClick()
            ' Each form shows one refusal message, and neither table changes.
            Assert.Equal(2, m.Texts.Count)
            Assert.All(m.Texts, Sub(s) Assert.Contains("用户验证失败", s))
        End Using
        Assert.Equal(1, dba.ExecuteScalar("select count(*) from tax_type"))
        Assert.Equal(1, dba.ExecuteScalar("select count(*) from industry"))
        t.Close()
        i.Close()
    End Sub

    <Fact>
    Public Sub SharedLawsAddEditDelete()
        Empty("share")
        Dim s As New Form_share
        s.Show()
        ' The first Button1 opens the entry panel, and the second saves it.
        s.Button1.PerformClick()
        Fill(s.Panel1, "title", "共享法规", "docnum", "税1号", "content", "正文")
        dg.getcontrol(s.Panel1, "ifof", "T", 2).Text = "是"
        s.Button1.PerformClick()
        Assert.Equal("共享法规", dba.ExecuteScalar("select title from share"))
        ' A new shared law is saved with up false, since it is not uploaded yet.
        Assert.Equal(False, dba.ExecuteScalar("select up from share"))
        s.DataGridView1.CurrentCell = s.DataGridView1.Rows(0).Cells("title")
        Raise(s.DataGridView1, "OnDoubleClick")
        Assert.Equal("共享法规", dg.getcontrol(s.Panel1, "title", "T", 3).Text)
        Fill(s.Panel1, "title", "改过的法规")
        s.Button1.PerformClick()
        Assert.Equal("改过的法规", dba.ExecuteScalar("select title from share"))
        ' Checking ch on the row marks it for Button3, which deletes the checked laws.
        dat.Tables("share").Rows(0)("ch") = True
        s.Button3.PerformClick()
        Assert.Equal(0, dba.ExecuteScalar("select count(*) from share"))
        s.Close()
    End Sub
End Class
