' Shows the industry table in a grid and can pull industry records from a web service, adding only
' those whose code is not yet stored locally. On load it builds a column-definition table, hands
' it with the grid to a shared helper, then fills the grid from a query into the shared dataset.
' The download button verifies the user, fetches rows, clears the dataset's industry table,
' inserts new codes and reloads the grid so it reflects the database.
Imports System.Data.OleDb
Imports DB.DbBase
Imports DB.DbConnection
Imports DB.DataSetReader
Imports System.Linq.Enumerable
Imports System.Globalization
Namespace JALSAFEN
Public Class Form_industry2

    Dim db1 As New DataTable
    Private Sub Form_industry2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        gobal.dg.restore_menu(Me)
    End Sub
    Private Sub Form_industry2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gobal.dg.autocenter(Me)
        gobal.dba = New DB.DbBase(gobal.connstring())
        ' A Nothing result from the column definitions shows the database object's error text and
        ' leaves the grid unbound.
        db1 = madectab("con")
        If db1 Is Nothing Then

            MsgBox(gobal.dba.StrError)

        Else
            gobal.dg.dat = gobal.dat
            gobal.dg.madedatagrid2012(DataGridView1, "industry", db1)
            load_datagrid2()
        End If
      
    End Sub
    Public Function madectab(ByVal dname As String) As DataTable
        Dim tab As DataTable
        tab = gobal.dg.createctab(dname)
        ' Each itab call passes one field of the industry table (id, industry_name, code) with its
        ' caption and display settings given positionally.
        tab = gobal.dg.itab(tab, 255, "industry", "", "id", 10, "ID", "textbox", "int", 4, 7, "", True, "", 18, False, False, True, True, "", False, 25, 25, True, False, False, True, "textbox", 10, 120, True)
        tab = gobal.dg.itab(tab, 256, "industry", "", "industry_name", 20, "行业分类", "textbox", "String", 6, 1, "", True, "", 18, False, False, True, True, "", False, 50, 40, True, False, True, True, "textbox", 20, 120, True)
        tab = gobal.dg.itab(tab, 256, "industry", "", "code", 30, "编码", "textbox", "String", 6, 1, "", True, "", 18, False, False, True, True, "", False, 50, 40, True, False, True, True, "textbox", 20, 120, True)
        Return tab
    End Function

    Private Sub Form_industry2_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        gobal.dg.autocenter(Me)
    End Sub
   
    Public Sub load_datagrid2()

        ' Rows come back ordered by id into the shared dataset's industry table, which the grid
        ' then binds to.
        gobal.dba.LoadDSet(gobal.dat, "industry", "select id,industry_name,code from industry order by id", CommandType.Text)
        DataGridView1.DataSource = gobal.dat.Tables("industry")
        DataGridView1.AllowUserToAddRows = False
    End Sub
   
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        System.Windows.Forms.MessageBox.Show("输入的数据有误，请检查！", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        e.Cancel = False
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If Module1.Verify_User() = False Then
            Exit Sub
        End If
        Dim client As New ServiceReference2.Service1Client
        Dim dt As DataTable
        Try
            dt = client.GetIndustry(1)
        Catch ex As Exception
            If ex.InnerException Is Nothing Then
                MessageBox.Show(ex.Message.ToString & " 稍后再试!", "在线更新", MessageBoxButtons.OK)
            Else
                MessageBox.Show(ex.InnerException.Message.ToString & " 稍后再试!", "在线更新", MessageBoxButtons.OK)
            End If
            Exit Sub
        Finally
            ' Abort runs on both the success and failure paths; on success dt already holds the
            ' fetched rows.
            client.Abort()
        End Try
        ' The dataset copy is cleared before the inserts so the following reload rebuilds it from
        ' the database.
        gobal.dg.cleatable(gobal.dat, "industry")

        Dim da_row_i As Integer
        For da_row_i = 0 To dt.Rows.Count - 1
            ' A row is inserted only when no stored row has the same code, so running the download
            ' again adds nothing already present; single quotes are doubled so a code such as O'1
            ' is sent as 'O''1'. The service's id goes into pid and parent_id into ppid.
            If gobal.dba.ExecuteScalar("SELECT COUNT(*) FROM industry WHERE code ='" & dt.Rows(da_row_i)("code").ToString().Replace("'", "''") & "'", CommandType.Text) = 0 Then
                gobal.dba.ExecuteNonQuery("insert into industry(industry_name,code,pid,ppid) values('" & dt.Rows(da_row_i)("industry_name").ToString().Replace("'", "''") & "','" & dt.Rows(da_row_i)("code").ToString().Replace("'", "''") & "'," & NumericLiteral(dt.Rows(da_row_i)("id")) & "," & NumericLiteral(dt.Rows(da_row_i)("parent_id")) & ")", CommandType.Text)
            End If
        Next
        load_datagrid2()
    End Sub

    ''' <summary>
    ''' Nothing or DBNull becomes the SQL keyword NULL; other values go through Decimal with the
    ''' invariant culture, so 12.5 prints as 12.5 even where the local decimal separator is a comma,
    ''' and a non-numeric string throws.
    ''' </summary>
    Private Shared Function NumericLiteral(ByVal value As Object) As String
        If value Is Nothing OrElse Convert.IsDBNull(value) Then
            Return "NULL"
        End If
        Return Convert.ToDecimal(value, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
End Class
End Namespace
