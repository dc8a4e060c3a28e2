Imports DB
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Math
Imports System.Timers
Imports Microsoft.Win32


Public Structure tabstructure
    Dim sqlfield As String 'make binding between DB Sql und Datatable
    Dim gridwidth As Integer 'Width of the column
    Dim gridmodify As Boolean 'should be displayed in grid
    Dim tabfield As String  'Tab in record in which the data should be shon
    Dim headtext As String  'Text in Tab of column
    Dim Ftype As String 'type of the data for verification puposes
    Dim dataformat As String 'format of the data
    Dim Falign As Integer 'alignment of the data within the table and the form
    Dim fmodify As Integer 'is field alterable within the form
    Dim fenable As Integer 'is field enable
    Dim initstring As String 'initial value
    Dim pname As String 'Prompt Name
    Dim Flong As Integer 'Long of fiedl type
    Dim controltype As String 'Type of Control within the form
    Dim Fvisible As Boolean 'visibility of the field
    Dim addspace As Boolean 'Add space in SQL
    Dim LF As Boolean 'Add new line to next column
    Dim Fmust As Integer 'MSG-Box if must but empty
    Dim Fwrite As Integer 'includes columns in insert and Updates
    Dim fvalue As String 'returnvalue for field
    Dim fws As String 'Workspace-Name / DB 
    Dim flength As Integer 'Worspace number

    Function create(ByVal dsqlfield As String, ByVal dgridwidth As String, ByVal dgridmodify As Boolean, ByVal salign As String, _
                    ByVal stype As String, ByVal stabfield As String, ByVal sdataformat As String, ByVal sheadtext As String, _
                    ByVal ipname As String, ByVal ilong As String, ByVal icontroltype As String, ByVal ivisible As String, _
                    ByVal iaddspace As String, ByVal ilf As String, ByVal imust As Boolean, ByVal iwrite As Boolean, _
                    ByVal fenable As Boolean, ByVal fmodify As Boolean, ByVal initstring As String, ByVal fvalue As String, _
                    ByVal fws As String, ByVal flength As Integer) As tabstructure
        Return New datagrid.tabstructure With {.gridmodify = dgridmodify, _
        .gridwidth = dgridwidth, _
        .sqlfield = dsqlfield, _
        .controltype = icontroltype, _
         .addspace = iaddspace, _
         .LF = ilf, _
         .Flong = ilong, _
         .pname = ipname, _
         .Fvisible = ivisible, _
         .Falign = salign, _
         .dataformat = sdataformat, _
         .headtext = sheadtext, _
         .tabfield = stabfield, _
         .Ftype = stype, _
         .Fmust = imust, _
         .Fwrite = iwrite, _
         .fmodify = fmodify, _
         .fenable = fenable, _
         .initstring = initstring, _
         .fvalue = fvalue, _
         .fws = fws, _
         .flength = flength}

    End Function
End Structure
Public Structure nodelist
    Dim key, search As String
End Structure
Public Structure regvalue
    Dim regval, data As String
End Structure
Public Class IniFile



    'ini Dateien lesen und schreiben
    Public Declare Function GetPrivateProfileString _
    Lib "kernel32" Alias "GetPrivateProfileStringA" _
    (ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer

    Public Declare Function WritePrivateProfileString _
   Lib "kernel32" Alias "WritePrivateProfileStringA" _
    (ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, _
    ByVal lpString As String, _
    ByVal lpFileName As String) As Integer

    Function GetINI(ByVal Section As String, ByVal AppName As String, _
        ByVal lpDefault As String, ByVal FileName As String) As String
        Dim lResult As Long, sTemp As String
        sTemp = "" : sTemp = LSet(sTemp, 256)

        lResult = GetPrivateProfileString(Section, AppName, lpDefault, sTemp, Len(sTemp), FileName)
        GetINI = Left(sTemp, InStr(sTemp, Chr(0)) - 1)
    End Function
    Function WriteINI(ByVal Section As String, ByVal AppName As String, _
        ByVal lpDefault As String, ByVal FileName As String) As Long


        Return WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

    Public Function getSQLinstance() As String()

        Try
            Dim instance As Sql.SqlDataSourceEnumerator = Sql.SqlDataSourceEnumerator.Instance
            Dim table As DataTable = instance.GetDataSources()

            Dim Servers(table.Rows.Count - 1) As String
            For i As Integer = 0 To table.Rows.Count - 1
                Servers(i) = table.Rows(i)("ServerName")
            Next
            ' for standard instance installs, just the machine name is shown 
            ' for named instance installs, the display is Machine_Name\Instance_Name
            Return Servers
        Catch ex As Exception

            Return Nothing
        End Try

    End Function

    Public Function getregistry_value(ByVal regkey As String) As String()
        Try
            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            key = key.OpenSubKey(regkey)
            Dim ValueNames(key.GetValueNames.Length - 1) As String
            Dim temp As String

            For i As Integer = 0 To ValueNames.Length - 1
                temp = key.GetValue(key.GetValueNames()(i)).ToString
                ValueNames(i) = temp
            Next

            Return ValueNames
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    Public Function getregkey(ByVal regkey As String) As Microsoft.Win32.RegistryKey


        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        key = key.OpenSubKey(regkey)
        Return (key)

    End Function


    Public Function createregkey(ByVal regkey As String) As Boolean
        Try


            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            key.CreateSubKey(regkey)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function createregvalue(ByVal regkey As Microsoft.Win32.RegistryKey, ByVal regval As regvalue) As Boolean


        regkey.SetValue(regval.regval, regval.data)


    End Function


    Public Function writereg(ByVal key As String, ByVal value As String, ByVal defaultv As String) As Boolean

        Dim rkey As Microsoft.Win32.RegistryKey
        Dim regdata As String

        rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key, True)
        regdata = ""
        If Not (rkey Is Nothing) Then

            rkey.SetValue(value, defaultv)
            rkey.Close()
        Else
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey(key)
            rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key, True)
            rkey.SetValue(value, defaultv)


            rkey.Close()


        End If


        Return True


    End Function


    Public Function readreg(ByVal key As String, ByVal value As String, ByVal defaultv As String) As String

        Dim rkey As Microsoft.Win32.RegistryKey
        Dim regdata As String

        rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key, True)
        regdata = ""
        If Not (rkey Is Nothing) Then
            regdata = rkey.GetValue(value, "")

            If regdata = "" Then

                rkey.SetValue(value, defaultv)


            End If

            regdata = rkey.GetValue(value, defaultv)

            rkey.Close()
        Else
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey(key)
            rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key, True)
            rkey.SetValue(value, defaultv)

            regdata = rkey.GetValue(value, defaultv)
            rkey.Close()


        End If


        Return regdata


    End Function

End Class
