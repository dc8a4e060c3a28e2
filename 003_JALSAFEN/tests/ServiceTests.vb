' The jobs that reach the vendor's web service (its stand-in refuses sign-in and keeps shared laws).
Public Class ServiceTests

    ''' <summary>
    ''' Repoints the global dba at the database connstring() names and returns it, so calls can
    ''' chain.
    ''' </summary>
    Private Function Db() As DB.DbBase
        dba = New DB.DbBase(connstring())
        Return dba
    End Function

    <Fact>
    Public Sub RegistrationChecksInputThenOnlineRefusalLeavesNoLocalUser()
        Db().ExecuteNonQuery("delete from cuser")
        Dim f As New Form_regeditN
        f.Show()
        Assert.Equal("注册本地信息", f.Button1.Text)
        ' The first click opens the entry panel; later clicks check the input and register.
        f.Button1.PerformClick()
        Dim text = Sub(field As String, value As String) dg.getcontrol(f.Panel1, field, "T", 3).Text = value
        Using boxes As New Modals
            ' Mismatched passwords are refused first, then an empty uname as a required field,
            ' before anything goes online.
            text("uname", "zhang") : text("email", "z@x.cn") : text("pwd", "a1") : text("pwd2", "b2")
            f.Button1.PerformClick()
            Assert.Contains("二次密码不一致", boxes.All)
            text("pwd2", "a1") : text("uname", "")
            f.Button1.PerformClick()
            Assert.Contains("为必输项", boxes.All)
            text("uname", "zhang")
            ' With valid input, online registration fails and no cuser row is written.
            f.Button1.PerformClick()
            Assert.Contains("在线注册失败", boxes.All)
        End Using
        Assert.Equal("在线注册失败！", f.ToolStripStatusLabel1.Text)
        Assert.Equal(0, dba.ExecuteScalar("select count(*) from cuser"))
        f.Close()
    End Sub

    <Fact>
    Public Sub VerifyUserRefusesALocalUser()
        Db().ExecuteNonQuery("delete from cuser")
        ' Stores the password hashed with getmd52, as the program keeps it; the service still
        ' refuses the user.
        dba.ExecuteNonQuery("insert into cuser (uname,pwd) values('zhang','" & getmd52("a1") & "')")
        Using boxes As New Modals
            Assert.False(Module1.Verify_User())
            Assert.Contains("用户验证失败", boxes.All)
        End Using
    End Sub

    <Fact>
    Public Sub UploadSendsACheckedSharedLawAndMarksIt()
        Db().ExecuteNonQuery("delete from share")
        dba.ExecuteNonQuery("insert into share (title,up) values('共享一',0)")
        dba.ExecuteNonQuery("insert into share (title,up) values('共享二',0)")
        Dim f As New Form_share
        f.Show()
        ' Only the first law is checked, so only its up flag is set. The joined text of all
        ' message boxes is the single completion message.
        dat.Tables("share").Rows(0)("ch") = True
        Using boxes As New Modals
            f.Button2.PerformClick()
            Assert.Equal("上传完成！", boxes.All)
        End Using
        Assert.Equal(True, dba.ExecuteScalar("select up from share where title = '共享一'"))
        Assert.Equal(False, dba.ExecuteScalar("select up from share where title = '共享二'"))
        f.Close()
    End Sub
End Class
