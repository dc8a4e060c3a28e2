' Runs the main window of a tax-law desktop tool, which switches among three panels: a law grid
' (Panel_M_2), a working-folder file browser (Panel_M_1) and an embedded web browser (Panel_M_3).
' The grid handlers rebuild columns from madectab through dg, fill Panel8 with one checkbox per
' tax type or industry name, and Button10 filters law rows by the checked names and a date range.
' Button5 or Button6 records in Button10.Tag which lookup applies. The file browser keeps the
' current folder path in ListView1's first column header and treats workpath as the root. Load
' opens dba, shows cached and downloaded ads, reads workpath and starts a one-minute reminder
' timer.
Imports VB = Microsoft.VisualBasic
Namespace JALSAFEN
Partial Public Class Formmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column definitions from madectab; each grid handler assigns them to dg.info before
    ''' dg.madedatagrid2012 builds DataGridView1.
    ''' </summary>
    Dim db1 As DataTable
    ''' <summary>
    ''' Root folder of the file browser; it is Nothing until Formmain_Load reads it from info_user
    ''' or Button15_Click stores a chosen folder, and the back button and context menu compare the
    ''' header path to it.
    ''' </summary>
    Dim workpath As String

    Friend WithEvents cback As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cdelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ccreate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents cadd_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cdele_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmove_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cfind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copen_dir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_M_3 As System.Windows.Forms.Panel
    Friend WithEvents mark As System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' The button's Tag is the toggle state: "back" means the navigation panel is shown. Any other
    ''' Tag, including an unset one, takes the Else branch on the next click, which shows the panel.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If ToolStripButton2.Tag = "back" Then
            ToolStripButton2.Tag = "right"
            ToolStripButton2.Image = My.Resources.Right
            ToolStripButton2.Text = "显示导航          "
            Panel1_3_1.Visible = False
        Else
            ToolStripButton2.Tag = "back"
            ToolStripButton2.Image = My.Resources.Back
            ToolStripButton2.Text = "隐藏导航          "

            Panel1_3_1.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Opens the grid panel without the checkbox filter panel, then shows Dialog1 modally over it.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Panel_M_2.Visible = True
        Panel_M_1.Visible = False
        Panel_M_3.Visible = False


        ' dg.info and dg.dat must be set before madedatagrid2012 runs, and the old columns are
        ' cleared first so the rebuild does not add to them.
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)
        Panel_M_2_1.Visible = False
        Dim f As New Dialog1
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds the column definition table for the law1 grid: id, docnum, title, publishdept,
    ''' publishdate, publish_time and mark, in that order. dname goes only to dg.createctab. The
    ''' order matters to Button5 and Button6, which rely on "publishdept," being followed by a comma
    ''' in the generated select list.
    ''' </summary>
    Public Function madectab(ByVal dname As String) As DataTable
        Dim db3 As DataTable
        db3 = dg.createctab(dname)
        db3 = dg.itab(db3, 221, "law1", "", "id", 15, "ID", "textbox", "int", 4, 7, "", False, "", 18, False, False, False, True, "", False, 25, 25, True, True, False, False, "textbox", 10, 120, True)
        db3 = dg.itab(db3, 345, "law1", "", "docnum", 10, "文号", "textbox", "String", 500, 1, "", True, "", 18, False, False, True, True, "", False, 150, 40, True, False, False, True, "textbox", 10, 120, True)
        db3 = dg.itab(db3, 346, "law1", "", "title", 20, "名称", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, True, True, "textbox", 20, 120, True)
        db3 = dg.itab(db3, 346, "law1", "", "publishdept", 20, "发文单位", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)
        db3 = dg.itab(db3, 346, "law1", "", "publishdate", 20, "发文时间", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)
        db3 = dg.itab(db3, 346, "law1", "", "publish_time", 20, "发布时间", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)

        ' mark is the only column defined with checkbox and boolean types; all the others are
        ' text.
        db3 = dg.itab(db3, 346, "law1", "", "mark", 20, "收藏", "checkbox", "boolean", 250, 1, "", True, "", 18, False, False, True, True, "", False, 30, 20, True, True, False, True, "checkbox", 20, 120, True)

        Return db3
    End Function


    ''' <summary>
    ''' Select-all: every control in Panel8 whose exact type name is CheckBox takes CheckBox1's
    ''' state, so unchecking it clears them all.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        '全选
        For Each c As Control In Panel8.Controls
            If c.GetType.Name.ToLower = "checkbox" Then
                Dim ck As CheckBox
                ck = CType(c, CheckBox)
                ck.Checked = CheckBox1.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Invert: each checkbox in Panel8 flips its own state, whatever CheckBox2's new state is.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        '反选
        For Each c As Control In Panel8.Controls
            If c.GetType.Name.ToLower = "checkbox" Then
                Dim ck As CheckBox
                ck = CType(c, CheckBox)
                ck.Checked = Not ck.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Filters the law grid by the names checked in Panel8 and by the two date pickers, loading the
    ''' result into the law1 table of dat. The select list does not get the publishdept label
    ''' mapping that Button5 and Button6 apply, so rows loaded here show the stored code.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        '税种加载数据
        Dim s As String
        Dim t As String = ""
        Dim x As String = ""
        For Each c As Control In Panel8.Controls
            If c.GetType.Name.ToLower = "checkbox" Then
                Dim ck As CheckBox
                ck = CType(c, CheckBox)
                If ck.Checked = True Then
                    t = t & "'" & ck.Text.Replace("'", "''") & "',"
                End If
            End If
        Next
        If t.Length > 0 Then
            t = t.Substring(0, t.Length - 1)
        End If
        s = dg.getsqlstring2012("")
        Dim tax_type As DataTable
        Dim i As Integer
        Dim j As Integer
        If t.Length > 0 Then

            ' Tag 1 is set by Button5 (tax types) and 2 by Button6 (industries); any other value
            ' falls to the industry branch.
            If Button10.Tag = 1 Then '税种选择
                tax_type = dba.Loadtable("select * from tax_type where taxtype_name in (" & t & ")", CommandType.Text)
                x = ""
                For i = 0 To tax_type.Rows.Count - 1
                    ' Every code found becomes " taxtype like '%code%' or". For codes 01 and 03
                    ' the trim and wrap below give "( taxtype like '%01%' or taxtype like '%03%'
                    ' )".
                    x = x & " taxtype like '%" & tax_type.Rows(i)("code") & "%' or"
                Next
                ' Removing the last two characters strips the trailing "or", which assumes the
                ' lookup matched at least one row.
                x = x.Substring(0, x.Length - 2)
                x = "(" & x & ")"
                ' Both ends and publishdate are formatted as yyyy-MM-dd, so the string comparison
                ' orders like the dates and between includes both end days.
                dba.LoadDSet(dat, "law1", "select " & s & " from law where " & x & "  and format(publishdate,'yyyy-MM-dd') between '" & Format(DateTimePicker1.Value.Date, "yyyy-MM-dd") & "' and '" & Format(DateTimePicker2.Value.Date, "yyyy-MM-dd") & "' order by id", CommandType.Text)
            Else
                Dim industry As DataTable '行业选择
                industry = dba.Loadtable("select * from industry where industry_name in (" & t & ")", CommandType.Text)
                x = ""
                For j = 0 To industry.Rows.Count - 1
                    ' Same OR-of-likes construction as the tax-type branch, matched against the
                    ' industry column.
                    x = x & " industry like '%" & industry.Rows(j)("code") & "%' or"
                Next
                x = x.Substring(0, x.Length - 2)
                x = "(" & x & ")"
                dba.LoadDSet(dat, "law1", "select " & s & " from law where " & x & "  and format(publishdate,'yyyy-MM-dd') between '" & Format(DateTimePicker1.Value.Date, "yyyy-MM-dd") & "' and '" & Format(DateTimePicker2.Value.Date, "yyyy-MM-dd") & "' order by id", CommandType.Text)

            End If
        Else
            ' With nothing checked, only the date range limits the rows.
            dba.LoadDSet(dat, "law1", "select " & s & " from law where  format(publishdate,'yyyy-MM-dd') between '" & Format(DateTimePicker1.Value.Date, "yyyy-MM-dd") & "' and '" & Format(DateTimePicker2.Value.Date, "yyyy-MM-dd") & "' order by id", CommandType.Text)

        End If
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Switches to tax-type filtering. It rebuilds the grid, loads every tax type name into law0,
    ''' defines one checkbox per row (named by its index n, labelled with the name) and lays them
    ''' out in Panel8, then loads all law rows unfiltered.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button10.Tag = 1
        Panel_M_2.Visible = True
        Panel_M_2_1.Visible = True
        Panel_M_1.Visible = False
        Panel_M_3.Visible = False
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)
        dba.LoadDSet(dat, "law0", "select   taxtype_name from tax_type order by id", CommandType.Text)
        Dim db3 As DataTable
        Dim n As Integer
        db3 = dg.createctab("con")
        For n = 0 To dat.Tables("law0").Rows.Count - 1
            ' The checkbox label is the taxtype_name itself, which Button10 later matches against
            ' tax_type.taxtype_name.
            db3 = dg.itab(db3, n, "eacc", "", n.ToString, 10, dat.Tables("law0").Rows(n)("taxtype_name").ToString, "checkbox", "boolean", 4, 7, "", True, "", 18, False, False, False, True, "", False, 30, 40, True, True, False, True, "textbox", 10, 120, True)
        Next
        dg.padding_left = 20
        dg.padding_top = 5
        dg.max_width = Panel8.Width
        ' Panel8 is cleared before input2012 so checkboxes from an earlier tax-type or industry
        ' load do not stay behind.
        Panel8.Controls.Clear()
        dg.input2012(db3, Panel8, 120, "Y")
        dg.enabledgroupbox2012(Panel8, True)
        Dim s As String
        s = dg.getsqlstring2012("")
        ' Replaces the plain publishdept column with a nested IIf that maps code '1', '2' and '3'
        ' to their labels and any other value to the "other" label, keeping the alias publishdept
        ' so the grid column still binds.
        s = s.Replace("publishdept,", "IiF(publishdept='1','中央部门',IiF(publishdept='2','国家税务局',IiF(publishdept='3','地方税务局','其它'))) as publishdept,")
        dba.LoadDSet(dat, "law1", "select " & s & " from law order by id", CommandType.Text)
    End Sub

    ''' <summary>
    ''' Same as Button5 but for industries, with Button10.Tag set to 2 and labels taken from
    ''' industry.industry_name.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Button10.Tag = 2
        Panel_M_2.Visible = True
        Panel_M_2_1.Visible = True
        Panel_M_1.Visible = False
        Panel_M_3.Visible = False
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)
        dba.LoadDSet(dat, "law0", "select industry_name from industry order by id", CommandType.Text)
        Dim db3 As DataTable
        Dim n As Integer
        db3 = dg.createctab("con")
        For n = 0 To dat.Tables("law0").Rows.Count - 1
            db3 = dg.itab(db3, n, "eacc", "", n.ToString, 10, dat.Tables("law0").Rows(n)("industry_name").ToString, "checkbox", "boolean", 4, 7, "", True, "", 18, False, False, False, True, "", False, 30, 40, True, True, False, True, "textbox", 10, 120, True)
        Next
        dg.padding_left = 20
        dg.padding_top = 5
        dg.max_width = Panel8.Width
        Panel8.Controls.Clear()
        dg.input2012(db3, Panel8, 120, "Y")
        dg.enabledgroupbox2012(Panel8, True)
        Dim s As String
        s = dg.getsqlstring2012("")
        s = s.Replace("publishdept,", "IiF(publishdept='1','中央部门',IiF(publishdept='2','国家税务局',IiF(publishdept='3','地方税务局','其它'))) as publishdept,")
        dba.LoadDSet(dat, "law1", "select " & s & " from law order by id", CommandType.Text)
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the detail form for the current grid row after storing its id in law_id; the row-count
    ''' check skips this when law1 is empty.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        If dat.Tables("law1").Rows.Count > 0 Then
            law_id = DataGridView1.CurrentRow.Cells("id").Value
            Dim f As New Form_law1
            f.ShowDialog()
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Starts the system calculator through the shell.
        Process.Start("calc.exe")
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        menu1(1)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        menu1(2)

    End Sub
    ''' <summary>
    ''' Shows one of Panel12 or Panel13 full size and collapses the other to zero height: t = 1
    ''' shows Panel12 and any other value shows Panel13. Button13 is docked to the edge next to the
    ''' collapsed panel, so it sits between the two regions.
    ''' </summary>
    Sub menu1(ByVal t As Integer)
        If t = 1 Then
            Panel13.Dock = DockStyle.Bottom
            Panel13.Height = 0
            Panel13.Visible = False
            Button13.Dock = DockStyle.Bottom
            Panel12.Dock = DockStyle.Fill
            Panel12.Visible = True
        Else
            Panel12.Dock = DockStyle.Top
            Panel12.Height = 0
            Panel12.Visible = False
            Button13.Dock = DockStyle.Top
            Panel13.Dock = DockStyle.Fill
            Panel13.Visible = True
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim f As New Form_solar
        f.Show()
    End Sub

    ''' <summary>
    ''' Same setup as Button4, then shows Dialog2 modally.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Panel_M_2.Visible = True
        Panel_M_1.Visible = False
        Panel_M_3.Visible = False
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)
        Panel_M_2_1.Visible = False
        Dim f As New Dialog2
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same setup as Button4, then shows Dialog3 modally.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel_M_2.Visible = True
        Panel_M_1.Visible = False
        Panel_M_3.Visible = False
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)
        Panel_M_2_1.Visible = False
        Dim f As New Dialog3
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The first click from another panel opens the file browser and fills it through
    ''' Button15_Click; clicking while it is already shown switches to the web panel.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If Panel_M_1.Visible = False Then
            Panel_M_1.Visible = True
            Panel_M_2.Visible = False
            Panel_M_3.Visible = False
            Button15_Click(sender, e)
        Else
            Panel_M_3.Visible = True
            Panel_M_1.Visible = False
        End If

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' workpath is read back from info_user at load and set here on the first visit, which asks
        ' for a folder. CreateDirectory does nothing if the folder already exists.
        If workpath Is Nothing Then
            If MessageBox.Show("请建立并配置一个文件夹!是否继续？", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim folder As New FolderBrowserDialog
                folder.RootFolder = Environment.SpecialFolder.MyComputer
                If folder.ShowDialog = Windows.Forms.DialogResult.OK Then
                    workpath = folder.SelectedPath
                    IO.Directory.CreateDirectory(workpath)
                    ' Stores the chosen folder as the info_user row (folder, path) that
                    ' Formmain_Load reads on the next start.
                    dba.ExecuteNonQuery("insert into info_user(fmodule,nr,sv) values('folder','path','" & workpath.Replace("'", "''") & "')", CommandType.Text)
                    ListView1.Items.Clear()
                    list(ListView1, workpath)
                End If
            End If
        Else
            If Not IO.Directory.Exists(workpath) Then
                ' The folder is configured but gone: Yes recreates it and lists it, No deletes the
                ' configuration row and closes the window, so the next start finds no path and
                ' asks for a folder.
                If MessageBox.Show("目前系统默认文件夹是：" & workpath & ",该文件夹不存在？" & vbCr & " 选择是系统将自动创建" & workpath & "文件夹, 选择否系统将删除此默认配置，再次进入系统后可以指定一个现有文件夹，请选择是或否继续！", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    IO.Directory.CreateDirectory(workpath)

                    ListView1.Items.Clear()
                    list(ListView1, workpath)
                Else
                    Dim s As String = "delete from info_user where lower(fmodule)='folder' and lower(nr)='path'"
                    dba.ExecuteNonQuery(s, CommandType.Text)
                    Me.Close()

                End If

            Else
                ListView1.Items.Clear()
                list(ListView1, workpath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Goes up one level by cutting the header path at its last backslash, e.g. "D:\work\a\b"
    ''' becomes "D:\work\a". At the root it only shows an error, so browsing never climbs above
    ''' workpath.
    ''' </summary>
    Private Sub cback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cback.Click
        Dim str As String
        str = ListView1.Columns(0).Text
        If str = workpath Then
            MessageBox.Show("已经是根工作目录！", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        str = str.Substring(0, str.LastIndexOf("\"))

        list(ListView1, str)
    End Sub

    ''' <summary>
    ''' Deletes the selected folder under the current path, then relists the same folder so the
    ''' entry disappears. Nothing happens when no item is selected.
    ''' </summary>
    Private Sub cdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdelete.Click
        If ListView1.SelectedItems.Count = 0 Then
        Else
            Dim p As String = ListView1.Columns(0).Text
            p = p & "\" & ListView1.SelectedItems(0).SubItems(0).Text
            ' Directory.Delete without the recursive flag only removes an empty folder. A folder
            ' that still has content raises an IOException, shown here, and stays.
            Try
                IO.Directory.Delete(p)
            Catch ex As IO.IOException
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            p = ListView1.Columns(0).Text
            list(ListView1, p)
        End If

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        create_directory(ListView1)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        add_file(ListView1)
    End Sub

    ''' <summary>
    ''' Double-click: items with ImageIndex 4 are folders and are entered, with the header updated
    ''' to the new path. Any other item is opened by the shell with its associated program through
    ''' Process.Start.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim p As String
        If ListView1.SelectedItems Is Nothing Then
        Else
            If ListView1.SelectedItems.Item(0).ImageIndex <> 4 Then
                p = ListView1.SelectedItems.Item(0).SubItems(0).Text
                If p.LastIndexOf(".") > -1 Then
                    p = p.Substring(p.LastIndexOf("."))
                End If
                p = ListView1.Columns(0).Text & "\" & ListView1.SelectedItems.Item(0).SubItems(0).Text
                Process.Start(p)
            Else
                p = ListView1.Columns(0).Text
                p = p & "\" & ListView1.SelectedItems.Item(0).SubItems(0).Text
                ListView1.Items.Clear()
                list(ListView1, p)
                ' The header text is the browser's current path, which cback, cdelete, copen_dir
                ' and Cfiles_Opening all read.
                ListView1.Columns(0).Text = p
            End If
        End If
    End Sub

    Private Sub ccreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccreate.Click
        create_directory(ListView1)
    End Sub

    Private Sub 添加文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cadd_file.Click
        add_file(ListView1)
    End Sub

    Private Sub 删除文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdele_file.Click
        dele_file(ListView1)
    End Sub

    Private Sub 移动文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmove_file.Click

        move_file(ListView1)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        '文件搜索
        Label10.Text = "文件搜索"
        Panel16.Visible = True
        If RadioButton1.Visible = False Then
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            ' The width only changes when the radio buttons change visibility, so repeated clicks
            ' do not keep shrinking the box. cfind_Click gives the 100 back.
            TextBox7.Width -= 100
        End If
    End Sub

    ''' <summary>
    ''' Searches under workpath, or under the fixed default folder when no workpath is set, in one
    ''' of three modes chosen by Label10 and RadioButton1. Matches are shown by listing the folder
    ''' that holds them and highlighting the matching entry.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        '开始搜索
        Dim dir As String = "e:\work"
        If workpath IsNot Nothing Then dir = workpath
        Dim di As New IO.DirectoryInfo(dir)
        Dim fis() As IO.FileInfo
        Dim p As String
        Dim dds() As IO.DirectoryInfo
        Dim fp As String
        ' Label10's text is the search mode flag. It is set to "文件夹搜索" by cfind_Click
        ' and to "文件搜索" by Button18_Click, so those strings must match exactly.
        If Label10.Text = "文件夹搜索" Then
            ' TextBox7 is used as a wildcard pattern over all subfolders; only the first match is
            ' shown, by listing its parent and highlighting its name.
            dds = di.GetDirectories(TextBox7.Text, System.IO.SearchOption.AllDirectories)

            If dds.Length > 0 Then
                p = dds(0).Parent.FullName
                fp = dds(0).Name
                list(ListView1, p)
                Dim n As Integer
                For n = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(n).SubItems(0).Text = fp Then
                        ListView1.Items(n).BackColor = Color.LightSteelBlue
                        ListView1.Items(n).Focused = True
                    Else

                    End If
                Next
            End If
        ElseIf RadioButton1.Checked Then

            ' Pattern file search: as with folders, only the first match is shown. With no match
            ' the listing goes back to the root.
            fis = di.GetFiles(TextBox7.Text, System.IO.SearchOption.AllDirectories)
            If fis.Length > 0 Then
                p = fis(0).Directory.FullName
                fp = fis(0).Name
                list(ListView1, p)
                Dim n As Integer
                For n = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(n).SubItems(0).Text = fp Then
                        ListView1.Items(n).BackColor = Color.LightSteelBlue
                        ListView1.Items(n).Focused = True
                    Else

                    End If
                Next
            Else
                list(ListView1, workpath)
            End If

        Else
            ' Substring search: each file whose name contains TextBox7's text (case-sensitive)
            ' relists its own folder. For matches a\x1.txt then b\x2.txt with text "x", the view
            ' ends on b with x2.txt highlighted.
            fis = di.GetFiles("*.*", System.IO.SearchOption.AllDirectories)
            If fis.Length > 0 Then
                Dim n As Integer
                Dim i As Integer
                For n = 0 To fis.Length - 1
                    fp = fis(n).Name
                    If fp.IndexOf(TextBox7.Text) > -1 Then
                        p = fis(n).Directory.FullName
                        list(ListView1, p)

                        For i = 0 To ListView1.Items.Count - 1
                            If ListView1.Items(i).SubItems(0).Text = fis(n).Name Then
                                ListView1.Items(i).BackColor = Color.LightSteelBlue
                                ListView1.Items(i).Focused = True

                            Else

                            End If
                        Next
                    End If


                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the context menu items for what was right-clicked. Everything is disabled first, then
    ''' blank space enables create, add file and folder search, plus back when the view is below the
    ''' root. A file (ImageIndex other than 4) enables delete and move; a folder enables delete
    ''' folder and open folder.
    ''' </summary>
    Private Sub Cfiles_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Cfiles.Opening
        cadd_file.Enabled = False
        cback.Enabled = False
        ccreate.Enabled = False
        cdele_file.Enabled = False
        cdelete.Enabled = False
        cfind.Enabled = False
        cmove_file.Enabled = False
        copen_dir.Enabled = False
        If ListView1.SelectedItems.Count = 0 Then '选择空白处
            Dim str As String
            str = ListView1.Columns(0).Text
            If str = workpath Then
                cback.Enabled = False
            Else
                cback.Enabled = True
            End If
            ccreate.Enabled = True
            cadd_file.Enabled = True
            cfind.Enabled = True

        Else
            If ListView1.SelectedItems.Item(0).ImageIndex <> 4 Then
                cdele_file.Enabled = True
                cmove_file.Enabled = True
            Else
                cdelete.Enabled = True
                copen_dir.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches to folder-search mode. Hiding the radio buttons gives TextBox7 back the 100 pixels
    ''' that Button18_Click took, and only when they were visible.
    ''' </summary>
    Private Sub cfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cfind.Click
        Label10.Text = "文件夹搜索"
        Panel16.Visible = True
        If RadioButton1.Visible = True Then
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            TextBox7.Width += 100
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected folder in the system file manager by starting its path through the shell.
    ''' </summary>
    Private Sub copen_dir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copen_dir.Click
        Dim str As String
        str = ListView1.Columns(0).Text
        str = str & "\" & ListView1.SelectedItems(0).SubItems(0).Text
        Process.Start(str)
    End Sub
    Private Sub Formmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' dba must exist before loadad and the workpath query below, which both use it.
        dba = New DB.DbBase(connstring)
        SetBackColor(Color.White)
        loadad()
        ToolStripStatusLabel1.Text = ""

        Me.Text = My.Settings.softname

        SetBackColor(Color.White)

        Dim str As String = "select top 1 sv from info_user where lower(fmodule)='folder' and lower(nr)='path'"
        ' With no stored row, workpath ends up Nothing, which Button15_Click treats as no folder
        ' being set up yet.
        workpath = dba.ExecuteScalar(str, CommandType.Text)

        ' The reminder query in memo_Tick runs once a minute (60000 ms).
        memo.Interval = 60000
        memo.Start()
    End Sub

    ''' <summary>
    ''' Gives the MDI client area the given background colour; other controls keep their own colour.
    ''' </summary>
    Public Sub SetBackColor(ByVal BackColor As Color)
        For Each item As Control In Me.Controls
            If TypeOf item Is MdiClient Then
                item.BackColor = BackColor
                ' No window is opened as an MDI child. Mono draws the MDI client area over the
                ' docked panels, so it is hidden there.
                If Type.GetType("Mono.Runtime") IsNot Nothing Then item.Visible = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows only the web panel and loads the fixed start page in WebBrowser1.
    ''' </summary>
    Private Sub mainpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建NToolStripButton.Click
        Panel_M_1.Visible = False
        Panel_M_2.Visible = False
        Panel_M_3.Visible = True

        WebBrowser1.Navigate("http://v3.taxlib.example/index.html")

        WebBrowser1.Show()
    End Sub

    Private Sub 保存SToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存SToolStripButton.Click

        ' Despite the button's name, this toolbar button navigates the browser back one page.
        WebBrowser1.GoBack()

    End Sub

    Private Sub 打印PToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripButton.Click

        ' Despite the button's name, this toolbar button navigates the browser forward one page.
        WebBrowser1.GoForward()

    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        ' Cancelling the new window keeps browsing inside WebBrowser1, and the navigation reloads
        ' the current document's own URL instead of the link's target.
        e.Cancel = True      '关键代码，注销新窗口的打开。
        WebBrowser1.Navigate(WebBrowser1.Document.Url)
    End Sub

    ''' <summary>
    ''' One handler serves four menu items and chooses the site by the sender's lowercased name
    ''' through late binding; a name not listed leaves url empty.
    ''' </summary>
    Private Sub 国税网站ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles URL_gjs.Click, url_gds.Click, url_hg.Click, url_cz.Click
        Dim url As String = ""

        Select Case sender.name.ToString.ToLower
            Case "url_gjs"
                url = "http://www.chinatax.gov.cn/n8136506/index.html"
            Case "url_gds"
                url = "http://portal.gd-n-tax.gov.cn/portal/site/site/portal/gd/index.jsp"
            Case "url_cz"
                url = "http://www.mof.gov.cn/"
            Case "url_hg"
                url = "http://www.customs.gov.cn/publish/portal0/"
        End Select

        WebBrowser1.Navigate(url)
        WebBrowser1.Refresh()
    End Sub

    Private Sub 帮助LToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助LToolStripButton.Click
        Dim f As New Form_update
        f.ShowDialog()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim f As New Form_regeditN
        f.ShowDialog()
    End Sub

    Private Sub ToolStripSplitButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton2.Click
        With My.Application.Info
            MessageBox.Show(My.Settings.softname & vbCrLf & .Title & " " & .Version.ToString & vbCrLf & .Copyright, "帮助", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End With
    End Sub

    ''' <summary>
    ''' Shows ad images for types 1 and 2. It first shows the newest locally recorded file of each
    ''' type, then asks the web service for the current ad of each type. A remote ad whose id is not
    ''' yet a pid in the ad table is downloaded, shown, saved under the AD folder and recorded, so
    ''' each remote ad is fetched only once.
    ''' </summary>
    Sub loadad()
        ' ExecuteScalar takes the first row, so ordering by id descending picks the most recently
        ' recorded ad of this type.
        Dim s As String = dba.ExecuteScalar("select filename from ad where adtype = 1 order by id desc,pid desc", CommandType.Text)
        If Not IsNothing(s) Then
            Dim imagPath As String = adfile(s)

            If imagPath IsNot Nothing AndAlso System.IO.File.Exists(imagPath) Then
                Dim bm1 As Bitmap = New Bitmap(imagPath)
                piccenter(PictureBox1, bm1)
            End If
        End If


        s = dba.ExecuteScalar("select filename from ad where adtype = 2 order by id desc,pid desc", CommandType.Text)
        If Not IsNothing(s) Then
            Dim imagPath As String = adfile(s)

            If imagPath IsNot Nothing AndAlso System.IO.File.Exists(imagPath) Then
                Dim bm1 As Bitmap = New Bitmap(imagPath)
                piccenter(PictureBox2, bm1)
            End If
        End If

        Dim dz As New ServiceReference2.Service1Client()
        Dim t As DataTable
        t = dz.GetAdTable(1)
        If Not IsNothing(t) Then
            ' The remote table's first row identifies the current ad; its id is stored as pid, and
            ' a count of 0 means it has not been downloaded yet.
            If 0 = dba.ExecuteScalar("select count(*) from ad where pid = " & t.Rows(0).Item("id"), CommandType.Text) Then

                Dim data As Byte() = dz.GetAd(1)
                Dim ms As New IO.MemoryStream(data)
                Dim bmp As New Bitmap(ms)
                piccenter(PictureBox1, bmp)
                Dim imagPath As String = adfile(t.Rows(0).Item("filename").ToString)
                If imagPath IsNot Nothing Then
                    ' The file is saved only when adfile accepts the name, and the database row is
                    ' added only after the save, so a recorded pid always has its file written.
                    bmp.Save(imagPath)
                    dba.ExecuteNonQuery("insert into ad(pid,filename,cdate,adtype) values( " & t.Rows(0).Item("id") & ",'" & t.Rows(0).Item("filename").ToString.Replace("'", "''") & "',#" & Now.Date.ToString & "#," & t.Rows(0).Item("adtype") & ")", CommandType.Text)
                End If
            End If
        End If

        t = dz.GetAdTable(2)
        If Not IsNothing(t) Then
            If 0 = dba.ExecuteScalar("select count(*) from ad where pid = " & t.Rows(0).Item("id"), CommandType.Text) Then

                Dim data As Byte() = dz.GetAd(2)
                Dim ms As New IO.MemoryStream(data)
                Dim bmp As New Bitmap(ms)

                piccenter(PictureBox2, bmp)
                Dim imagPath As String = adfile(t.Rows(0).Item("filename").ToString)
                If imagPath IsNot Nothing Then
                    bmp.Save(imagPath)
                    dba.ExecuteNonQuery("insert into ad(pid,filename,cdate,adtype) values( " & t.Rows(0).Item("id") & ",'" & t.Rows(0).Item("filename").ToString.Replace("'", "''") & "',#" & Now.Date.ToString & "#," & t.Rows(0).Item("adtype") & ")", CommandType.Text)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps an ad file name to a full path inside the AD folder under the program directory, or
    ''' Nothing. A name GetFullPath cannot parse is rejected, as is one that resolves to the folder
    ''' itself or outside it. For example "a.png" gives "...\AD\a.png", while "..\a.png" resolves to
    ''' the program folder and gives Nothing.
    ''' </summary>
    Private Function adfile(ByVal name As String) As String
        Dim folder As String = IO.Path.GetFullPath(Application.StartupPath.ToString & "\AD\")
        Dim full As String
        Try
            full = IO.Path.GetFullPath(folder & name)
        Catch ex As Exception
            Return Nothing
        End Try
        If full.Length <= folder.Length OrElse Not full.StartsWith(folder, StringComparison.OrdinalIgnoreCase) Then
            Return Nothing
        End If
        Return full
    End Function
    ''' <summary>
    ''' Sets the bitmap as both image and stretched background and sizes the box to it. It then fits
    ''' the height to the parent and centres it horizontally: parent width 301 and image width 200
    ''' give (301 - 200) / 2 = 50.5, which CInt rounds to even, 50.
    ''' </summary>
    Sub piccenter(ByVal pic As PictureBox, ByVal bm As Bitmap)

        pic.BackgroundImage = bm

        pic.BackgroundImageLayout = ImageLayout.Stretch

        pic.Image = bm

        pic.Size = bm.Size
        pic.Height = pic.Parent.Height
        If PictureBox1.Height > bm.Height Then
            pic.Parent.Height = bm.Height
        End If
        pic.Location = New Point(CInt((pic.Parent.Width - pic.Width) / 2), 0)

    End Sub
    ''' <summary>
    ''' Keeps PictureBox1 centred when its panel is resized, with the same formula as piccenter.
    ''' </summary>
    Private Sub Panel1_3_2_2_bottom_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1_3_2_2_bottom.SizeChanged
        PictureBox1.Location = New Point(CInt((PictureBox1.Parent.Width - PictureBox1.Width) / 2), 0)
    End Sub

    ''' <summary>
    ''' Keeps PictureBox2 centred when its panel is resized.
    ''' </summary>
    Private Sub Panel2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.SizeChanged
        PictureBox2.Location = New Point(CInt((PictureBox2.Parent.Width - PictureBox2.Width) / 2), 0)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Clicking the label hides its whole container panel.
        Label1.Parent.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New Form_linkman
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New Form_memo
        f.ShowDialog()
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim f As New Form_industry2
        f.ShowDialog()
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim f As New Form_share
        f.ShowDialog()
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim f As New Form_taxtype
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' existmemform keeps only one reminder form open at a time: after one is shown, later ticks do
    ''' nothing until it is set back to 0.
    ''' </summary>
    Private Sub memo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles memo.Tick
        '备忘提醒: the memos that are due and not stopped; the reminder shows the first of them.
        Dim p As New ArrayList
        p.Add(New SqlClient.SqlParameter("@now", Now))
        Dim due As DataTable = dba.LoadDateSet("select id from zmemo where mdate <= @now and (nme is null or nme = 0) order by mdate", p, CommandType.Text).Tables(0)
        If due.Rows.Count > 0 And existmemform = 0 Then
            ' memnum and memoid hold the count of due memos and the id of the earliest, and are
            ' set before form_message is created.
            memnum = due.Rows.Count
            memoid = due.Rows(0)("id")
            existmemform = 1
            Dim f As New form_message
            f.Show()
        End If
    End Sub
End Class
End Namespace
