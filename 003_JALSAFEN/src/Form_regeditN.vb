Imports JALSAFEN.ServiceReference2

Namespace JALSAFEN
''' <summary>
''' Registration form for the single local user row in table cuser. It keeps that row in step with
''' the online service reached through Service1Client, either registering a new user or editing an
''' existing one.
''' </summary>
Public Class Form_regeditN
	''' <summary>
	''' Field-definition table built by madectab; Load hands it to dg as both the input layout and
	''' the info table.
	''' </summary>
	Public db1 As New DataTable	
	Dim m_lasterr As String = ""
	''' <summary>
	''' Shared service client used by INSERTUNAME, changpwd and the edit branch of Button1_Click;
	''' CHECKUNAME opens its own client instead.
	''' </summary>
	Private r As Service1Client = New Service1Client
	''' <summary>
	''' If madectab returns Nothing, Load shows the dba error and stops, leaving the panel empty.
	''' </summary>
	Private Sub Form_regeditN_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		dg.autocenter(Me)
		gobal.dba = New DB.DbBase(connstring)
		db1 = madectab("con")
        If db1 Is Nothing Then
            MsgBox(dba.StrError)
            Exit Sub
        End If
		dg.dinfo = db1
		dg.dat = dat
		dg.info = db1
		dg.panel = Panel1
		dg.padding_left = 100
		dg.input2012(db1, Panel1, 260, "X")
		dg.getcontrol(Panel1, "pwd", "T", 3).passwordchar = "*"
		dg.getcontrol(Panel1, "pwd2", "T", 3).passwordchar = "*"
		Dim sql As String = "select * from cuser"
		' The "*" is swapped for the string getsqlstring2012 returns, so the select reads what the
		' panel expects rather than every column.
		sql = sql.Replace("*", dg.getsqlstring2012(""))
		Dim dt As DataTable = dba.Loadtable(sql, CommandType.Text)
		' The caption chosen here is what Button1_Click tests on its first click: an existing row
		' means edit mode, an empty table means register mode.
		If dt.Rows.Count>0 Then
			dg.listgroup2012(dt,Panel1,db1 , "D")
			Button1.Text = "修改本地信息"
		Else
			Button1.Text = "注册本地信息"
		End If
	End Sub
	''' <summary>
	''' Builds the field table through one dg.itab call per column: id, uname, cusername, address,
	''' tele, email, industry, region, pwd and "pwd as pwd2". The last entry reads the pwd column a
	''' second time under the alias pwd2, so the confirmation box is filled too.
	''' </summary>
	Function madectab(ByVal dname As String) As DataTable
		Dim t As DataTable = dg.createctab(dname)
		t = dg.itab(t, 255, "regedit", "", "id", 10, "ID", "textbox", "int", 4, "7", "", False, "", 18, False, False, False, True, "", False, 25, 25, True, False, False, True, "textbox", 10, 260, True)
		t = dg.itab(t, 256, "regedit", "", "uname", 20, "(*)用户名", "textbox", "String", 30, "1", "", True, "", 18, False, False, True, True, "", True, 80, 40, True, True, True, True, "textbox", 20, 260, True)
		t = dg.itab(t, 256, "regedit", "", "cusername", 25, "公司名称", "textbox", "String", 255, "1", "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 260, True)
		t = dg.itab(t, 257, "regedit", "", "address", 30, "地址", "textbox", "String", 100, "1", "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 260, True)
		t = dg.itab(t, 257, "regedit", "", "tele", 30, "联系电话", "textbox", "String", 20, "1", "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, True, True, "textbox", 20, 260, True)
		t = dg.itab(t, 258, "regedit", "", "email", 35, "(*)email", "textbox", "String", 60, "1", "", True, "", 18, False, False, True, True, "", True, 60, 40, True, True, True, True, "textbox", 20, 260, True)
		t = dg.itab(t, 258, "regedit", "", "industry", 40, "行业", "textbox", "String", 100, "1", "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, False, True, "textbox", 20, 260, True)
		t = dg.itab(t, 259, "regedit", "", "region", 50, "地区", "textbox", "String", 100, "1", "", True, "", 18, False, False, True, True, "", False, 80, 40, True, True, False, True, "textbox", 20, 260, True)
		t = dg.itab(t, 260, "regedit", "", "pwd", 60, "(*)密码", "textbox", "String", 60, "1", "", True, "", 18, False, False, True, True, "", True, 80, 40, True, True, False, True, "textbox", 20, 260, True)
		t = dg.itab(t, 261, "regedit", "", "pwd as pwd2", 70, "(*)确认密码", "textbox", "String", 60, "1", "", True, "", 18, False, False, False, True, "", True, 80, 40, True, True, False, True, "textbox", 20, 260, True)
		Return t
	End Function
	''' <summary>
	''' Returns True both when the name already exists online and when the service call throws.
	''' Callers send both cases to qcbdbc, so the user is offered a forced local save either way.
	''' </summary>
	Function CHECKUNAME() As Boolean
		Dim uname As String = dg.getcontrol(Panel1, "uname", "T", 3).text
		Dim client As Service1Client = New Service1Client
		Try
			Dim RESPONSE As DataTable = client.GetUsers_ByUname(uname)
			If RESPONSE.Rows.Count > 0 Then
				MessageBox.Show("用户名已经存在！", "注册", MessageBoxButtons.OK)
				Return True
			Else
				Return False
			End If
		Catch ex As Exception
			If ex.InnerException Is Nothing Then
				MessageBox.Show(ex.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
			Else
				MessageBox.Show(ex.InnerException.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
			End If
			Return True
		End Try
	End Function
	''' <summary>
	''' Local write comes first, then online registration. The insert text and the hashed password
	''' are captured from the panel before the table is cleared.
	''' </summary>
	Sub INSERTUNAME()
		Dim mysql As String = dg.insertrecord2012(Panel1, "cuser", m_lasterr, "")
		Dim PWD As String = getmd52(dg.getcontrol(Panel1, "pwd", "T",3).text)
		Dim uname As String = dg.getcontrol(Panel1, "uname", "T", 3).text
		' Clearing cuser before the insert keeps it to at most one row. If the insert then fails,
		' the table is left empty.
		dba.ExecuteNonQuery("delete from cuser", CommandType.Text)
		If dba.ExecuteNonQuery(mysql, CommandType.Text) = 0 Then
			MsgBox("保存失败:" & dba.StrError, MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			' PWD is overwritten with the getmd52 value of the typed password, so the table loaded
			' next and sent to Register_User carries that value.
			dba.ExecuteNonQuery("UPDATE CUSER SET PWD = '" & PWD & "'", CommandType.Text)
			dg.enabledgroupbox2012(Panel1,False)
			Dim dt As DataTable = dba.Loadtable("select * from cuser", CommandType.Text)
			Try
				result = r.Register_User(dt)
				If result Then
					MsgBox("注册信息递交成功，请稍后到注册邮箱查收注册邮件！", MsgBoxStyle.Information, My.Application.Info.Title)
					ToolStripStatusLabel1.Text = "在线注册成功！"
				Else
					ToolStripStatusLabel1.Text = "在线注册失败！"
					MessageBox.Show("在线注册失败,请稍后再试", "注册", MessageBoxButtons.OK)
					' A rejected registration removes the row just saved, so the next Load sees an
					' empty table and offers registration again. A thrown exception leaves the row
					' in place.
					dba.ExecuteNonQuery("delete from  cuser where uname = '" & uname.Replace("'", "''") & "'", CommandType.Text)
					Exit Sub
				End If
			Catch ex As Exception
				If ex.InnerException Is Nothing Then
					MessageBox.Show(ex.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
				Else
					MessageBox.Show(ex.InnerException.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
				End If
				ToolStripStatusLabel1.Text = "在线注册失败！"
					Exit Sub
			End Try
		End If
	End Sub
	''' <summary>
	''' Two-click flow. With Tag 0 the click only opens editing and sets Tag to 1 (register) or 2
	''' (edit). With any other Tag the click validates and saves.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		If Button1.Tag = 0 Then
			If Button1.Text = "注册本地信息" Then
				Button1.Tag = 1
				dg.initdat2012(True,True)
			Else
				Button1.Tag = 2
				' Remembers the stored user name so the save click can tell whether it was
				' changed.
				sy_user=dba.ExecuteScalar("select uname from cuser",CommandType.Text)
				dg.enabledgroupbox2012(Panel1,True)
			End If
		Else
			If dg.getcontrol(Panel1,"pwd","T",3).text <> dg.getcontrol(Panel1,"pwd2","T",3).text Then
				MsgBox("二次密码不一致！", MsgBoxStyle.Critical, My.Application.Info.Title)
				Exit Sub
			End If
			If dg.availabilitys(Panel1) = False Then
				MsgBox("检查输入项:" & dg.StrError, MsgBoxStyle.Critical, My.Application.Info.Title)
				Exit Sub
			End If
			If Button1.Tag = 1 Then
				If CHECKUNAME() Then
					qcbdbc()
					Exit Sub
				Else
					INSERTUNAME()
				End If
			Else
				Dim UNAME As String = dg.getcontrol(Panel1, "uname", "T",3).text
				' A renamed user is handled like a new registration, including the online
				' uniqueness check.
				If UNAME <> sy_user Then
					If CHECKUNAME() Then
						qcbdbc()
						Exit Sub
					Else
						dba.ExecuteNonQuery("DELETE FROM CUSER", CommandType.Text)
						INSERTUNAME()
					End If
				Else
					Dim DT As DataTable
					Try
						DT = r.GetUsers_ByUname(UNAME)
					Catch ex As Exception
						If ex.InnerException Is Nothing Then
							MessageBox.Show(ex.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
						Else
							MessageBox.Show(ex.InnerException.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
						End If
						ToolStripStatusLabel1.Text = "在线注册失败！"
						Exit Sub
					End Try
					' Same name but no online record: register it online from the local data.
					If DT.Rows.Count = 0 Then
						INSERTUNAME()
						Exit Sub
					Else
						Dim mypwd As String = getmd52(dg.getcontrol(Panel1, "pwd", "T", 3).text)
						' If the online hash equals the hash of the typed password, the password
						' is unchanged and only the profile fields are updated locally.
						If DT.Rows(0).Item("PWD") = mypwd Then
							changcuser()
						Else
							' The current local hash is copied to OLDPWD before the update. If it
							' matches the online value, the new hash is pushed with chang_pwd.
							' Example: local and online both hold h1 and the new password hashes
							' to h2; since OLDPWD h1 equals online h1, the row is sent with pwd
							' h2. If they differ, chang_pwd is skipped but changcuser still runs.
							dba.ExecuteNonQuery("UPDATE CUSER SET OLDPWD = PWD", CommandType.Text)
							Dim LOCALDT As DataTable = dba.Loadtable("select * from cuser", CommandType.Text)
							Dim UDT As DataTable
							Try
								UDT = r.GetUsers_ByUname(UNAME)
								If LOCALDT.Rows(0).Item("oldpwd") = UDT.Rows(0).Item("pwd") Then
									LOCALDT.Rows(0).Item("pwd") = mypwd
									' A refused online password change aborts here, before
									' changcuser. The local PWD and OLDPWD stay as they were and
									' the panel stays editable.
									If Not changpwd(LOCALDT) Then Exit Sub
								End If
								changcuser()
								' OLDPWD is only a scratch copy for the comparison above and is
								' emptied once the update has run.
								dba.ExecuteNonQuery("UPDATE CUSER SET OLDPWD = ''", CommandType.Text)
							Catch ex As Exception
								If ex.InnerException Is Nothing Then
									MessageBox.Show(ex.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
								Else
									MessageBox.Show(ex.InnerException.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
								End If
							End Try
						End If
					End If
				End If
				' Reached only in the edit branch. It locks the panel and resets Tag so the next
				' click starts a fresh edit.
				dg.enabledgroupbox2012(Panel1, False)
				Button1.Tag = 0
			End If
		End If
	End Sub
	''' <summary>
	''' Same local replace-and-hash steps as INSERTUNAME but without online registration. Answering
	''' No leaves cuser untouched.
	''' </summary>
	Sub qcbdbc()
		If MessageBox.Show("用户名已经存在，是否强制本地保存？", "注册", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then Exit Sub
		Dim mysql As String = dg.insertrecord2012(Panel1, "cuser", m_lasterr, "")
		Dim PWD As String = getmd52(dg.getcontrol(Panel1, "pwd", "T",3).text)
		Dim uname As String = dg.getcontrol(Panel1, "uname", "T",3).text
		dba.ExecuteNonQuery("delete from cuser", CommandType.Text)
		If dba.ExecuteNonQuery(mysql, CommandType.Text) = 0 Then
			MsgBox("保存失败:" & dba.StrError, MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			dba.ExecuteNonQuery("UPDATE CUSER SET PWD = '" & PWD & "'", CommandType.Text)
			dg.enabledgroupbox2012(Panel1,False)
		End If
	End Sub
	''' <summary>
	''' Returns True only when chang_pwd reports success. A refusal and an exception both give False
	''' after a message.
	''' </summary>
	Function changpwd(ByVal dt As DataTable) As Boolean
		Try
			Dim result As Boolean = r.chang_pwd(dt)
			If result Then
				MessageBox.Show("在线密码修改成功！", "注册", MessageBoxButtons.OK)
				Return True
			Else
				MessageBox.Show("在线密码修改失败！", "注册", MessageBoxButtons.OK)
				Return False
			End If
		Catch ex As Exception
			If ex.InnerException Is Nothing Then
				MessageBox.Show(ex.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
			Else
				MessageBox.Show(ex.InnerException.Message.ToString + ",请稍后再试", "注册", MessageBoxButtons.OK)
			End If
			Return False
		End Try
	End Function
	''' <summary>
	''' Updates the row whose id is in the id box with the panel's values, then rewrites PWD with
	''' the getmd52 hash of the typed password.
	''' </summary>
	Sub changcuser()
		Dim CDZ As String = dg.sqlupdatstr2012(Panel1,"all") 
		CDZ = "update cuser set " & CDZ & " where id = " & dg.getcontrol(Panel1, "id", "T",3).text
		If dba.ExecuteNonQuery(CDZ, CommandType.Text) = 0 Then
			' The database error text is searched for the string-truncation message so that
			' too-long input gets its own warning.
			If dba.StrError.IndexOf("将截断字符串或二进制数据") > -1 Then
				MsgBox("输入字数超过限制，修改失败！", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("修改失败！", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Exit Sub
		Else
			Dim PWD As String = getmd52(dg.getcontrol(Panel1, "pwd", "T",3).text)
			' The row count of the password update is not acted on.
			If dba.ExecuteNonQuery("UPDATE CUSER SET PWD = '" & PWD & "'", CommandType.Text) <> 0 Then
			End If
		End If
	End Sub
End Class
End Namespace
