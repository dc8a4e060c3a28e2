Namespace JALSAFEN
Public Class Form_linkman
    Dim db1 As New DataTable
    ''' <summary>
    ''' Runs when the form closes and hands the form back to dg.restore_menu.
    ''' </summary>
    Private Sub Form_linkman_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        dg.restore_menu(Me)
    End Sub

    ''' <summary>
    ''' Sets dba here, so every later handler that queries the database needs this Load to have run
    ''' first. db1 must be built before the grid and Panel5 are set up from it. If madectab returns
    ''' Nothing, the error text is shown and the grid and panel are left unconfigured.
    ''' </summary>
    Private Sub Form_linkman_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        dg.autocenter(Me)

        dba = New DB.DbBase(connstring)

        db1 = madectab("con")

        If db1 Is Nothing Then
            MsgBox(dba.StrError) : Exit Sub
        End If

        dg.dat = dat
        dg.madedatagrid2012(DataGridView1, "linkman", db1)

        load_datagrid2()

        dg.info = db1
        dg.panel = Panel5
        dg.padding_left = 100

        dg.input2012(db1, Panel5, 260, "X")

    End Sub
    ''' <summary>
    ''' Builds the column-description table that Load passes to madedatagrid2012 and input2012, and
    ''' that PictureBox1_Click passes to listgroup2012. The field names given here (id, company,
    ''' xingmin, mobile, phone, fax, email, caddr, host) are the same columns that savecontrol, the
    ''' search filter and the detail labels read by name. Renaming one means changing every place
    ''' that uses it.
    ''' </summary>
    Function madectab(ByVal dname As String) As DataTable

        madectab = dg.createctab(dname)

        madectab = dg.itab(madectab, 255, "linkman", "", "id", 10, "ID", "textbox", "int", 4, 7, "", False, "", 18, False, False, False, True, "", False, 15, 15, True, False, False, False, "textbox", 10, 220, True)
        madectab = dg.itab(madectab, 256, "linkman", "", "company", 20, "公司名称", "textbox", "String", 30, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 220, True)
        madectab = dg.itab(madectab, 257, "linkman", "", "xingmin", 30, "姓名", "textbox", "String", 6, 1, "", True, "", 18, False, False, True, True, "", False, 50, 40, True, True, False, True, "textbox", 20, 100, True)
        madectab = dg.itab(madectab, 258, "linkman", "", "mobile", 40, "手机", "textbox", "String", 11, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, False, True, "textbox", 20, 100, True)
        madectab = dg.itab(madectab, 259, "linkman", "", "phone", 50, "电话", "textbox", "String", 16, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, False, True, "textbox", 20, 100, True)
        madectab = dg.itab(madectab, 260, "linkman", "", "fax", 60, "传真", "textbox", "String", 6, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, False, True, "textbox", 20, 220, True)
        madectab = dg.itab(madectab, 261, "linkman", "", "email", 70, "email", "textbox", "String", 30, 1, "", True, "", 18, False, False, True, True, "", False, 60, 40, True, True, True, True, "textbox", 20, 220, True)
        madectab = dg.itab(madectab, 262, "linkman", "", "caddr", 80, "公司地址", "textbox", "String", 30, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 220, True)
        madectab = dg.itab(madectab, 263, "linkman", "", "host", 90, "公司主页", "textbox", "String", 30, 1, "", True, "", 18, False, False, True, True, "", False, 70, 40, True, True, True, True, "textbox", 20, 220, True)


    End Function

    ''' <summary>
    ''' Calls dg.autocenter again on every move, as Load does once.
    ''' </summary>
    Private Sub Form_linkman_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        dg.autocenter(Me)
    End Sub
    ''' <summary>
    ''' Reloads the "linkman" table in dat, sorted by id, and rebinds the grid to it. Save, delete
    ''' and a successful OK all end here, so any active search filter from TextBox1 is dropped after
    ''' them. Turning off AllowUserToAddRows removes the grid's blank new-row line.
    ''' </summary>
    Sub load_datagrid2()
        dba.LoadDSet(dat, "linkman", "select * from linkman order by id", CommandType.Text)
        DataGridView1.DataSource = dat.Tables("linkman")
        DataGridView1.AllowUserToAddRows = False

    End Sub

    ''' <summary>
    ''' Makes a value usable inside a single-quoted SQL literal by doubling each apostrophe, so
    ''' O'Neil becomes O''Neil. Nothing and DBNull both give "", so a NULL column is written back as
    ''' an empty string, not as NULL.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Walks every row in dat's "linkman" table and acts on its RowState. Added rows become an
    ''' INSERT that leaves out id. Modified rows become an UPDATE keyed on id. Deleted and Unchanged
    ''' rows are skipped. The grid is then reloaded from the database.
    ''' </summary>
    Sub savecontrol()
        Dim i As Integer
        For i = 0 To dat.Tables("linkman").Rows.Count - 1
            If dat.Tables("linkman").Rows(i).RowState = DataRowState.Added Then
                dba.ExecuteNonQuery("insert into linkman (company,xingmin,mobile,phone,fax,email,caddr,host)  values('" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("company")) & "','" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("xingmin")) & "','" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("mobile")) & "','" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("phone")) & "','" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("fax")) & "','" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("email")) & "','" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("caddr")) & "','" _
                & SqlText(dat.Tables("linkman").Rows(i).Item("host")) & "')", CommandType.Text)

            ElseIf dat.Tables("linkman").Rows(i).RowState = DataRowState.Modified Then
                dba.ExecuteNonQuery("update linkman set company = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("company")) & "',xingmin = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("xingmin")) & "',mobile = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("mobile")) & "',phone = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("phone")) & "',fax = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("fax")) & "',email = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("email")) & "',caddr = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("caddr")) & "',host = '" _
             & SqlText(dat.Tables("linkman").Rows(i).Item("host")) & "' " _
              & "  where id = " & dat.Tables("linkman").Rows(i).Item("id"), CommandType.Text)

            End If
        Next i
        load_datagrid2()

    End Sub
    ''' <summary>
    ''' Sends a DELETE only when the selected row has an id. The grid row is removed in both cases,
    ''' and the reload then shows what the database holds.
    ''' </summary>
    Private Sub user_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles user_delete.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim n As Integer = DataGridView1.CurrentRow.Index
        If Not IsDBNull(DataGridView1.Rows(n).Cells("id").Value) Then
            dba.ExecuteNonQuery("delete from linkman where id =" & DataGridView1.Rows(n).Cells("id").Value, CommandType.Text)
        End If
        DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        load_datagrid2()
    End Sub
    ''' <summary>
    ''' Handles user_save.Click by calling savecontrol.
    ''' </summary>
    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles user_save.Click
        savecontrol()
    End Sub

    ''' <summary>
    ''' Shows Panel5 and disables the grid so the selection cannot change while the panel is open. A
    ''' Tag of 1 tells OK_Button_Click to insert; PictureBox1_Click sets 2 for an edit.
    ''' Button1_Click does the same steps.
    ''' </summary>
    Private Sub user_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles user_add.Click
        Panel5.Visible = True
        DataGridView1.Enabled = False
        dg.initdat2012(True, True)
        OK_Button.Tag = 1
    End Sub

    ''' <summary>
    ''' EndCurrentEdit commits the edited cell into the bound DataRow at once. The row is then
    ''' marked Modified before savecontrol checks RowState.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        Dim cm As CurrencyManager = BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        cm.EndCurrentEdit()

    End Sub

    ''' <summary>
    ''' Handling DataError replaces the grid's own error dialog with this message box.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

        MessageBox.Show("输入的数据有误，请检查！", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        e.Cancel = False

    End Sub

    ''' <summary>
    ''' Copies the current row into the detail labels. The &amp; "" turns a DBNull cell into an
    ''' empty string; fax is not shown here. The id is kept in PictureBox1.Tag for
    ''' PictureBox1_Click.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If IsNothing(DataGridView1.CurrentRow) Then Exit Sub
        Lxm.Text = DataGridView1.CurrentRow.Cells("xingmin").Value & ""
        Lc.Text = DataGridView1.CurrentRow.Cells("company").Value & ""
        Lm.Text = DataGridView1.CurrentRow.Cells("mobile").Value & ""
        Lp.Text = DataGridView1.CurrentRow.Cells("phone").Value & ""
        Le.Text = DataGridView1.CurrentRow.Cells("email").Value & ""
        La.Text = DataGridView1.CurrentRow.Cells("caddr").Value & ""
        Lh.Text = DataGridView1.CurrentRow.Cells("host").Value & ""
        PictureBox1.Tag = DataGridView1.CurrentRow.Cells("id").Value
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel5.Visible = True
        DataGridView1.Enabled = False
        dg.initdat2012(True, True)
        OK_Button.Tag = 1
    End Sub

    ''' <summary>
    ''' Closes the panel without saving and re-enables the grid.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Panel5.Visible = False
        DataGridView1.Enabled = True
    End Sub

    ''' <summary>
    ''' Validation through dg.availabilitys runs first, and a failure shows dg.StrError. After that,
    ''' the Tag chooses the path: 1 inserts, any other value updates. Both paths exit on failure and
    ''' leave the panel open with its values. Only a successful save reloads the grid, hides the
    ''' panel and re-enables the grid.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If dg.availabilitys(Panel5) = False Then
            MsgBox("检查输入项:" & dg.StrError, MsgBoxStyle.Critical, My.Application.Info.Title) : Exit Sub
        End If
        Dim newid As String = "", sql As String, str As String
        If OK_Button.Tag = 1 Then
            sql = dg.insertrecord2012(Panel5, "linkman", newid, "")
            ' A return of 0 is treated as failure and leaves the panel open with its values. For an
            ' update, this also covers an id that matches no row.
            If dba.ExecuteNonQuery(sql, CommandType.Text) = 0 Then
                MsgBox("保存失败:" & dba.StrError, MsgBoxStyle.Critical, My.Application.Info.Title)
                Exit Sub
            Else
                dg.enabledgroupbox2012(Panel5, False)
            End If
        Else

            Dim editId As Integer
            ' The id to update is read back from the panel's "id" control. If it is not an
            ' integer, the update is not attempted.
            If Not Integer.TryParse(CStr(dg.getcontrol(Panel5, "id", "T", 3).text), editId) Then
                MsgBox("修改失败！", MsgBoxStyle.Critical, My.Application.Info.Title)
                Exit Sub
            End If
            str = dg.sqlupdatstr2012(Panel5, "all")
            ' Formatting the id with the invariant culture keeps the number's text the same
            ' whatever culture the machine uses.
            sql = "update linkman set " & str & " where id = " & editId.ToString(System.Globalization.CultureInfo.InvariantCulture)
            If dba.ExecuteNonQuery(sql, CommandType.Text) = 0 Then

                ' Looks for a specific text in the error message so that an over-length input gets
                ' its own message instead of the general failure.
                If dba.StrError.IndexOf("将截断字符串或二进制数据") > -1 Then
                    MsgBox("输入字数超过限制，修改失败！", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("修改失败！", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Sub
            Else
                dg.enabledgroupbox2012(Panel5, False)
            End If

        End If
        load_datagrid2()
        Panel5.Visible = False
        DataGridView1.Enabled = True
    End Sub

    ''' <summary>
    ''' IsNumeric skips the click when no row has been clicked yet (Tag is Nothing) or when the
    ''' clicked row's id was DBNull. Otherwise it loads that one record, fills Panel5 through
    ''' listgroup2012 in "E" mode, and switches OK to the update path.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If IsNumeric(PictureBox1.Tag) Then
            Dim dtab As DataTable
            dtab = dba.Loadtable("select * from linkman where id = " & PictureBox1.Tag, CommandType.Text)
            dg.listgroup2012(dtab, Panel5, db1, "E")
            OK_Button.Tag = 2
        End If
    End Sub

    ''' <summary>
    ''' Clears only the exact placeholder text, so a real search term stays when the box gets focus
    ''' again.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox1.GotFocus
        If TextBox1.Text = "搜索联系人" Then TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Builds an OR of LIKE tests over eight columns. A key of a'b gives '%a''b%'. An empty key,
    ''' including the one left after GotFocus clears the placeholder, gives '%%', which matches any
    ''' row with a non-NULL value in at least one of those columns. % and _ typed by the user still
    ''' act as wildcards. Any exception is swallowed, so the grid keeps its previous contents.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            Dim txt As String
            Dim key As String = SqlText(TextBox1.Text)
            txt = " (xingmin like '%" & key & "%')"
            txt = txt & " or (company like '%" & key & "%')"
            txt = txt & " or (mobile like '%" & key & "%')"
            txt = txt & " or (phone like '%" & key & "%')"
            txt = txt & " or (fax like '%" & key & "%')"
            txt = txt & " or (caddr like '%" & key & "%')"
            txt = txt & " or (email like '%" & key & "%')"
            txt = txt & " or (host like '%" & key & "%')"

            dba.LoadDSet(dat, "linkman", "select * from linkman where " & txt & " order by id", CommandType.Text)
            DataGridView1.DataSource = dat.Tables("linkman")

        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
