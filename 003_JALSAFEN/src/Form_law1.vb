' Loads one law record, selected by law_id, fills the placeholder tokens of an HTML template with
' its fields and readable tax type names, and shows the page in an embedded browser. The toolbar
' handlers then work on that rendered page to save, preview, print, resize text or close it, or
' they mark the record. The mark handler reuses the dba connection that Load creates.
Namespace JALSAFEN
Public Class Form_law1

    Private Sub Form_law1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '  初始化数据库
        dba = New DB.DbBase(gobal.connstring)
        '定义变量
        Dim dt As DataTable
        Dim dt1 As DataTable
        ' The relative path resolves against the current working directory, so the template must
        ' sit there.
        Dim sr As New System.IO.StreamReader("htmlpage1.htm")
        Dim html As String
        html = sr.ReadToEnd()
        sr.Close()
        Dim content As String
        Dim taxtype As String

        ' Only the first returned row is used, and Rows(0) raises an error if no law matches.
        dt = dba.Loadtable("select * from law where id =  " & law_id, CommandType.Text)

        content = dt.Rows(0)("content") & ""

        taxtype = dt.Rows(0)("taxtype") & ""
        '去掉最后的逗号
        If taxtype.Length > 0 Then
            If taxtype.Substring(taxtype.Length - 1, 1) = "," Then
                taxtype = taxtype.Substring(0, taxtype.Length - 1)
            End If
        End If
        taxtype = taxtype.Replace("'", "''")
        taxtype = taxtype.Replace(",", "','")
        taxtype = "'" & taxtype & "'"
        dt1 = dba.Loadtable("SELECT TAXTYPE_NAME FROM TAX_TYPE WHERE CODE IN (" & taxtype & ")", CommandType.Text)
        ' Rebuilds taxtype from the returned names, with each name followed by a comma, e.g.
        ' "VAT,Stamp,".
        If Not IsNothing(dt1) Then
            taxtype = ""
            For i = 0 To dt1.Rows.Count - 1
                taxtype = taxtype & dt1.Rows(i)("TAXTYPE_NAME") & ","
            Next
        End If
        ' flag10 must be replaced before flag1, otherwise flag1 would match the start of flag10
        ' and leave a stray "0".
        html = html.Replace("flag10", content)
        html = html.Replace("flag1", dt.Rows(0)("title"))
        html = html.Replace("flag2", dt.Rows(0)("docnum"))

        html = html.Replace("flag4", dt.Rows(0)("publishdate") & "")
        html = html.Replace("flag5", dt.Rows(0)("publish_time") & "")
        html = html.Replace("flag7", taxtype)
        ' A null valid field renders as an empty string.
        html = html.Replace("flag6", IIf(IsDBNull(dt.Rows(0)("valid")), "", dt.Rows(0)("valid")))
        html = html & ""
        '加载
        WebBrowser1.DocumentText = html
        WebBrowser1.Show()
    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        WebBrowser1.ShowSaveAsDialog()
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        WebBrowser1.ShowPrintPreviewDialog()
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Sub 大ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 大ToolStripMenuItem.Click
        ' Assigning Style replaces the body's whole inline style, so each size choice overrides
        ' the previous one.
        WebBrowser1.Document.Body.Style = "font-size:x-large;"
    End Sub

    Private Sub 中ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 中ToolStripMenuItem.Click
        WebBrowser1.Document.Body.Style = "font-size:medium;"
        WebBrowser1.Refresh()
    End Sub

    Private Sub 小ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 小ToolStripMenuItem.Click
        WebBrowser1.Document.Body.Style = "font-size:x-small;"
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        ' Flags the currently shown law by setting mark to true.
        dba.ExecuteNonQuery("update law set mark = true where id = " & law_id, CommandType.Text)
    End Sub
End Class
End Namespace
