Namespace JALSAFEN
Public Module Module1
    ''' <summary>
    ''' The sign-in check before the vendor's service is asked for data: the local user in cuser
    ''' (written by Form_regeditN) must be known to the service with the same password.
    ''' </summary>
    Public Function Verify_User() As Boolean
        Dim local As DataTable = dba.Loadtable("select uname,pwd from cuser", CommandType.Text)
        If local Is Nothing OrElse local.Rows.Count = 0 Then
            MsgBox("请先注册用户！", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Return False
        End If
        Try
            Dim remote As DataTable = New ServiceReference2.Service1Client().GetUsers_ByUname(local.Rows(0)("uname").ToString)
            If remote IsNot Nothing AndAlso remote.Rows.Count > 0 AndAlso remote.Rows(0)("pwd").ToString = local.Rows(0)("pwd").ToString Then
                Return True
            End If
        Catch ex As Exception
        End Try
        MsgBox("用户验证失败，请先完成在线注册！", MsgBoxStyle.Exclamation, My.Application.Info.Title)
        Return False
    End Function
End Module
End Namespace
