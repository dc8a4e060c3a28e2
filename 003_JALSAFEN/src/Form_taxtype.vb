' Lists the tax_type table in a grid and lets the user pull tax categories from an online service.
' On load, madectab builds a three-column definition table, which is applied to DataGridView1
' before load_datagrid2 fills and binds the shared dataset table. Button1 fetches remote rows,
' inserts those whose code is not yet stored, then reloads the grid.
Imports DB
Imports System.Data.OleDb
Namespace JALSAFEN
Public Class Form_taxtype
    Dim db1 As New DataTable
    Private Sub Form_taxtype_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        dg.restore_menu(Me)

    End Sub
    Private Sub Form_taxtype_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dg.autocenter(Me)

        ' A new DbBase is kept in dba, which load_datagrid2 and Button1_Click both use.
        dba = New DbBase(connstring)
        db1 = madectab("con")
        ' If the column table cannot be built, the error from dba is shown and the grid stays
        ' unbound.
        If db1 Is Nothing Then
            MsgBox(dba.StrError)
            Exit Sub
        End If
        dg.dat = dat ''DataSet赋值给dg.dat
        dg.madedatagrid2012(Me.DataGridView1, "taxtype", db1)
        load_datagrid2()
    End Sub
    Public Function madectab(ByVal dname As String) As DataTable
        Dim con1 As DataTable
        con1 = dg.createctab(dname)
        ' Each itab call adds one column definition and returns the table, giving id, taxtype_name
        ' and code in that order.
        con1 = dg.itab(con1, 255, "taxtype", "", "id", 10, "ID", "textbox", "int", 4, 7, "", True, "", 18, False, False, True, True, "", False, 25, 25, True, False, False, True, "textbox", 10, 120, True)
        con1 = dg.itab(con1, 256, "taxtype", "", "taxtype_name", 20, "税种分类", "textbox", "String", 6, 1, "", True, "", 18, False, False, True, True, "", False, 50, 40, True, False, True, True, "textbox", 20, 120, True)
        con1 = dg.itab(con1, 256, "taxtype", "", "code", 30, "编码", "textbox", "String", 6, 1, "", True, "", 18, False, False, True, True, "", False, 50, 40, True, False, True, True, "textbox", 20, 120, True)
        Return con1
    End Function
    Private Sub Form_taxtype_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        dg.autocenter(Me)
    End Sub
    Public Sub load_datagrid2()
        dba.LoadDSet(dat, "taxtype", "select id,taxtype_name,code from tax_type order by id", CommandType.Text)
        DataGridView1.DataSource = dat.Tables("taxtype")
        DataGridView1.AllowUserToAddRows = False
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MessageBox.Show("输入的数据有误，请检查！", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        e.Cancel = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Verify_User() = False Then
            Exit Sub
        End If

        Dim client As New ServiceReference2.Service1Client
        Dim dt As DataTable
        Try
            ' The Finally block aborts the client whether or not this call threw.
            dt = client.GetIndustry(0)
        Catch ex As Exception

            If ex.InnerException Is Nothing Then
                MessageBox.Show(ex.Message.ToString & " " & "稍后再试!", "在线更新", MessageBoxButtons.OK)
            Else
                MessageBox.Show(ex.InnerException.Message.ToString & " " & "稍后再试!", "在线更新", MessageBoxButtons.OK)
            End If
            Exit Sub
        Finally
            client.Abort()
        End Try
        dg.cleatable(dat, "taxtype")
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Single quotes are doubled so the text fits inside the quoted SQL literals below;
            ' O'Neil becomes O''Neil.
            Dim code As String = dt.Rows(i).Item("code").ToString.Replace("'", "''")
            Dim taxtypeName As String = dt.Rows(i).Item("taxtype_name").ToString.Replace("'", "''")
            ' A row is inserted only when no stored row has this code, so a repeated click adds
            ' nothing new.
            If dba.ExecuteScalar("SELECT COUNT(*) FROM tax_type WHERE code ='" & code & "'", CommandType.Text) = 0 Then
                ' Val turns empty or non-numeric id and parent_id text into 0.
                dba.ExecuteNonQuery("insert into tax_type(taxtype_name,code,pid,ppid) values('" & taxtypeName & "','" & code & "'," & Val(dt.Rows(i).Item("id").ToString) & "," & Val(dt.Rows(i).Item("parent_id").ToString) & ")", CommandType.Text)
            End If
        Next
        load_datagrid2()
    End Sub
End Class
End Namespace
