Imports datagrid

' datagridA with its Database set, against the SQL Server stand-in (the default connection setting).
Public Class DatabaseTests

    ''' <summary>
    ''' Each test gets a fresh datagridA whose info_user table is emptied first, so row counts and
    ''' stored values start from nothing.
    ''' </summary>
    Private Function Grid() As datagridA
        Dim dg As New datagridA
        dg.Database = New DB.DbBase("")
        dg.Database.ExecuteNonQuery("delete from info_user")
        Return dg
    End Function

    <Fact>
    Public Sub UserParameterStoresDefaultThenReturnsStored()
        Dim dg = Grid()
        ' With no stored row the passed default 5 comes back, and one row for the module is
        ' written.
        Assert.Equal(5D, dg.user_parameter2012("Form1", "width", 1, 5))
        Assert.Equal(1, dg.Database.ExecuteScalar("select count(*) from info_user where fmodule = 'form1'"))
        dg.Database.ExecuteNonQuery("update info_user set nv = 8 where nr = 'width'")
        ' Once the row exists, its stored nv is returned instead of the default.
        Assert.Equal(8, CInt(dg.user_parameter2012("Form1", "width", 1, 5)))
        Assert.Equal(True, dg.user_parameter2012("form1", "show", 2, 0, True))
        ' For type 2 the True stored by the first call is returned even when a different default
        ' is passed.
        Assert.Equal(True, dg.user_parameter2012("form1", "show", 2, 0, False))
        Assert.Equal("abc", dg.user_parameter2012("form1", "name", 3, 0, False, "abc"))
        dg.Database.ExecuteNonQuery("update info_user set sv = 'xyz' where nr = 'name'")
        ' Type 3 works the same way on sv: the edited stored text wins over the default "abc".
        Assert.Equal("xyz", dg.user_parameter2012("form1", "name", 3, 0, False, "abc"))
    End Sub

    <Fact>
    Public Sub CombolistLoadsItemsFromQuery()
        Dim dg = Grid()
        For Each v In {"b", "a", "b"}
            dg.Database.ExecuteNonQuery("insert into info_user (fmodule,nr,sv) values('c','" & v & "','" & v & "')")
        Next
        Dim cb As New ComboBox
        dg.combolist("select sv from info_user where fmodule = 'c' order by id", "sv", cb, New SqlClient.SqlCommand())
        Assert.Equal(New Object() {"b", "a", "b"}, cb.Items.Cast(Of Object).ToArray())
        ' The extra arguments drop the repeated "b" and select the first item, keeping the order
        ' of first appearance.
        dg.combolist("select sv from info_user where fmodule = 'c' order by id", "sv", cb, New SqlClient.SqlCommand(), "", True, True)
        Assert.Equal(New Object() {"b", "a"}, cb.Items.Cast(Of Object).ToArray())
        Assert.Equal(0, cb.SelectedIndex)
    End Sub
End Class
