' Checks an online service for laws published between two picked dates, lists those missing from
' the local LAW table or newer than the stored copy, and then downloads their full records into
' LAW. The Load handler has to run first, because it opens dba and sets up the grid over dat's
' "laws" table, which both buttons use. Button1 fills "laws" with rows marked "新增" or "更新".
' Button2 reads those marks, fetches each law's detail from the same service, writes it with an
' insert or update, and overwrites the mark with the outcome. Statements are built as text, and
' SqlText and SqlDate turn cell values into the pieces inside their quotes.
Imports DB
Imports chndate
Imports datagrid

Namespace JALSAFEN
Public Class Form_update
    ''' <summary>
    ''' Column description table from madectab. Load passes it to dg.info and uses it to lay out
    ''' DataGridView1.
    ''' </summary>
    Public db1 As New DataTable
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Verify_User() = False Then
            Exit Sub
        Else
            ToolStripStatusLabel1.Text = "正在检查更新...."
            Dim srv1 As New ServiceReference2.Service1Client
            Dim dt As DataTable

            Try
                ' Both pickers are cut to their date part and sent as four-digit year, two-digit
                ' month and two-digit day. A failed call leaves dt unset, so the Catch must exit
                ' before the loop reads it.
                dt = srv1.GetlawB(Format(DateTimePicker1.Value.Date, "yyyy-MM-dd"), Format(DateTimePicker2.Value.Date, "yyyy-MM-dd"))
            Catch ex As Exception
                ' Shows the inner exception's message when there is one, otherwise the outer
                ' message. The check ends after the message and changes nothing.
                If ex.InnerException Is Nothing Then
                    MessageBox.Show(ex.Message.ToString + " 稍后再试!", "在线更新", MessageBoxButtons.OK)
                Else
                    MessageBox.Show(ex.InnerException.Message.ToString & " 稍后再试!", "在线更新", MessageBoxButtons.OK)
                End If
                Exit Sub
            Finally
                ' Runs on success and on failure. The client is not used after the call, since the
                ' loop below works only on dt and the local database.
                srv1.Abort()
            End Try
            dg.cleatable(dat, "laws")
            For i = 0 To dt.Rows.Count - 1
                ' CLng forces the service ID to a number before it is joined into the query. A law
                ' with no LAW row with that SID is listed as new.
                If dba.ExecuteScalar("SELECT COUNT(*) FROM LAW WHERE SID=" & CLng(dt.Rows(i).Item("ID")), CommandType.Text) = 0 Then
                    Dim r4 As DataRow
                    r4 = dat.Tables("laws").Rows.Add()
                    r4.Item("id") = dt.Rows(i).Item("id")
                    r4.Item("docnum") = dt.Rows(i).Item("docnum")
                    r4.Item("title") = dt.Rows(i).Item("title")
                    r4.Item("publish_time") = dt.Rows(i).Item("publish_time")
                    r4.Item("status") = "新增"
                Else
                    ' An existing law whose incoming publish_time is DBNull falls into this empty
                    ' branch and is not listed.
                    If IsDBNull(dt.Rows(i).Item("publish_time")) Then
                    ElseIf dt.Rows(i).Item("publish_time") > dba.ExecuteScalar("select publish_time from law where SID=" & CLng(dt.Rows(i).Item("ID")), CommandType.Text) Then
                        Dim r4 As DataRow
                        r4 = dat.Tables("laws").Rows.Add()
                        r4.Item("id") = dt.Rows(i).Item("id")
                        r4.Item("docnum") = dt.Rows(i).Item("docnum")
                        r4.Item("title") = dt.Rows(i).Item("title")
                        r4.Item("publish_time") = dt.Rows(i).Item("publish_time")
                        r4.Item("status") = "更新"
                    End If
                End If

            Next
            ' The total is the row count of "laws" after the loop.
            Me.Tooltotal.Text = dat.Tables("laws").Rows.Count
            ToolStripStatusLabel1.Text = "检查完成！"
            DataGridView1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' dba and the grid must be ready here, because both button handlers use dba, dat and
    ''' DataGridView1 without setting them up.
    ''' </summary>
    Private Sub Form_update_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dba = New DbBase(connstring)
        db1 = madectab("con")
        dg.info = db1
        dg.dat = dat
        dg.madedatagrid2012(DataGridView1, "laws", db1)

    End Sub
    ''' <summary>
    ''' Chains five dg.itab calls, one for each field that Button1 writes into "laws": id, docnum,
    ''' title, publish_time and status. Each call's returned table is passed into the next call.
    ''' </summary>
    Function madectab(ByVal dname As String) As DataTable

        Dim infotab = dg.createctab(dname)

        infotab = dg.itab(infotab, 221, "law1", "", "id", 15, "ID", "textbox", "int", 4, 7, "", False, "", 18, False, False, False, True, "", False, 25, 25, True, True, False, True, "textbox", 10, 120, True)
        infotab = dg.itab(infotab, 345, "law1", "", "docnum", 10, "文号", "textbox", "String", 500, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, True, True, "textbox", 10, 120, True)
        infotab = dg.itab(infotab, 346, "law1", "", "title", 20, "名称", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 100, 40, True, False, True, True, "textbox", 20, 120, True)
        infotab = dg.itab(infotab, 346, "law1", "", "publish_time", 25, "发布时间", "textbox", "String", 250, 1, "", True, "", 18, False, False, True, True, "", False, 80, 40, True, False, False, True, "textbox", 20, 120, True)
        infotab = dg.itab(infotab, 346, "law1", "", "status", 25, "更新类型", "textbox", "String", 250, 4, "", True, "", 18, False, False, True, True, "", False, 60, 40, True, False, False, True, "textbox", 20, 120, True)
        Return infotab

    End Function
    ''' <summary>
    ''' Acts on each row by its status text. Rows marked "数据获取错误" are tried again on the next
    ''' click, through the update branch when LAW already holds the law, else through the insert
    ''' branch. "已更新" and "已下载" match neither branch, so a second click skips finished rows.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' One client serves every row and is aborted only after the loop.
        Dim srv1 As New ServiceReference2.Service1Client
        Dim dt As DataTable
        Dim content As String
        ToolStripStatusLabel1.Text = "正在下载更新...."
        For i = 0 To dat.Tables("laws").Rows.Count - 1
            '更新
            If dat.Tables("laws").Rows(i).Item("status") = "更新" Or (dat.Tables("laws").Rows(i).Item("status") = "数据获取错误" AndAlso dba.ExecuteScalar("SELECT COUNT(*) FROM LAW WHERE SID=@sid", New ArrayList From {New SqlClient.SqlParameter("@sid", CLng(dat.Tables("laws").Rows(i).Item("id")))}, CommandType.Text) > 0) Then
                Try
                    dt = srv1.Getlaw_detail(dat.Tables("laws").Rows(i).Item("id"))
                    ' Only the first row of the detail table is used. An empty result throws here,
                    ' and the Catch marks the row "数据获取错误" so it is tried again later.
                    content = dt.Rows(0).Item("content")
                    content = content.Replace("'", """")
                    ' The update is keyed on the "laws" row id as sid. When no row is affected,
                    ' the status takes dba.StrError's text. That text matches neither branch, so
                    ' later clicks skip the row.
                    If dba.ExecuteNonQuery("update law set title ='" & SqlText(dt.Rows(0).Item("title")) & "',docnum='" & SqlText(dt.Rows(0).Item("docnum")) & _
                               "',publishdept='" & SqlText(dt.Rows(0).Item("publishdept")) & _
                               "',publishdate='" & SqlText(dt.Rows(0).Item("publishdate")) & _
                               "',publish_time='" & SqlText(dt.Rows(0).Item("publish_time")) & _
                               "',taxtype='" & SqlText(dt.Rows(0).Item("taxtype")) & _
                               "',industry='" & SqlText(dt.Rows(0).Item("industry")) & _
                               "',Region='" & SqlText(dt.Rows(0).Item("Region")) & _
                                "',valid='" & SqlText(dt.Rows(0).Item("valid")) & _
                                 "',content='" & SqlText(content) & _
                                "',ifof='" & SqlText(dt.Rows(0).Item("ifof")) & _
                                "' where sid = " & CLng(dat.Tables("laws").Rows(i).Item("id")), CommandType.Text) = 0 Then
                        dat.Tables("laws").Rows(i).Item("status") = dba.StrError
                    Else
                        dat.Tables("laws").Rows(i).Item("status") = "已更新"
                    End If
                Catch ex As Exception
                    dat.Tables("laws").Rows(i).Item("status") = "数据获取错误"
                End Try
            ElseIf dat.Tables("laws").Rows(i).Item("status") = "新增" Or dat.Tables("laws").Rows(i).Item("status") = "数据获取错误" Then
                Try
                    dt = srv1.Getlaw_detail(dat.Tables("laws").Rows(i).Item("id"))
                    content = dt.Rows(0).Item("content")
                    ' Apostrophes in content become double-quote characters before SqlText runs,
                    ' so stored content holds no apostrophes. SqlText's doubling has nothing left
                    ' to change here.
                    content = content.Replace("'", """")
                    ' Dates go in quoted literals in the text from SqlDate.
                    If dba.ExecuteNonQuery("insert into law(sid,title,docnum,publishdept,publishdate,pubLish_time,taxtype,industry,region,valid,content,ifof) values(" _
                                           & CLng(dt.Rows(0).Item("id")) _
                                           & ",'" & SqlText(dt.Rows(0).Item("title")) _
                                           & "','" & SqlText(dt.Rows(0).Item("docnum")) _
                                           & "','" & SqlText(dt.Rows(0).Item("publishdept")) _
                                           & "','" & SqlDate(dt.Rows(0).Item("publishdate")) _
                                           & "','" & SqlDate(dt.Rows(0).Item("publish_time")) _
                                           & "','" & SqlText(dt.Rows(0).Item("taxtype")) _
                                           & "','" & SqlText(dt.Rows(0).Item("industry")) _
                                           & "','" & SqlText(dt.Rows(0).Item("region")) _
                                           & "','" & SqlText(dt.Rows(0).Item("valid")) _
                                           & "','" & SqlText(content) _
                                           & "','" & SqlText(dt.Rows(0).Item("ifof")) & "')", CommandType.Text) = 0 Then
                        ' In this branch sid comes from the detail row's id, not from the "laws"
                        ' row.
                        dat.Tables("laws").Rows(i).Item("status") = dba.StrError
                    Else
                        ' "已下载" takes the row out of both branches, so the insert is not repeated.
                        dat.Tables("laws").Rows(i).Item("status") = "已下载"
                    End If
                Catch ex As Exception
                    dat.Tables("laws").Rows(i).Item("status") = "数据获取错误"
                End Try
            End If
        Next
        srv1.Abort()
        ' The status label is reset to a single space, not emptied.
        ToolStripStatusLabel1.Text = " "
    End Sub

    ''' <summary>
    ''' Null and DBNull become an empty string. Any other value is turned into a string with each
    ''' apostrophe doubled, so "it's" becomes "it''s" and still fits inside one quoted literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Null and DBNull become an empty string, which the insert wraps as ''. Other values go
    ''' through CDate and then CStr, so the text follows the current culture's date format, and a
    ''' value whose time is midnight gives only its date part.
    ''' </summary>
    Private Shared Function SqlDate(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(CDate(value))
    End Function

End Class
End Namespace
