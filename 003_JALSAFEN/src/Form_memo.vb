' Keeps memo entries from the zmemo table: a grid lists them, a month calendar bolds their start
' dates every year, and Panel5 holds input controls for adding or editing one entry. Load builds
' the column description table db1, binds the grid to dat's "zmemo" table, creates the panel
' inputs from db1, then bolds the calendar dates. OK_Button.Tag carries the mode between handlers:
' the add buttons set 1 for insert, and PictureBox1 sets 2 so any other value updates the record
' whose id is in the panel. Search text, CheckBox1 and the calendar each refill dat's "zmemo"
' table with a new query.
Imports System.Data.OleDb
Namespace JALSAFEN
Public Class Form_memo

    Private Sub Form_memo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        dg.restore_menu(Me)
    End Sub

    ''' <summary>
    ''' Order matters here: db1 must exist before madedatagrid2012 and input2012 use it, and if
    ''' madectab returns Nothing the load stops after showing dba.StrError, leaving grid and panel
    ''' unbuilt. The mdate and edate pickers are looked up only after input2012, and setdt runs last
    ''' because it reads the rows load_datagrid2 loaded.
    ''' </summary>
    Private Sub Form_memo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dg.autocenter(Me)
        dba = New DB.DbBase(connstring)
        db1 = madectab("con")
        If db1 Is Nothing Then MsgBox(dba.StrError) : Exit Sub
        dg.dat = dat
        dg.madedatagrid2012(DataGridView1, "zmemo", db1)
        load_datagrid2()

        dg.info = db1
        dg.panel = Panel5
        dg.padding_left = 100
        dg.input2012(db1, Panel5, 260, "X")
        Dim mdate_tp As DateTimePicker = CType(dg.getcontrol(Panel5, "mdate", "T", 3), DateTimePicker)
        mdate_tp.CustomFormat = "yyyy-MM-dd HH:mm"
        mdate_tp.Format = DateTimePickerFormat.Custom
        mdate_tp = CType(dg.getcontrol(Panel5, "edate", "T", 3), DateTimePicker)
        mdate_tp.CustomFormat = "yyyy-MM-dd HH:mm"
        mdate_tp.Format = DateTimePickerFormat.Custom
        setdt()
    End Sub

    ''' <summary>
    ''' Form-level column description table filled in Load; listgroup2012 reuses it when a record is
    ''' opened for editing. The local db1 inside madectab shadows it.
    ''' </summary>
    Dim db1 As New DataTable
    Sub setdt()

        ' The array always keeps one spare slot: each row writes into the last slot and then grows
        ' the array. With 3 rows it ends at 4 slots, and ReDim to Length-2 (upper bound 2) drops
        ' the spare. With no rows, ReDim dt(-1) leaves an empty array, so nothing is bolded.
        Dim dt(0) As DateTime
        For i As Integer = 0 To dat.Tables("zmemo").Rows.Count - 1
            dt(dt.Length - 1) = dat.Tables("zmemo").Rows(i).Item("mdate")
            ReDim Preserve dt(dt.Length)
        Next
        ReDim Preserve dt(dt.Length - 2)
        MonthCalendar1.AnnuallyBoldedDates = dt
    End Sub
    ''' <summary>
    ''' Starts from dg.createctab(dname) and passes the table through dg.itab once per field (id,
    ''' zsubject, mdate, edate, mnote, nme), keeping each returned table. The field names match the
    ''' zmemo columns used in the SQL elsewhere in the form.
    ''' </summary>
    Function madectab(ByVal dname As String) As DataTable
        Dim db1 As DataTable = dg.createctab(dname)
        db1 = dg.itab(db1, 255, "memo", "", "id", 10, "ID", "textbox", "int", 4, 7, "", False, "", 18, False, False, False, True, "", False, 25, 25, True, False, False, True, "textbox", 10, 220, True)
        db1 = dg.itab(db1, 262, "memo", "", "zsubject", 80, "主题", "textbox", "String", 30, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 220, True)
        db1 = dg.itab(db1, 263, "memo", "", "mdate", 90, "开始时间", "datetime", "datetime", 30, 1, "", True, "yyyy-MM-dd HH:mm", 18, False, False, True, True, "", False, 90, 40, True, False, False, True, "textbox", 20, 150, True)
        db1 = dg.itab(db1, 264, "memo", "", "edate", 90, "结束时间", "datetime", "datetime", 30, 1, "", True, "yyyy-MM-dd HH:mm", 18, False, False, True, True, "", False, 90, 40, True, False, False, True, "textbox", 20, 150, True)
        db1 = dg.itab(db1, 265, "memo", "", "mnote", 80, "详细信息", "richtextbox", "String", 230, 1, "", True, "", 100, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 220, True)
        db1 = dg.itab(db1, 266, "memo", "", "nme", 80, "不提示", "checkbox", "boolean", 230, 1, "", True, "", 100, False, False, True, True, "", False, 50, 40, True, True, False, True, "checkbox", 20, 220, True)
        Return db1
    End Function
    Private Sub Form_memo_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        dg.autocenter(Me)
    End Sub
    ''' <summary>
    ''' With CheckBox1 checked, only memos whose mdate day is on or after the calendar's selected
    ''' start day are loaded, oldest first; otherwise every memo is loaded, newest first.
    ''' Zero-padded year-month-day strings compare in calendar order, so a string &gt;= test works
    ''' as a date test.
    ''' </summary>
    Sub load_datagrid2()

        If CheckBox1.Checked = True Then
            dba.LoadDSet(dat, "zmemo", "select * from zmemo where  format(mdate,'yyyy-MM-dd') >='" & Format(MonthCalendar1.SelectionRange.Start, "yyyy-MM-dd") & "' order by mdate", CommandType.Text)

        Else
            dba.LoadDSet(dat, "zmemo", "select * from zmemo order by mdate desc", CommandType.Text)
        End If
        DataGridView1.DataSource = dat.Tables("zmemo")
        DataGridView1.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' v &amp; "" turns Nothing or DBNull into an empty string before CStr. Each single quote is
    ''' doubled so the text stays inside a quoted SQL literal; for example it's becomes it''s.
    ''' </summary>
    Private Function sqltext(ByVal v As Object) As String
        Return Replace(CStr(v & ""), "'", "''")
    End Function

    ''' <summary>
    ''' Walks dat's zmemo rows, sending an insert for each Added row and an update keyed on id for
    ''' each Modified row. Unchanged and Deleted rows are skipped. The grid is then reloaded.
    ''' </summary>
    Sub savecontrol()
        For i As Integer = 0 To dat.Tables("zmemo").Rows.Count - 1
            If dat.Tables("zmemo").Rows(i).RowState = DataRowState.Added Then
                dba.ExecuteNonQuery("insert into zmemo (zsubject,mdate,edate,mnote,nme) values(@zsubject,@mdate,@edate,@mnote,@nme)", memoparams(dat.Tables("zmemo").Rows(i)), CommandType.Text)
            ElseIf dat.Tables("zmemo").Rows(i).RowState = DataRowState.Modified Then
                dba.ExecuteNonQuery("update zmemo set zsubject = @zsubject,mdate = @mdate,edate = @edate,mnote = @mnote,nme = @nme where id = @id", memoparams(dat.Tables("zmemo").Rows(i)), CommandType.Text)
            End If
        Next
        load_datagrid2()
    End Sub

    Private Function memoparams(ByVal r As DataRow) As ArrayList
        ' zmemo's columns as parameters, so a date goes as the date the row holds.
        Dim p As New ArrayList
        ' id is added even for the insert, whose statement never names @id.
        For Each c As String In {"zsubject", "mdate", "edate", "mnote", "nme", "id"}
            p.Add(New SqlClient.SqlParameter("@" & c, r.Item(c)))
        Next
        Return p
    End Function

    ''' <summary>
    ''' If the current row has an id, the record is deleted from the database before the grid row is
    ''' removed. A row whose id is DBNull is only removed from the grid.
    ''' </summary>
    Private Sub user_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles user_delete.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim n As Integer = Me.DataGridView1.CurrentRow.Index
        If IsDBNull(DataGridView1.Rows(n).Cells("id").Value) = False Then dba.ExecuteNonQuery("delete from ZMEMO where id =" & DataGridView1.Rows(n).Cells("id").Value, CommandType.Text)
        DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        load_datagrid2()
    End Sub

    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles user_save.Click
        savecontrol()
    End Sub


    ''' <summary>
    ''' The grid stays disabled until OK or Cancel re-enables it. Tag 1 tells OK_Button_Click to
    ''' insert.
    ''' </summary>
    Private Sub user_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles user_add.Click
        Panel5.Visible = True
        DataGridView1.Enabled = False
        dg.initdat2012(True, True)
        OK_Button.Tag = 1
    End Sub

    ''' <summary>
    ''' Ending the edit pushes the changed cell into the bound DataRow at once, so its RowState
    ''' becomes Modified and savecontrol sees it.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim cMgr As CurrencyManager
        cMgr = CType(Me.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember), CurrencyManager)
        cMgr.EndCurrentEdit()
    End Sub


    ''' <summary>
    ''' Handling the event stops the grid from raising its default error dialog for a value it
    ''' cannot convert.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' &amp; "" shows DBNull fields as empty text. The row's id goes into PictureBox1.Tag, which
    ''' PictureBox1_Click reads to load that record.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If IsNothing(DataGridView1.CurrentRow) = False Then
            Lxm.Text = "详细信息"
            Lc.Text = DataGridView1.CurrentRow.Cells("zsubject").Value & ""
            Lm.Text = DataGridView1.CurrentRow.Cells("mdate").Value & ""
            Lp.Text = DataGridView1.CurrentRow.Cells("edate").Value & ""
            RichTextBox1.Text = DataGridView1.CurrentRow.Cells("mnote").Value & ""
            PictureBox1.Tag = DataGridView1.CurrentRow.Cells("id").Value
        End If
    End Sub


    ''' <summary>
    ''' Same setup as user_add_Click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel5.Visible = True
        DataGridView1.Enabled = False
        dg.initdat2012(True, True)
        OK_Button.Tag = 1
    End Sub

    ''' <summary>
    ''' Tag is left unchanged, and the panel controls keep whatever was typed.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Panel5.Visible = False
        DataGridView1.Enabled = True
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' Nothing is written until dg.availabilitys accepts the panel. Its error text comes from
        ' dg.StrError.
        If dg.availabilitys(Panel5) = False Then MsgBox("检查输入项:" & dg.StrError, vbCritical + vbOKOnly, My.Application.Info.Title) : Exit Sub
        Dim mdate As String = ""
        Dim nss As String, str As String

        If OK_Button.Tag = 1 Then
            dg.datatype = ""
            nss = dg.insertrecord2012(Panel5, "zmemo", mdate, "")
            ' A result of 0 rows affected is treated as failure and leaves the panel open.
            If dba.ExecuteNonQuery(nss, CommandType.Text) = 0 Then
                MsgBox("保存失败:" & dba.StrError, vbCritical + vbOKOnly, My.Application.Info.Title)
                Exit Sub
            Else
                dg.enabledgroupbox2012(Panel5, False)
            End If

        Else
            str = dg.sqlupdatstr2012(Panel5, "all")

            ' The record to change is chosen by the text of the panel's "id" control.
            nss = "update zmemo set " & str & " where id = " & dg.getcontrol(Panel5, "id", "T", 3).text

            If dba.ExecuteNonQuery(nss, CommandType.Text) = 0 Then
                ' A dba.StrError containing this specific text gets its own message. Either
                ' failure exits with the panel still open.
                If dba.StrError.IndexOf("将截断字符串或二进制数据") > -1 Then MsgBox("输入字数超过限制，修改失败！", vbCritical + vbOKOnly, My.Application.Info.Title) : Exit Sub
                MsgBox("修改失败！", vbCritical + vbOKOnly, My.Application.Info.Title) : Exit Sub
            Else
                dg.enabledgroupbox2012(Panel5, False)
            End If
        End If
        ' Reached only after a successful insert or update.
        load_datagrid2()
        Panel5.Visible = False
        DataGridView1.Enabled = True
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        ' Tag stays Nothing until a grid row is clicked, so a click before that does nothing. Tag
        ' 2 sends the next OK to the update branch.
        If IsNumeric(PictureBox1.Tag) = True Then
            Dim dt As DataTable = dba.Loadtable("select * from zmemo where id = " & PictureBox1.Tag, CommandType.Text)
            dg.listgroup2012(dt, Panel5, db1, "E")
            OK_Button.Tag = 2
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.GotFocus
        ' Placeholder text is cleared and the colour is set to black on focus. LostFocus restores
        ' the silver placeholder when the box is empty.
        If TextBox1.Text = "搜索备忘" Then TextBox1.Text = "" : TextBox1.ForeColor = Color.Black
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.LostFocus
        If TextBox1.Text = "" Then TextBox1.Text = "搜索备忘" : TextBox1.ForeColor = Color.Silver
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.TextChanged
        ' Restoring the placeholder on LostFocus also raises TextChanged; this exit keeps the last
        ' search results in the grid.
        If TextBox1.Text = "搜索备忘" Then Exit Sub
        Try
            ' Matches memos whose subject or note contains the typed text, with quotes doubled by
            ' sqltext. CheckBox1 adds the same start-day floor that load_datagrid2 uses, and
            ' results are ordered by id.
            Dim str As String = " ((zsubject like '%" & sqltext(TextBox1.Text) & "%')"
            str &= " or (mnote like '%" & sqltext(TextBox1.Text) & "%'))"

            If CheckBox1.Checked = True Then str &= " and format(mdate,'yyyy-MM-dd') >='" & Format(MonthCalendar1.SelectionRange.Start, "yyyy-MM-dd") & "'"
            dba.LoadDSet(dat, "zmemo", "select * from zmemo where " & str & " order by id ", CommandType.Text)
            DataGridView1.DataSource = dat.Tables("zmemo")
        Catch ex As Exception


        End Try
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        ' Loads only memos whose mdate falls on the selected start day, with no ORDER BY, into the
        ' same dataset table the grid shows.
        dba.LoadDSet(dat, "zmemo", "select * from zmemo where  format(mdate,'yyyy-MM-dd') ='" & Format(MonthCalendar1.SelectionRange.Start, "yyyy-MM-dd") & "'", CommandType.Text)

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Repeats load_datagrid2's two queries but sets neither DataSource nor AllowUserToAddRows.
        If CheckBox1.Checked = True Then
            dba.LoadDSet(dat, "zmemo", "select * from zmemo where  format(mdate,'yyyy-MM-dd') >='" & Format(MonthCalendar1.SelectionRange.Start, "yyyy-MM-dd") & "' order by mdate", CommandType.Text)
        Else
            dba.LoadDSet(dat, "zmemo", "select * from zmemo order by mdate desc", CommandType.Text)

        End If
    End Sub
End Class
End Namespace
