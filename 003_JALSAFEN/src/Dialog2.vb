Imports System.Data.SqlClient

Namespace JALSAFEN
Public Class Dialog2
    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Now.Date.AddMonths(-1)
    End Sub

    ''' <summary>
    ''' 最新税法: the laws published on or after the picked day, newest first, into the law grid.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim p As New ArrayList
        p.Add(New SqlParameter("@d", DateTimePicker1.Value.Date))
        dba.LoadDSet(dat, "law1", "select " & dg.getsqlstring2012("") & " from law where publish_time >= @d order by publish_time desc", p, CommandType.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
End Namespace
