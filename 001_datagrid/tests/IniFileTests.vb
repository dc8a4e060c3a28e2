Imports datagrid
Imports Microsoft.Win32

' IniFile: INI files through the kernel32 stand-in, and Mono's registry.
Public Class IniFileTests

    <Fact>
    Public Sub IniValuesAreWrittenAndReadBack()
        Dim ini As New IniFile
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".ini")
        ' WriteINI returns a nonzero value on success. Writing the same key again replaces its
        ' value rather than adding a second entry.
        Assert.NotEqual(0L, ini.WriteINI("db", "server", "127.0.0.1", file))
        ini.WriteINI("db", "name", "DAT", file)
        ini.WriteINI("ui", "lang", "zh", file)
        ini.WriteINI("db", "server", "localhost", file)
        Assert.Equal("localhost", ini.GetINI("db", "server", "x", file))
        Assert.Equal("DAT", ini.GetINI("db", "name", "x", file))
        Assert.Equal("zh", ini.GetINI("ui", "lang", "x", file))
        ' A missing key and a missing file both give back the default that was passed in.
        Assert.Equal("none", ini.GetINI("db", "missing", "none", file))
        Assert.Equal("none", ini.GetINI("db", "server", "none", file & ".gone"))
    End Sub

    <Fact>
    Public Sub RegistryKeysAndValues()
        Dim ini As New IniFile
        ' A fresh key under LocalMachine for each run keeps runs apart, and the Finally block
        ' deletes the whole tree even when an assert fails.
        Dim key = "SOFTWARE\JalsafenTest" & Guid.NewGuid.ToString("N")
        Try
            ini.writereg(key, "path", "c:\data")
            Assert.Equal("c:\data", ini.readreg(key, "path", "other"))
            ' readreg on a key that does not exist creates it and stores the default there, which
            ' the next assert reads straight from the registry.
            Assert.Equal("dflt", ini.readreg(key & "\new", "v", "dflt"))
            Assert.Equal("dflt", Registry.LocalMachine.OpenSubKey(key & "\new").GetValue("v"))
            Assert.True(ini.createregkey(key & "\k2"))
            ini.createregvalue(Registry.LocalMachine.OpenSubKey(key & "\k2", True), New regvalue With {.regval = "a", .data = "1"})
            ' getregistry_value returns the data of a key's values, getregkey returns the key
            ' itself, and a missing key gives Nothing.
            Assert.Equal({"1"}, ini.getregistry_value(key & "\k2"))
            Assert.Equal({"a"}, ini.getregkey(key & "\k2").GetValueNames())
            Assert.Null(ini.getregistry_value(key & "\none"))
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(key)
        End Try
    End Sub
End Class
