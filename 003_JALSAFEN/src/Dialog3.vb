Imports System.Data.SqlClient

Namespace JALSAFEN
Public Class Dialog3
    ''' <summary>
    ''' 失效法库: the laws that are not 有效, into the law grid.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim p As New ArrayList
        p.Add(New SqlParameter("@valid", "有效"))
        dba.LoadDSet(dat, "law1", "select " & dg.getsqlstring2012("") & " from law where valid is null or valid <> @valid order by id", p, CommandType.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
End Namespace
