Imports JALSAFEN.gobal
Imports JALSAFEN.ServiceReference2


Namespace JALSAFEN
''' <summary>
''' Button1.Tag holds a three-state edit mode shared by Button1_Click and DataGridView1_DoubleClick:
''' 0 starts a new entry, 1 saves that new entry as an insert, and 2 saves the record loaded by a
''' double-click as an update.
''' </summary>
Public Class Form_share

    ''' <summary>
    ''' Field-descriptor table built by madectab; Load stops early if it is Nothing, and it is
    ''' passed again to listgroup2012 on double-click.
    ''' </summary>
    Dim db1 As New DataTable
    Private Sub Form_share_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dg.autocenter(Me)
        dba = New DB.DbBase(connstring)
        ' The descriptor table must exist before the grid and input panel are set up, so a Nothing
        ' result shows dba's error text and leaves the form unconfigured.
        db1 = madectab("con")
        If db1 Is Nothing Then
            MsgBox(dba.StrError)
            Exit Sub
        End If
        dg.dat = dat
        dg.madedatagrid2012(Me.DataGridView1, "share", db1)
        load_datagrid2()
        Dim c1 As ComboBox
        Dim dbx As DataTable
        dg.info = db1
        dg.panel = Panel1
        dg.padding_left = 100
        dg.input2012(db1, Panel1, 120, "X")
        '
        dbx = dba.Loadtable("select industry_name from industry order by id", CommandType.Text)
        c1 = dg.getcontrol(Panel1, "industry", "T", 3)
        dg.combolist2012(dbx, "industry_name", c1, "", True, False)
        dbx = Nothing

        c1 = dg.getcontrol(Panel1, "region", "T", 3)
        dbx = dba.Loadtable("select region_name from region order by id", CommandType.Text)
        dg.combolist2012(dbx, "region_name", c1, "", True, False)
        dbx = Nothing

        c1 = dg.getcontrol(Panel1, "taxtype", "T", 3)
        dbx = dba.Loadtable("select taxtype_name from tax_type order by id", CommandType.Text)
        dg.combolist2012(dbx, "taxtype_name", c1, "", True, False)
        dbx = Nothing

    End Sub

    Function madectab(ByVal dname As String) As DataTable
        ' Each itab call adds one field to the table that tab already holds, and the result is
        ' reassigned, so call order is the order fields are added; valid and ifof carry fixed
        ' pipe-separated choices, while the other comboboxes get their lists in Load.
        Dim tab As DataTable
        tab = dg.createctab(dname)
        tab = dg.itab(tab, 330, "law1", "", "ch", 5, "", "checkbox", "boolean", 4, 7, "", False, "", 18, False, False, False, True, "", False, 30, 30, True, False, False, True, "checkbox", 10, 120, True)
        tab = dg.itab(tab, 255, "law1", "", "id", 10, "ID", "textbox", "int", 4, 7, "", False, "", 18, False, False, False, True, "", False, 25, 25, True, False, False, True, "textbox", 10, 260, True)
        tab = dg.itab(tab, 347, "law2", "", "title", 10, "标题", "textbox", "String", 500, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 15, 120, True)
        tab = dg.itab(tab, 348, "law2", "", "docnum", 20, "文号", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)
        tab = dg.itab(tab, 349, "law2", "", "publishdept", 30, "发文部门", "textbox", "String", 10, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 30, 120, True)
        tab = dg.itab(tab, 350, "law2", "", "publishdate", 40, "发文日期", "datetimepicker", "date", 10, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 35, 120, True)
        tab = dg.itab(tab, 351, "law2", "", "valid", 50, "有效性", "combobox", "String", 250, 1, "有效|部分失效|无效", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 40, 120, True)
        tab = dg.itab(tab, 352, "law2", "", "ifof", 60, "原文转发", "radiobutton", "string", 20, 1, "是|否", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 45, 120, True)
        tab = dg.itab(tab, 354, "law2", "", "region", 80, "地区", "combobox", "String", 10, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 50, 120, True)
        tab = dg.itab(tab, 355, "law2", "", "industry", 90, "行业", "combobox", "String", 10, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 55, 120, True)
        tab = dg.itab(tab, 356, "law2", "", "taxtype", 100, "税种", "combobox", "String", 10, 1, "", True, "", 18, False, True, True, True, "", False, 80, 40, True, False, False, True, "textbox", 60, 120, True)
        tab = dg.itab(tab, 353, "law2", "", "content", 110, "正文", "richtextbox", "string", 5000, 1, "", True, "", 200, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 70, 320, True)
        tab = dg.itab(tab, 356, "law2", "", "up", 110, "上传", "checkbox", "boolean", 2, 1, "", True, "", 200, False, False, True, True, "", False, 40, 40, True, False, False, True, "checkbox", 65, 320, True)
        tab = dg.itab(tab, 359, "law2", "", "input_user_name", 120, "用户名", "textbox", "string", 120, 1, "", False, "", 200, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 70, 320, True)
        Return tab
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ss holds the insert SQL, aa the update SQL, and cman is passed empty to
        ' insertrecord2012.
        Dim ss As String
        Dim aa As String
        Dim cman As String
        Select Case Button1.Tag
            ' Tag 0 only prepares a new entry and fills input_user_name from sy_user; the button
            ' then reads "local save", and the next click takes the insert path.
            Case 0
                dg.initdat2012(True, True)
                dg.getcontrol(Panel1, "input_user_name", "T", 3).TEXT = sy_user
                Button1.Tag = 1
                Button1.Text = "本地保存"
            Case 1
                ' Nothing is written unless availabilitys passes; on failure dg.StrError is shown
                ' and the mode stays at 1.
                If dg.availabilitys(Panel1) = False Then
                    MsgBox("检查输入项:" & dg.StrError, MsgBoxStyle.Critical, My.Application.Info.Title)
                    Exit Sub
                End If
                cman = ""
                dg.datatype = ""
                ss = dg.insertrecord2012(Panel1, "share", cman, "")
                ' A zero row count counts as failure; the mode then stays 1 so the user can retry,
                ' but the grid below is still reloaded because there is no Exit Sub here.
                If dba.ExecuteNonQuery(ss, CommandType.Text) = 0 Then
                    MsgBox("保存失败:" & dba.StrError, MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    dg.enabledgroupbox2012(Panel1, False)
                    dg.initdat2012(False, False)
                    Button1.Tag = 0
                    Button1.Text = "添加共享"
                End If

            Case 2
                If dg.availabilitys(Panel1) = False Then
                    MsgBox("检查输入项:" & dg.StrError, MsgBoxStyle.Critical, My.Application.Info.Title)
                    Exit Sub
                End If
                aa = dg.sqlupdatstr2012(Panel1, "all")
                ' The update is keyed on the text of the id control, which was filled from the
                ' double-clicked row, so the row being edited stays fixed even if the grid
                ' selection moves.
                aa = "update share set " & aa & " where id = " & dg.getcontrol(Panel1, "id", "T", 3).text
                If dba.ExecuteNonQuery(aa, CommandType.Text) = 0 Then
                    ' Matching the database's string-truncation message gives over-long input its
                    ' own message; any other failure gets a generic one, and the mode stays 2 with
                    ' no reload.
                    If dba.StrError.IndexOf("将截断字符串或二进制数据") > -1 Then
                        MsgBox("输入字数超过限制，修改失败！", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("修改失败！", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    Exit Sub
                End If
                dg.enabledgroupbox2012(Panel1, False)
                Button1.Tag = 0
                Button1.Text = "添加共享"
        End Select
        ' Runs after every branch that did not Exit Sub, so the grid shows the table as it is
        ' after an insert or update.
        load_datagrid2()
    End Sub
    Public Sub load_datagrid2()
        Dim i As Integer
        ' Reloads the whole share table into dat on each call, then clears the CH selection column
        ' so that no row comes back ticked after a save, upload or delete.
        dba.LoadDSet(dat, "share", "select * from share order by id", CommandType.Text)
        For i = 0 To dat.Tables("share").Rows.Count - 1
            ' "SHARE" and "share" resolve to the same table, because DataTableCollection falls
            ' back to a case-insensitive name match.
            dat.Tables("SHARE").Rows(i)("CH") = False
        Next i
        DataGridView1.DataSource = dat.Tables.Item("share")
        DataGridView1.AllowUserToAddRows = False
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True     '点击新行导致datagrid1数据出错
    End Sub
    '双击激活，单击难修改
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        Dim dd As DataTable
        ' Rows whose id is DBNull are ignored, so a double-click on a blank area does not start an
        ' edit.
        If DataGridView1.CurrentRow IsNot Nothing AndAlso IsDBNull(DataGridView1.CurrentRow.Cells.Item("id").Value) = False Then
            ' Reads the record again from the database rather than from the grid, so the panel
            ' shows stored values.
            dd = dba.Loadtable("select * from share where id = " & DataGridView1.CurrentRow.Cells.Item("id").Value, CommandType.Text)
            dg.listgroup2012(dd, Panel1, db1, "E")
            Button1.Tag = 2
            Button1.Text = "本地保存"
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim s As New Service1Client
        Dim r As Integer
        Dim dbx As DataTable
        ' Only rows ticked in CH and not yet flagged in UP are sent; each is read again by id and
        ' passed whole to Set_share.
        For r = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(r).Cells("CH").Value = True And DataGridView1.Rows(r).Cells("UP").Value = False Then
                dbx = dba.Loadtable("select * from share where id = " & DataGridView1.Rows(r).Cells("ID").Value, CommandType.Text)
                Try
                    s.Set_share(dbx)
                    ' The up flag is set only when Set_share returned without throwing, so a
                    ' failed row stays eligible for the next upload.
                    dba.ExecuteNonQuery("update share set up = true where id = " & DataGridView1.Rows(r).Cells("ID").Value, CommandType.Text)
                Catch ex As Exception
                    ' Each failure is reported on its own and the loop goes on with the next row;
                    ' the inner exception is shown when there is one.
                    If ex.InnerException Is Nothing Then
                        MessageBox.Show(ex.Message.ToString & "请稍后再试", "资源共享", MessageBoxButtons.OK)
                    Else
                        MessageBox.Show(ex.InnerException.ToString & "请稍后再试", "资源共享", MessageBoxButtons.OK)
                    End If
                End Try

            End If
        Next r
        ' The client is closed once, after all rows; the completion message below appears even if
        ' some rows failed.
        s.Abort()
        load_datagrid2()
        MessageBox.Show("上传完成！", "资源共享", MessageBoxButtons.OK)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim r As Integer
        ' Deletes each ticked row by id with no confirmation; the grid is reloaded only after the
        ' loop, so the row indices stay valid while rows are removed from the database.
        For r = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(r).Cells("CH").Value = True Then
                dba.ExecuteNonQuery("delete from share where id = " & DataGridView1.Rows(r).Cells("ID").Value, CommandType.Text)
            End If
        Next r
        load_datagrid2()
    End Sub
End Class
End Namespace
