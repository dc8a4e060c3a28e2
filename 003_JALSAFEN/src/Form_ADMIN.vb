Imports System.IO
Imports chndate
Imports datagrid
Imports DBOLE

Namespace JALSAFEN
''' <summary>
''' Main window with two views: a web browser panel and a grid of law records that can be filtered
''' by tax type or industry checkboxes and a date range. On load it connects to the database, shows
''' cached advertisement images and then checks the service for newer ones.
''' </summary>
Public Class Form_ADMIN
    ''' <summary>
    ''' Column layout built by madectab for the grid; it is rebuilt and reassigned to dg.info every
    ''' time the grid is rebuilt.
    ''' </summary>
    Dim db1 As DataTable
    ''' <summary>
    ''' dba is created first because loadad and the folder-path query below both run their SQL
    ''' through it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dba = New DbBase(connstring)
        SetBackColor(Color.White)
        loadad()
        ToolStripStatusLabel1.Text = ""

        Me.Text = My.Settings.softname

        SetBackColor(Color.White)

        ' lower() on both columns makes the module and key match regardless of stored case; top 1
        ' keeps only one row if several match.
        Dim str As String = "select top 1 sv from info_user where lower(fmodule)='folder' and lower(nr)='path'"
        workpath = dba.ExecuteScalar(str, CommandType.Text)

    End Sub
    Dim workpath As String
    ''' <summary>
    ''' Builds a "grade" layout with six rows: two unlabelled columns (checkbox and image), then
    ''' name, file count, type, and a creation date formatted yyyy-MM-dd. Each dg.itab call's result
    ''' is assigned back to t, so the rows accumulate in call order.
    ''' </summary>
    Function made(ByVal dname As String) As DataTable
        Dim t As DataTable = dg.createctab(dname)
        t = dg.itab(t, 330, "grade", "", "ch", 10, "", "checkbox", "boolean", 4, 7, "", True, "", 18, False, False, True, True, "", False, 30, 30, True, False, False, True, "checkbox", 10, 120, True)
        t = dg.itab(t, 330, "grade", "", "img", 10, "", "image", "image", 4, 4, "", True, "", 18, False, False, True, True, "", False, 30, 30, True, False, False, True, "image", 10, 120, True)


        t = dg.itab(t, 343, "grade", "", "fname", 13, "名称", "textbox", "varchar", 10, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 120, True)
        t = dg.itab(t, 343, "grade", "", "fcoun", 13, "文件数", "textbox", "varchar", 10, 7, "", True, "", 18, False, False, True, True, "", False, 40, 40, True, True, False, True, "textbox", 20, 120, True)
        t = dg.itab(t, 341, "grade", "", "ftype", 15, "类型", "textbox", "varchar", 10, 4, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, False, True, "textbox", 30, 120, True)


        t = dg.itab(t, 331, "grade", "", "ctime", 20, "创建日期", "textbox", "datetime", 10, 1, "", True, "yyyy-MM-dd", 18, False, False, True, True, "", False, 120, 30, True, True, False, True, "textbox", 40, 120, True)

        Return t
    End Function
    Private Sub Formmain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Only MdiClient children of the form take the colour; the form itself and every other control
    ''' keep their own background.
    ''' </summary>
    Public Sub SetBackColor(ByVal BackColor As Color)
        For Each item As Control In Me.Controls
            If TypeOf item Is MdiClient Then
                item.BackColor = BackColor
            End If
        Next

    End Sub

    ''' <summary>
    ''' The grid panel is hidden and the browser panel shown before navigating, so the page appears
    ''' in the visible view.
    ''' </summary>
    Private Sub mainpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建NToolStripButton.Click
        Panel_M_2.Visible = False
        Panel_M_3.Visible = True

        WebBrowser1.Navigate("http://v3.taxlib.example/index.html")

        WebBrowser1.Show()
    End Sub

    Private Sub 打印PToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripButton.Click

        ' Despite the button's name, this moves forward in the browser history; when there is no
        ' forward entry GoForward returns False and nothing changes.
        WebBrowser1.GoForward()

    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True      '关键代码，注销新窗口的打开。   
        ' NewWindow does not give the target address, so after cancelling the popup the browser
        ' reloads its current document rather than opening the link.
        WebBrowser1.Navigate(WebBrowser1.Document.Url)
    End Sub


    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Tag is a two-state flag: "back" means the navigation panel is showing. Any other value,
        ' including an unset Tag, takes the Else branch and shows the panel.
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
    ''' Shows the grid view without the filter panel, rebuilds the grid columns for the "law1" table
    ''' of dat, then opens Dialog1 modally.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Panel_M_2.Visible = True
        Panel_M_3.Visible = False
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        ' Old columns are cleared first so a rebuild does not add a second set next to the
        ' previous one.
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)
        Panel_M_2_1.Visible = False
        Dim f As New Dialog1

        f.ShowDialog()

    End Sub
    ''' <summary>
    ''' Layout for the law grid: an int id column plus docnum, title, publishdept, publishdate and
    ''' publish_time. The names match the fields selected from the law table, and the double-click
    ''' handler reads the "id" column by this name.
    ''' </summary>
    Function madectab(ByVal dname As String) As DataTable
        Dim t As DataTable = dg.createctab(dname)

        t = dg.itab(t, 221, "law1", "", "id", 15, "ID", "textbox", "int", 4, 7, "", False, "", 18, False, False, False, True, "", False, 25, 25, True, True, False, False, "textbox", 10, 120, True)

        t = dg.itab(t, 345, "law1", "", "docnum", 10, "文号", "textbox", "String", 500, 1, "", True, "", 18, False, False, True, True, "", False, 150, 40, True, False, False, True, "textbox", 10, 120, True)
        t = dg.itab(t, 346, "law1", "", "title", 20, "名称", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, True, True, "textbox", 20, 120, True)
        t = dg.itab(t, 346, "law1", "", "publishdept", 20, "发文单位", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)
        t = dg.itab(t, 346, "law1", "", "publishdate", 20, "发文时间", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)
        t = dg.itab(t, 346, "law1", "", "publish_time", 20, "发布时间", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)

        Return t
    End Function
    ''' <summary>
    ''' Works as select-all: every checkbox directly inside Panel8 copies this box's state. Matching
    ''' by runtime class name finds only exact CheckBox instances; subclasses have a different type
    ''' name.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        For Each item As Control In Panel8.Controls
            If item.GetType().Name.ToLower = "checkbox" Then
                Dim s As CheckBox = item
                s.Checked = CheckBox1.Checked
            End If
        Next

    End Sub

    ''' <summary>
    ''' Inverts each checkbox in Panel8 individually, so a mixed selection becomes its complement.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        For Each item As Control In Panel8.Controls
            If item.GetType().Name.ToLower = "checkbox" Then
                Dim s As CheckBox = item
                s.Checked = Not s.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds an IN list from the captions of the checked boxes, doubling quotes. For example,
    ''' captions VAT and O'Neil give 'VAT','O''Neil', and the trailing comma is trimmed.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim s As String
        Dim trades As String = ""
        For Each item As Control In Panel8.Controls
            If item.GetType().Name.ToLower = "checkbox" Then
                Dim xx As CheckBox = item
                If xx.Checked Then
                    trades = trades & "'" & xx.Text.Replace("'", "''") & "',"
                End If
            End If
        Next
        ' With nothing checked the list stays empty, no trim is done, and the date-only query runs
        ' instead.
        If trades.Length > 0 Then
            trades = trades.Substring(0, trades.Length - 1)
        End If

        s = dg.getsqlstring2012("")
        If trades.Length > 0 Then
            ' Tag 1 is set by Button5, which lists tax types, so the filter applies to taxtype.
            ' Any other Tag, such as the 2 set by Button6, filters on industry. The dates from
            ' both pickers are concatenated as text and compared with str(publishdate).
            If Button10.Tag = 1 Then
                dba.LoadDSet(dat, "law1", "select " & s & " from law where taxtype in (" & trades & ")   and str(publishdate) between '" & DateTimePicker1.Value.Date & "' and '" & DateTimePicker2.Value.Date & "' order by id", CommandType.Text)
            Else
                dba.LoadDSet(dat, "law1", "select " & s & " from law where industry in (" & trades & ")   and str(publishdate) between '" & DateTimePicker1.Value.Date & "' and '" & DateTimePicker2.Value.Date & "' order by id", CommandType.Text)
            End If
        Else
            dba.LoadDSet(dat, "law1", "select " & s & " from law where       str(publishdate) between '" & DateTimePicker1.Value.Date & "' and '" & DateTimePicker2.Value.Date & "' order by id", CommandType.Text)
        End If
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Switches to the grid with the filter panel, lists the distinct non-empty taxtype values as
    ''' checkboxes in Panel8, and loads every law row unfiltered. It also sets Tag 1 so Button10
    ''' filters by taxtype.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button10.Tag = 1
        Panel_M_2.Visible = True
        Panel_M_2_1.Visible = True
        Panel_M_3.Visible = False
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)

        dba.LoadDSet(dat, "law0", "select distinct taxtype from law where taxtype <>''", CommandType.Text)


        Dim t As DataTable = dg.createctab("con")
        Dim s As String
        ' Each checkbox's key is its row index ("0", "1", ...) and its caption is the tax type.
        ' Button10 reads only the captions. If "law0" is empty, no boxes are created and Button10
        ' always runs the date-only query.
        For i As Integer = 0 To dat.Tables("law0").Rows.Count - 1
            t = dg.itab(t, i, "eacc", "", i.ToString, 10, dat.Tables("law0").Rows(i).Item("taxtype").ToString, "checkbox", "boolean", 4, 7, "", True, "", 18, False, False, False, True, "", False, 30, 40, True, True, False, True, "textbox", 10, 120, True)

        Next

        dg.padding_left = 20
        dg.padding_top = 5
        dg.max_width = Panel8.Width
        ' Clearing first removes boxes from an earlier Button5 or Button6 run, so the tax type and
        ' industry lists never mix. The select-all, invert and query handlers act on whatever
        ' Panel8 holds.
        Panel8.Controls.Clear()
        dg.input2012(t, Panel8, 120, "Y")
        dg.enabledgroupbox2012(Panel8, True)

        s = dg.getsqlstring2012("")
        dba.LoadDSet(dat, "law1", "select " & s & " from law order by id", CommandType.Text)

    End Sub

    ''' <summary>
    ''' Same flow as Button5, but the checkboxes come from the industry table ordered by id and Tag
    ''' 2 makes Button10 filter on industry. Panel_M_2_1's visibility is left as it was.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Button10.Tag = 2
        Panel_M_2.Visible = True
        Panel_M_3.Visible = False
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        DataGridView1.Columns.Clear()
        dg.madedatagrid2012(DataGridView1, "law1", db1)

        dba.LoadDSet(dat, "law0", "select industry from industry order by id", CommandType.Text)

        Dim t As DataTable = dg.createctab("con")
        Dim s As String
        For i As Integer = 0 To dat.Tables("law0").Rows.Count - 1
            t = dg.itab(t, i, "eacc", "", i.ToString, 10, dat.Tables("law0").Rows(i).Item("industry").ToString, "checkbox", "boolean", 4, 7, "", True, "", 18, False, False, False, True, "", False, 30, 40, True, True, False, True, "textbox", 10, 120, True)
        Next
        dg.padding_left = 20
        dg.padding_top = 5
        dg.max_width = Panel8.Width
        Panel8.Controls.Clear()
        dg.input2012(t, Panel8, 120, "Y")
        dg.enabledgroupbox2012(Panel8, True)
        s = dg.getsqlstring2012("")
        dba.LoadDSet(dat, "law1", "select " & s & " from law order by id", CommandType.Text)
        DataGridView1.Refresh()
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' The row-count check makes a double-click on an empty result do nothing. Otherwise the
        ' current row's id is stored in law_id before Form_law1 is created and shown modally.
        If dat.Tables("law1").Rows.Count > 0 Then
            law_id = DataGridView1.CurrentRow.Cells("id").Value
            Dim form1 As New Form_law1
            form1.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Same grid rebuild as Button4, but opens Dialog2.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel_M_2.Visible = True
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

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim form1 As New Form_share
        form1.ShowDialog()
    End Sub


    ''' <summary>
    ''' One handler serves four menu items, and the address is chosen by the sender's lower-cased
    ''' Name. A sender whose name matches none of the cases leaves url empty, yet Navigate is still
    ''' called.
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
    ''' <summary>
    ''' First shows the newest local ad of types 1 and 2 (highest id, then pid), if its file
    ''' resolves inside the AD folder and exists. Then asks the service for each type's current ad.
    ''' If the server's id is not yet stored locally as a pid, the image is downloaded, shown, saved
    ''' and recorded, so later starts load it from disk. For example, server id 42 with no local pid
    ''' 42 is downloaded once; after the insert the count is 1 and it is skipped.
    ''' </summary>
    Sub loadad()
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
            ' The first row's id is the server's identity for the ad; it is kept locally in the
            ' pid column.
            If 0 = dba.ExecuteScalar("select count(*) from ad where pid = " & t.Rows(0).Item("id"), CommandType.Text) Then

                Dim data As Byte() = dz.GetAd(1)
                Dim ms As New MemoryStream(data)
                Dim bmp As New Bitmap(ms)
                piccenter(PictureBox1, bmp)
                ' The server-supplied file name also goes through adfile. A name that resolves
                ' outside the AD folder is still displayed, but it is neither saved nor recorded,
                ' so it will be downloaded again next time.
                Dim imagPath As String = adfile(t.Rows(0).Item("filename").ToString)
                If imagPath IsNot Nothing Then
                    bmp.Save(imagPath)
                    ' The date is wrapped in # delimiters to form a date literal in the SQL text.
                    dba.ExecuteNonQuery("insert into ad(pid,filename,cdate,adtype) values( " & t.Rows(0).Item("id") & ",'" & t.Rows(0).Item("filename").ToString.Replace("'", "''") & "',#" & Now.Date.ToString & "#," & t.Rows(0).Item("adtype") & ")", CommandType.Text)
                End If
            End If
        End If

        t = dz.GetAdTable(2)
        If Not IsNothing(t) Then
            If 0 = dba.ExecuteScalar("select count(*) from ad where pid = " & t.Rows(0).Item("id"), CommandType.Text) Then

                Dim data As Byte() = dz.GetAd(2)
                Dim ms As New MemoryStream(data)
                Dim bmp As New Bitmap(ms)

                piccenter(PictureBox2, bmp)
                Dim imagPath As String = adfile(t.Rows(0).Item("filename").ToString)
                If imagPath IsNot Nothing Then
                    bmp.Save(imagPath)
                    dba.ExecuteNonQuery("insert into ad(pid,filename,cdate,adtype) values( " & t.Rows(0).Item("id") & ",'" & t.Rows(0).Item("filename").ToString.Replace("'", "''") & "',#" & Now.Date.ToString & "#," & t.Rows(0).Item("adtype") & ")", CommandType.Text)
                End If
            End If
        End If
        ' Abort tears down the service client's channel once both ad types have been handled.
        dz.Abort()
    End Sub
    ''' <summary>
    ''' Resolves a file name against StartupPath\AD\. It returns Nothing when GetFullPath throws, or
    ''' when the result is not strictly inside that folder (case-insensitive prefix test). For
    ''' example, "..\x.png" resolves to the startup folder, fails the prefix test and gives Nothing.
    ''' </summary>
    Private Function adfile(ByVal name As String) As String
        Dim folder As String = Path.GetFullPath(Application.StartupPath.ToString & "\AD\")
        Dim full As String
        Try
            full = Path.GetFullPath(folder & name)
        Catch ex As Exception
            Return Nothing
        End Try
        ' The length test rejects a name that resolves to the folder itself. The trailing
        ' separator in folder stops a sibling such as "ADX" from passing the prefix test.
        If full.Length <= folder.Length OrElse Not full.StartsWith(folder, StringComparison.OrdinalIgnoreCase) Then
            Return Nothing
        End If
        Return full
    End Function
    ''' <summary>
    ''' Uses the bitmap as both a stretched background and the image, sizes the box to the bitmap,
    ''' then sets its height to the parent's. If the box is now taller than the bitmap, the parent
    ''' shrinks to the bitmap height. It finally centres the box horizontally at the top. Example:
    ''' parent 400x100 and bitmap 200x60 give a box height of 100, a parent height of 60, and x =
    ''' (400-200)/2 = 100.
    ''' </summary>
    Sub piccenter(ByVal pic As PictureBox, ByVal bm As Bitmap)

        pic.BackgroundImage = bm

        pic.BackgroundImageLayout = ImageLayout.Stretch

        pic.Image = bm

        pic.Size = bm.Size
        pic.Height = pic.Parent.Height
        If pic.Height > bm.Height Then
            pic.Parent.Height = bm.Height
        End If
        pic.Location = New Point(CInt((pic.Parent.Width - pic.Width) / 2), 0)

    End Sub
    Private Sub Panel1_3_2_2_bottom_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1_3_2_2_bottom.SizeChanged
        ' Repeats piccenter's horizontal centring whenever the panel resizes, so the ad stays
        ' centred.
        PictureBox1.Location = New Point(CInt((PictureBox1.Parent.Width - PictureBox1.Width) / 2), 0)
    End Sub

    Private Sub Panel2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.SizeChanged
        ' Same recentring for the second ad picture when Panel2 changes size.
        PictureBox2.Location = New Point(CInt((PictureBox2.Parent.Width - PictureBox2.Width) / 2), 0)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Hides the whole container that holds the label, not just the label.
        Label1.Parent.Visible = False
    End Sub

    Private Sub Button11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    ''' <summary>
    ''' Opens Form_ad modally.
    ''' </summary>
    Private Sub Button14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim form1 As New Form_ad
        form1.ShowDialog()
    End Sub
End Class
End Namespace
