Imports System.Data.SqlClient

Namespace JALSAFEN
Public Class Dialog1
    ''' <summary>
    ''' 税法搜索: the laws whose title, docnum or content holds the keyword, into the law grid.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim p As New ArrayList
        p.Add(New SqlParameter("@kw", "%" & TextBox1.Text.Trim & "%"))
        dba.LoadDSet(dat, "law1", "select " & dg.getsqlstring2012("") & " from law where title like @kw or docnum like @kw or content like @kw order by id", p, CommandType.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
End Namespace
