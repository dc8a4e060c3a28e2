' Formmain's jobs against the SQL Server stand-in, as a user reaches them from the main window.
Public Class FormmainTests

    ''' <summary>
    ''' Points the global dba at the database connstring() names before the form is shown, so the
    ''' form's load reads from there. The caller gets the shown form, and each test closes it at its
    ''' end.
    ''' </summary>
    Private Function Main() As Formmain
        dba = New DB.DbBase(connstring())
        Dim f As New Formmain
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Clears law, tax_type and industry, then seeds two tax types (codes 01, 02), two industries
    ''' (11, 12) and three laws. Each law keeps its tax types and its industries as comma-ended code
    ''' lists.
    ''' </summary>
    Private Sub Laws()
        dba = New DB.DbBase(connstring())
        For Each t In {"law", "tax_type", "industry"}
            dba.ExecuteNonQuery("delete from " & t)
        Next
        dba.ExecuteNonQuery("insert into tax_type (taxtype_name,code) values('增值税','01')")
        dba.ExecuteNonQuery("insert into tax_type (taxtype_name,code) values('所得税','02')")
        dba.ExecuteNonQuery("insert into industry (industry_name,code) values('制造业','11')")
        dba.ExecuteNonQuery("insert into industry (industry_name,code) values('服务业','12')")
        ' publishdept holds a code. The view test expects '1' to be shown by name and '9' to fall
        ' back to 其它.
        dba.ExecuteNonQuery("insert into law (title,docnum,publishdept,publishdate,publish_time,taxtype,industry,valid,content) values('增值税法','财税1号','1','2024-01-10','2024-01-12','01,','11,','有效','正文一')")
        dba.ExecuteNonQuery("insert into law (title,docnum,publishdept,publishdate,publish_time,taxtype,industry,valid,content) values('所得税法','财税2号','2','2024-02-10','2024-02-12','02,','12,','失效','正文二')")
        ' The third law belongs to both tax types ('01,02,'). Its content, not its title, holds
        ' 增值税, which the search in DialogsFillTheLawGrid relies on.
        dba.ExecuteNonQuery("insert into law (title,docnum,publishdept,publishdate,publish_time,taxtype,industry,valid,content) values('综合法','财税3号','9','2024-03-10','2024-03-12','01,02,','12,','有效','增值税正文')")
    End Sub

    ''' <summary>
    ''' Reads titles in row order from the global dat's law1 table, which each query of the form
    ''' refills.
    ''' </summary>
    Private Function Titles() As String()
        Return dat.Tables("law1").Rows.Cast(Of DataRow).Select(Function(r) r("title").ToString).ToArray()
    End Function

    ''' <summary>
    ''' Returns the check boxes the form builds in Panel8 for the current view, in Controls order,
    ''' so index 0 is the first tax type or industry.
    ''' </summary>
    Private Function Boxes(ByVal f As Formmain) As CheckBox()
        Return f.Panel8.Controls.OfType(Of CheckBox).ToArray()
    End Function

    ''' <summary>
    ''' Each call makes a new, uniquely named temp folder. It then replaces every info_user row with
    ''' one row naming that folder as the work path, so a form created afterwards reads only the
    ''' last call's folder.
    ''' </summary>
    Private Function Folder() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "jalsafen-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(dir)
        dba = New DB.DbBase(connstring())
        dba.ExecuteNonQuery("delete from info_user")
        dba.ExecuteNonQuery("insert into info_user(fmodule,nr,sv) values('folder','path','" & dir & "')")
        Return dir
    End Function

    <Fact>
    Public Sub LoadSetsTitleAndReadsWorkpathBack()
        Dim dir = Folder()
        Dim f = Main()
        Assert.Equal(My.Settings.softname, f.Text)
        ' Button9 opens the file library panel. Its first column header carries the current
        ' folder's path, which is how these tests read where the list is.
        f.Button9.PerformClick()
        Assert.True(f.Panel_M_1.Visible)
        Assert.Equal(dir, f.ListView1.Columns(0).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub TaxTypeAndIndustryViewsListBoxesAndLaws()
        Laws()
        Dim f = Main()
        ' Button5 switches to the tax type view: one box per tax_type row, and all three laws
        ' unfiltered.
        f.Button5.PerformClick()
        Assert.Equal({"增值税", "所得税"}, Boxes(f).Select(Function(c) c.Text).ToArray())
        Assert.Equal({"增值税法", "所得税法", "综合法"}, Titles())
        ' Code '1' is shown by name, and the unrecognised '9' becomes 其它.
        Assert.Equal("中央部门", dat.Tables("law1").Rows(0)("publishdept"))
        Assert.Equal("其它", dat.Tables("law1").Rows(2)("publishdept"))
        ' Button6 rebuilds the boxes for industries without narrowing the law list.
        f.Button6.PerformClick()
        Assert.Equal({"制造业", "服务业"}, Boxes(f).Select(Function(c) c.Text).ToArray())
        Assert.Equal(3, dat.Tables("law1").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub QueryFiltersByCheckedItemsAndDates()
        Laws()
        Dim f = Main()
        f.Button5.PerformClick()
        ' This range covers every seeded law, so at first only the boxes filter.
        f.DateTimePicker1.Value = New Date(2024, 1, 1)
        f.DateTimePicker2.Value = New Date(2024, 12, 31)
        ' Only tax type 01 is checked. 增值税法 ('01,') and 综合法 ('01,02,') match; 所得税法 ('02,') does
        ' not.
        Boxes(f)(0).Checked = True
        Boxes(f)(1).Checked = False
        f.Button10.PerformClick()
        Assert.Equal({"增值税法", "综合法"}, Titles())
        ' Moving the start to 1 March drops 增值税法, whose dates fall in January, and keeps 综合法 of 10
        ' March.
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.Button10.PerformClick()
        Assert.Equal({"综合法"}, Titles())
        ' With no box checked the query does not filter by tax type, so from 1 February both 所得税法
        ' and 综合法 come back.
        Boxes(f)(0).Checked = False
        f.DateTimePicker1.Value = New Date(2024, 2, 1)
        f.Button10.PerformClick()
        Assert.Equal({"所得税法", "综合法"}, Titles())
        f.Button6.PerformClick()
        ' Clearing the second industry box (12) leaves only 增值税法 from 1 January. This relies on
        ' the first industry box (11) being checked after Button6 rebuilt the boxes.
        Boxes(f)(1).Checked = False
        f.DateTimePicker1.Value = New Date(2024, 1, 1)
        f.Button10.PerformClick()
        Assert.Equal({"增值税法"}, Titles())
        f.Close()
    End Sub

    <Fact>
    Public Sub SelectAllAndInvert()
        Laws()
        Dim f = Main()
        f.Button5.PerformClick()
        Boxes(f)(1).Checked = True
        ' CheckBox1 checks every box, whatever each one's state was.
        f.CheckBox1.Checked = True
        Assert.All(Boxes(f), Sub(c) Assert.True(c.Checked))
        Boxes(f)(0).Checked = False
        ' CheckBox2 inverts each box: box 0 (cleared) and box 1 (checked) become checked and
        ' cleared.
        f.CheckBox2.Checked = True
        Assert.Equal({True, False}, Boxes(f).Select(Function(c) c.Checked).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub DialogsFillTheLawGrid()
        Laws()
        Dim f = Main()
        Using m As New Modals
            ' The Modals timer fills and accepts each dialog the buttons open: Dialog1 gets a
            ' search text and Dialog2 a date.
            m.OnForm = Sub(d)
                           If TypeOf d Is Dialog1 Then CType(d, Dialog1).TextBox1.Text = "增值税"
                           If TypeOf d Is Dialog2 Then CType(d, Dialog2).DateTimePicker1.Value = New Date(2024, 2, 1)
                           d.AcceptButton.PerformClick()
                       End Sub
            ' The search for 增值税 finds 增值税法 by its title and 综合法 only through its content.
            f.Button4.PerformClick()
            Assert.Equal({"增值税法", "综合法"}, Titles())
            ' With 1 February, laws from that day on come back newest first: 综合法 (10 March) before
            ' 所得税法 (10 February).
            f.Button7.PerformClick()
            Assert.Equal({"综合法", "所得税法"}, Titles())
            f.Button8.PerformClick()
            Assert.Equal({"所得税法"}, Titles())
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheLawAndMarkSetsIt()
        Laws()
        Dim f = Main()
        f.Button5.PerformClick()
        ' Row 2 is 综合法, the third law seeded. The current cell decides which law the double click
        ' opens.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(2).Cells("title")
        ' Emptying its taxtype after the grid is filled makes the law form load a law that has no
        ' tax types.
        dba.ExecuteNonQuery("update law set taxtype = null where title = '综合法'")
        Dim opened As Form_law1 = Nothing
        Using m As New Modals
            ' OnForm receives the opened law form, marks the law through ToolStripButton5, then
            ' closes the form so the modal call returns.
            m.OnForm = Sub(d)
                           opened = d
                           opened.ToolStripButton5.PerformClick()
                           opened.Close()
                       End Sub
            Raise(f.DataGridView1, "OnDoubleClick")
        End Using
        Assert.NotNull(opened)
        Assert.Equal(True, dba.ExecuteScalar("select mark from law where title = '综合法'"))
        ' The mark lands on that law alone.
        Assert.Equal(0, dba.ExecuteScalar("select count(*) from law where mark = 1 and title <> '综合法'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FileLibraryManagesFilesAndFolders()
        Dim dir = Folder()
        ' This second Folder call replaces the info_user setting with another new folder, which
        ' holds the source file.
        Dim source = IO.Path.Combine(Folder(), "a.txt")
        IO.File.WriteAllText(source, "x")
        ' Points the work path back at dir, the folder the library must show.
        dba.ExecuteNonQuery("update info_user set sv = '" & dir & "'")
        Dim f = Main()
        f.Button9.PerformClick()
        Dim item = Function(name As String) f.ListView1.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = name)
        Using m As New Modals
            ' Answers the name input box that Button16 opens. The new folder then shows with image
            ' 4.
            m.Input = "sub"
            f.Button16.PerformClick()
            Assert.True(IO.Directory.Exists(IO.Path.Combine(dir, "sub")))
            Assert.Equal(4, item("sub").ImageIndex)
            ' Button17 takes the file chosen in the file picker and places it in the current
            ' folder.
            m.FileName = source
            f.Button17.PerformClick()
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "a.txt")))
            item("a.txt").Selected = True
            ' cmove_file moves the selected file into the folder picked here. That folder's row
            ' then shows a count of 1 in its second column.
            m.FolderName = IO.Path.Combine(dir, "sub")
            f.cmove_file.PerformClick()
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "sub", "a.txt")))
            Assert.Equal("1", item("sub").SubItems(1).Text)
            ' While Answer is still OK, cdelete leaves the non-empty folder and its file in place.
            item("sub").Selected = True
            f.cdelete.PerformClick()
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "sub", "a.txt")))
            item("sub").Selected = True
            ' A double click opens the selected folder; the header path is joined with a
            ' backslash.
            Raise(f.ListView1, "OnDoubleClick")
            Assert.Equal(dir & "\sub", f.ListView1.Columns(0).Text)
            item("a.txt").Selected = True
            ' Every message box from here on is answered Yes, which the deletes below expect.
            m.Answer = DialogResult.Yes
            f.cdele_file.PerformClick()
            Assert.False(IO.File.Exists(IO.Path.Combine(dir, "sub", "a.txt")))
            ' cback goes up to dir. There the now-empty folder is deleted, and a further cback at
            ' the root only shows a message.
            f.cback.PerformClick()
            Assert.Equal(dir, f.ListView1.Columns(0).Text)
            item("sub").Selected = True
            f.cdelete.PerformClick()
            Assert.False(IO.Directory.Exists(IO.Path.Combine(dir, "sub")))
            f.cback.PerformClick()
            Assert.Contains("已经是根工作目录", m.All)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub FileSearchFindsFilesAndFolders()
        Dim dir = Folder()
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "deep", "docs"))
        IO.File.WriteAllText(IO.Path.Combine(dir, "deep", "docs", "report.txt"), "x")
        Dim f = Main()
        f.Button9.PerformClick()
        f.Button18.PerformClick()
        ' Button18 opens the search panel. Each of its controls must lie fully inside Panel2; the
        ' assertion message names the control and its bounds.
        For Each c As Control In {f.TextBox7, f.RadioButton1, f.RadioButton2, f.Button20}
            Assert.True(f.SplitContainer1.Panel2.ClientRectangle.Contains(c.Bounds), c.Name & " " & c.Bounds.ToString)
        Next
        ' Found entries are the list items painted LightSteelBlue.
        Dim marked = Function() f.ListView1.Items.Cast(Of ListViewItem).Where(Function(i) i.BackColor = Color.LightSteelBlue).Select(Function(i) i.Text).ToArray()
        ' RadioButton1 searches for an exact name. The list moves to the folder holding
        ' report.txt, two levels down, and marks that file.
        f.RadioButton1.Checked = True
        f.TextBox7.Text = "report.txt"
        f.Button20.PerformClick()
        Assert.EndsWith("docs", f.ListView1.Columns(0).Text)
        Assert.Equal({"report.txt"}, marked())
        ' Clearing the list between searches stops marks from an earlier search from counting.
        f.ListView1.Items.Clear()
        ' RadioButton2 matches part of a name, so 'port' finds report.txt. The folder name 'deep'
        ' marks nothing at this point.
        f.RadioButton2.Checked = True
        f.TextBox7.Text = "port"
        f.Button20.PerformClick()
        Assert.Equal({"report.txt"}, marked())
        f.ListView1.Items.Clear()
        f.TextBox7.Text = "deep"
        f.Button20.PerformClick()
        Assert.Empty(marked())
        ' After cfind, folder names are matched too: 'docs' is marked, and the list shows its
        ' parent folder, deep.
        f.cfind.PerformClick()
        f.TextBox7.Text = "docs"
        f.Button20.PerformClick()
        Assert.EndsWith("deep", f.ListView1.Columns(0).Text)
        Assert.Equal({"docs"}, marked())
        f.Close()
    End Sub

    <Fact>
    Public Sub CalculatorStartsCalcOnPath()
        ' Process names go through Path.GetFileName, so a name that carries a directory still
        ' matches.
        Dim calcs = Function() Process.GetProcesses().Where(Function(p) IO.Path.GetFileName(p.ProcessName) = "xcalc").Select(Function(p) p.Id).ToArray()
        ' Calculators already running are recorded, so only the one Button11 starts is counted and
        ' killed.
        Dim before = calcs()
        Dim f = Main()
        f.Button11.PerformClick()
        Dim started As Integer() = {}
        ' Polls up to 50 times at 100 ms, about five seconds, for the new process.
        For i = 1 To 50
            started = calcs().Except(before).ToArray()
            If started.Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Kills the new processes before asserting, so a failing test leaves no calculator
        ' running.
        For Each id In started
            Process.GetProcessById(id).Kill()
        Next
        Assert.NotEmpty(started)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReminderShowsSnoozesAndStops()
        Dim f = Main()
        ' Runs after Main, so dba already points at the database connstring() names.
        dba.ExecuteNonQuery("delete from zmemo")
        ' A start one minute in the past makes the memo due at the next tick.
        Dim start = Now.AddMinutes(-1)
        dba.ExecuteNonQuery("insert into zmemo (zsubject,mdate,edate,nme) values('开会','" & start.ToString("yyyy-MM-dd HH:mm:ss") & "','" & start.AddHours(1).ToString("yyyy-MM-dd HH:mm:ss") & "',0)")
        Dim id As Integer = dba.ExecuteScalar("select id from zmemo")
        ' Resets the global existmemform so the tick opens a message window.
        existmemform = 0
        ' Fires the memo timer's tick directly instead of waiting for it.
        Raise(f.memo, "OnTick")
        Dim msg = Application.OpenForms.OfType(Of form_message).Single()
        Assert.Equal(1, memnum)
        Assert.Equal(id, memoid)
        Assert.Equal("开会", msg.Lc.Text)
        ' OK snoozes the memo: both mdate and edate move 5 minutes later. The times are compared
        ' as text to the second, so fractions of a second don't count.
        msg.OK_Button.PerformClick()
        Dim mdate As Date = dba.ExecuteScalar("select mdate from zmemo")
        Assert.Equal(start.AddMinutes(5).ToString("yyyy-MM-dd HH:mm:ss"), mdate.ToString("yyyy-MM-dd HH:mm:ss"))
        Assert.Equal(start.AddHours(1).AddMinutes(5).ToString("yyyy-MM-dd HH:mm:ss"), CDate(dba.ExecuteScalar("select edate from zmemo")).ToString("yyyy-MM-dd HH:mm:ss"))
        ' Makes the memo due again, this time to test stopping it.
        dba.ExecuteNonQuery("update zmemo set mdate = '" & start.ToString("yyyy-MM-dd HH:mm:ss") & "'")
        Raise(f.memo, "OnTick")
        msg = Application.OpenForms.OfType(Of form_message).Single()
        ' LinkLabel2 sets nme, after which the tick opens no window for this memo.
        Raise(msg.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(msg.LinkLabel2.Links(0)))
        Assert.Equal(True, dba.ExecuteScalar("select nme from zmemo"))
        Raise(f.memo, "OnTick")
        Assert.Empty(Application.OpenForms.OfType(Of form_message))
        ' A memo with no edate: its end label stays empty, and OK still moves mdate by 5 minutes.
        dba.ExecuteNonQuery("insert into zmemo (zsubject,mdate,nme) values('无结束','" & start.ToString("yyyy-MM-dd HH:mm:ss") & "',0)")
        Raise(f.memo, "OnTick")
        msg = Application.OpenForms.OfType(Of form_message).Single()
        Assert.Equal("", msg.Lp.Text)
        msg.OK_Button.PerformClick()
        Assert.Equal(start.AddMinutes(5).ToString("yyyy-MM-dd HH:mm:ss"), CDate(dba.ExecuteScalar("select mdate from zmemo where zsubject = '无结束'")).ToString("yyyy-MM-dd HH:mm:ss"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ButtonsOpenTheirScreensAndNavigationToggles()
        Dim f = Main()
        Dim opened As New List(Of String)
        Using m As New Modals
            ' Each form the buttons open modally is recorded by type name and closed, so each
            ' click returns before the next.
            m.OnForm = Sub(d)
                           opened.Add(d.GetType().Name)
                           d.Close()
                       End Sub
            For Each b In {f.Button1, f.Button3, f.Button21, f.Button22, f.Button23}
                b.PerformClick()
            Next
            f.ToolStripButton1.PerformClick()
            f.帮助LToolStripButton.PerformClick()
            f.ToolStripSplitButton2.PerformClick()
            Assert.Contains("JALSAFEN", m.All)
        End Using
        Assert.Equal({"Form_linkman", "Form_memo", "Form_industry2", "Form_share", "Form_taxtype", "Form_regeditN", "Form_update"}, opened.ToArray())
        ' 新建N shows Panel_M_3, and each ToolStripButton2 click toggles Panel1_3_1.
        f.新建NToolStripButton.PerformClick()
        Assert.True(f.Panel_M_3.Visible)
        f.ToolStripButton2.PerformClick()
        Assert.False(f.Panel1_3_1.Visible)
        f.ToolStripButton2.PerformClick()
        Assert.True(f.Panel1_3_1.Visible)
        f.Close()
    End Sub
End Class
