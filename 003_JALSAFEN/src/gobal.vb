Imports datagrid

Namespace JALSAFEN
    ''' <summary>
    ''' The state the forms share: the grid helper, the loaded data, the database and the ids that one
    ''' window hands to the next; and the file library's listing of a folder in ListView1.
    ''' </summary>
    Public Module gobal
        ''' <summary>
        ''' One helper and one DataSet are shared by every form; the search dialogs reload dat's
        ''' law1 table using the column list from dg.getsqlstring2012.
        ''' </summary>
        Public dg As New datagridA
        Public dat As New DataSet
        ''' <summary>
        ''' Not created here, so it must be assigned before any form queries through it, as the
        ''' dialogs and Verify_User do.
        ''' </summary>
        Public dba As DB.DbBase
        Public law_id As Integer
        Public memoid As Integer
        Public memnum As Integer
        Public existmemform As Integer
        Public sy_user As String
        Public result As Boolean

        ''' <summary>
        ''' Reads the connection text from the connstring setting.
        ''' </summary>
        Public Function connstring() As String
            Return My.Settings.connstring
        End Function

        ''' <summary>
        ''' Hashes through dg.getmd5: the Base64 of an MD5 over the text with a fixed suffix
        ''' appended.
        ''' </summary>
        Public Function getmd52(ByVal source As String) As String
            Return dg.getmd5(source)
        End Function

        ''' <summary>
        ''' Shows the folder's sub-folders (ImageIndex 4, with their file count) and files (with their
        ''' type) and keeps the folder in the first column's header.
        ''' </summary>
        Public Sub list(ByVal lv As ListView, ByVal folder As String)
            ' The current folder is kept in the first column's header text, and create_directory,
            ' add_file, dele_file and move_file all read it back from there.
            lv.Items.Clear()
            lv.Columns(0).Text = folder
            For Each d In New IO.DirectoryInfo(folder).GetDirectories()
                ' Folders use image 4 and files image 0. For a folder the second column counts
                ' only the files directly inside it, because GetFiles without a search option does
                ' not recurse.
                Dim it As ListViewItem = lv.Items.Add(d.Name, 4)
                it.SubItems.Add(d.GetFiles().Length.ToString)
                it.SubItems.Add("文件夹")
                it.SubItems.Add(d.CreationTime.ToString("yyyy-MM-dd"))
            Next
            For Each f In New IO.DirectoryInfo(folder).GetFiles()
                Dim it As ListViewItem = lv.Items.Add(f.Name, 0)
                it.SubItems.Add("")
                it.SubItems.Add(f.Extension)
                it.SubItems.Add(f.CreationTime.ToString("yyyy-MM-dd"))
            Next
        End Sub

        Public Sub create_directory(ByVal lv As ListView)
            Dim name As String = InputBox("文件夹名称：", "新建文件夹")
            ' InputBox returns an empty string on Cancel, so cancelling leaves here as well.
            If name.Trim = "" Then Exit Sub
            IO.Directory.CreateDirectory(lv.Columns(0).Text & "\" & name.Trim)
            list(lv, lv.Columns(0).Text)
        End Sub

        Public Sub add_file(ByVal lv As ListView)
            Dim open As New OpenFileDialog With {.Multiselect = True}
            If open.ShowDialog() <> DialogResult.OK Then Exit Sub
            For Each f In open.FileNames
                ' Copying with overwrite True replaces a file of the same name already in the
                ' folder.
                IO.File.Copy(f, lv.Columns(0).Text & "\" & IO.Path.GetFileName(f), True)
            Next
            list(lv, lv.Columns(0).Text)
        End Sub

        Public Sub dele_file(ByVal lv As ListView)
            ' Only the first selected item is acted on.
            If lv.SelectedItems.Count = 0 Then Exit Sub
            Dim p As String = lv.Columns(0).Text & "\" & lv.SelectedItems(0).Text
            If MessageBox.Show("确定删除" & lv.SelectedItems(0).Text & "？", "删除文件", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            IO.File.Delete(p)
            list(lv, lv.Columns(0).Text)
        End Sub

        Public Sub move_file(ByVal lv As ListView)
            If lv.SelectedItems.Count = 0 Then Exit Sub
            Dim folder As New FolderBrowserDialog
            If folder.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' File.Move throws when a file of that name already exists in the chosen folder, and
            ' the listing is then not refreshed.
            IO.File.Move(lv.Columns(0).Text & "\" & lv.SelectedItems(0).Text, folder.SelectedPath & "\" & lv.SelectedItems(0).Text)
            list(lv, lv.Columns(0).Text)
        End Sub
    End Module
End Namespace
