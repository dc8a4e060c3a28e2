' The tests share the program's global state (gobal) and its database, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program's main window, started as My.MyApplication starts it.
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpens()
        Dim f As New Formmain
        f.Show()
        Assert.True(f.Visible)
        Assert.Equal("正坤税法库", f.Text)
        Assert.True(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "htmlpage1.htm")))
        f.Close()
    End Sub
End Class
