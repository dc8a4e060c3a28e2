' Shows a reminder popup for the zmemo row selected by memoid, sliding it up at the bottom-right
' of the primary screen. Load creates gobal.dba and fills dt, and Shown reads dt, so Load must run
' first. OK moves mdate, and Edate when set, five minutes later. LinkLabel2 sets nme to 1, and
' LinkLabel1 opens Form_memo modally. Every closing path, and disposal, sets gobal.existmemform
' back to 0.
Namespace JALSAFEN
Public Class form_message
    ''' <summary>
    ''' Holds the memo's subject and its times as HH:mm text, filled in Load.
    ''' </summary>
    Private dt As DataTable
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        gobal.existmemform = 0
        Dim er As String
        Dim t As DateTime
        ' Snooze step: mdate is read, moved five minutes later and written back in yyyy-MM-dd
        ' HH:mm:ss form, so 09:58:00 becomes 10:03:00.
        er = gobal.dba.ExecuteScalar("select mdate from zmemo where id =  " & memoid, CommandType.Text)
        t = CDate(er)
        t = t.AddMinutes(5)

        gobal.dba.ExecuteNonQuery("update zmemo set mdate = '" & t.ToString("yyyy-MM-dd HH:mm:ss") & "' where id =" & memoid, CommandType.Text)
        ' Appending "" turns a null Edate into an empty string, so the check below skips the
        ' update.
        er = gobal.dba.ExecuteScalar("select Edate from zmemo where id =  " & memoid, CommandType.Text) & ""
        If er <> "" Then
            t = CDate(er)
            t = t.AddMinutes(5)

            gobal.dba.ExecuteNonQuery("update zmemo set Edate = '" & t.ToString("yyyy-MM-dd HH:mm:ss") & "' where id =" & memoid, CommandType.Text)
        End If
        gobal.existmemform = 0
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        gobal.existmemform = 0
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the flag however the form ends up disposed.
    ''' </summary>
    Private Sub form_message_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        gobal.existmemform = 0
    End Sub
    Private Sub form_message_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = True

        ' Each load replaces the shared gobal.dba, which the button and link handlers then use.
        gobal.dba = New DB.DbBase(gobal.connstring)
        dt = gobal.dba.Loadtable("select zsubject,format(mdate,'HH:mm') as mdate,format(edate,'HH:mm') as edate from zmemo where id =" & memoid, CommandType.Text)
        If dt.Rows.Count > 0 Then
            Lc.Text = dt.Rows(0).Item("zsubject") & ""
            Lm.Text = dt.Rows(0).Item("mdate") & ""
            Lp.Text = dt.Rows(0).Item("edate") & ""
        End If
        LinkLabel1.Text = "您有" & memnum & "条备忘，详细情况》》"
    End Sub

    Private Sub form_message_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If dt.Rows.Count > 0 Then
            Lc.Text = dt.Rows(0).Item("zsubject") & ""
            Lm.Text = dt.Rows(0).Item("mdate") & ""
            Lp.Text = dt.Rows(0).Item("edate") & ""
        End If
        LinkLabel1.Text = "您有" & memnum & "条备忘，详细情况》》"

        ' The form starts with its top at the working-area bottom. Each of Me.Height steps raises
        ' it one pixel after 6 ms, so a 150-pixel form rises for about 0.9 s and ends flush with
        ' the bottom.
        Dim screenBound As Size = Screen.PrimaryScreen.WorkingArea.Size
        screenBound.Width = screenBound.Width - Me.Width
        Me.Location = screenBound
        For i = 0 To Me.Height - 1
            Threading.Thread.Sleep(6)
            screenBound.Height = screenBound.Height - 1
            Me.Location = screenBound
        Next i

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The popup stays hidden while Form_memo runs modally and closes once that dialog returns.
        Me.Hide()
        Dim f_memo As New Form_memo
        f_memo.ShowDialog()
        f_memo.Dispose()
        gobal.existmemform = 0
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        gobal.dba.ExecuteNonQuery("update zmemo set nme = 1 where id =" & memoid, CommandType.Text)
        gobal.existmemform = 0
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub LinkLabel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.TextChanged

    End Sub
End Class
End Namespace
