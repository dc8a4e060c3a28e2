Namespace JALSAFEN
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Formmain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Formmain))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.p1_2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.新建NToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.保存SToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.打印PToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.帮助LToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.URL_gjs = New System.Windows.Forms.ToolStripMenuItem()
        Me.url_gds = New System.Windows.Forms.ToolStripMenuItem()
        Me.url_cz = New System.Windows.Forms.ToolStripMenuItem()
        Me.url_hg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel_M_2 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.mark = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.setmark = New System.Windows.Forms.ToolStripMenuItem()
        Me.remark = New System.Windows.Forms.ToolStripMenuItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel_M_2_1 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel_M_1 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Cfiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cback = New System.Windows.Forms.ToolStripMenuItem()
        Me.ccreate = New System.Windows.Forms.ToolStripMenuItem()
        Me.cdelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cfind = New System.Windows.Forms.ToolStripMenuItem()
        Me.copen_dir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cadd_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.cdele_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmove_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Panel1_3 = New System.Windows.Forms.Panel()
        Me.Panel1_3_2_right = New System.Windows.Forms.Panel()
        Me.Panel1_3_2_1_top = New System.Windows.Forms.Panel()
        Me.Panel_M_3 = New System.Windows.Forms.Panel()
        Me.Panel1_3_2_2_bottom = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1_3_1 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Panel1_1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.memo = New System.Windows.Forms.Timer(Me.components)
        Me.p1_2.SuspendLayout()
        Me.Panel_M_2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mark.SuspendLayout()
        Me.Panel_M_2_1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel_M_1.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Cfiles.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel1_3.SuspendLayout()
        Me.Panel1_3_2_right.SuspendLayout()
        Me.Panel1_3_2_1_top.SuspendLayout()
        Me.Panel_M_3.SuspendLayout()
        Me.Panel1_3_2_2_bottom.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1_3_1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel1_1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Symbol_Back.png")
        Me.ImageList1.Images.SetKeyName(1, "Symbol_Right.png")
        Me.ImageList1.Images.SetKeyName(2, "Notepad.png")
        Me.ImageList1.Images.SetKeyName(3, "WORD.ICO")
        Me.ImageList1.Images.SetKeyName(4, "Shell32 127.ico")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 619)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(847, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(130, 21)
        Me.ToolStripStatusLabel1.Text = "tordenia"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(220, 21)
        Me.ToolStripStatusLabel2.Text = "正坤财务税法库"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(182, 21)
        Me.ToolStripStatusLabel3.Spring = True
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.AutoSize = False
        Me.ToolStripStatusLabel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(300, 21)
        '
        'p1_2
        '
        Me.p1_2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.p1_2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator1, Me.新建NToolStripButton, Me.保存SToolStripButton, Me.打印PToolStripButton, Me.toolStripSeparator, Me.帮助LToolStripButton, Me.ToolStripSplitButton1, Me.ToolStripSplitButton2, Me.ToolStripButton1})
        Me.p1_2.Location = New System.Drawing.Point(0, 75)
        Me.p1_2.Name = "p1_2"
        Me.p1_2.Size = New System.Drawing.Size(847, 39)
        Me.p1_2.TabIndex = 12
        Me.p1_2.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(116, 36)
        Me.ToolStripButton2.Tag = "back"
        Me.ToolStripButton2.Text = "隐藏导航      "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        '新建NToolStripButton
        '
        Me.新建NToolStripButton.Image = CType(resources.GetObject("新建NToolStripButton.Image"), System.Drawing.Image)
        Me.新建NToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.新建NToolStripButton.Name = "新建NToolStripButton"
        Me.新建NToolStripButton.Size = New System.Drawing.Size(68, 36)
        Me.新建NToolStripButton.Text = "主页"
        '
        '保存SToolStripButton
        '
        Me.保存SToolStripButton.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.保存SToolStripButton.Image = My.Resources.Resources.Rewind
        Me.保存SToolStripButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.保存SToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.保存SToolStripButton.Name = "保存SToolStripButton"
        Me.保存SToolStripButton.Size = New System.Drawing.Size(75, 36)
        Me.保存SToolStripButton.Text = "后退"
        Me.保存SToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '打印PToolStripButton
        '
        Me.打印PToolStripButton.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.打印PToolStripButton.Image = My.Resources.Resources.Forward
        Me.打印PToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.打印PToolStripButton.Name = "打印PToolStripButton"
        Me.打印PToolStripButton.Size = New System.Drawing.Size(75, 36)
        Me.打印PToolStripButton.Text = "前进"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 39)
        '
        '帮助LToolStripButton
        '
        Me.帮助LToolStripButton.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.帮助LToolStripButton.Image = CType(resources.GetObject("帮助LToolStripButton.Image"), System.Drawing.Image)
        Me.帮助LToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.帮助LToolStripButton.Name = "帮助LToolStripButton"
        Me.帮助LToolStripButton.Size = New System.Drawing.Size(75, 36)
        Me.帮助LToolStripButton.Text = "更新"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.URL_gjs, Me.url_gds, Me.url_cz, Me.url_hg})
        Me.ToolStripSplitButton1.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.Internet_Explorer
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(117, 36)
        Me.ToolStripSplitButton1.Text = "税务网站"
        '
        'URL_gjs
        '
        Me.URL_gjs.Name = "URL_gjs"
        Me.URL_gjs.Size = New System.Drawing.Size(243, 24)
        Me.URL_gjs.Text = "国家税务总局"
        '
        'url_gds
        '
        Me.url_gds.Name = "url_gds"
        Me.url_gds.Size = New System.Drawing.Size(243, 24)
        Me.url_gds.Text = "广东省国家税务局"
        '
        'url_cz
        '
        Me.url_cz.Name = "url_cz"
        Me.url_cz.Size = New System.Drawing.Size(243, 24)
        Me.url_cz.Text = "中华人民共和国财政部"
        '
        'url_hg
        '
        Me.url_hg.Name = "url_hg"
        Me.url_hg.Size = New System.Drawing.Size(243, 24)
        Me.url_hg.Text = "中华人民共和国海关总署"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.ToolStripSplitButton2.Image = My.Resources.Resources.Book
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(75, 36)
        Me.ToolStripSplitButton2.Text = "帮助"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.ToolStripButton1.Image = My.Resources.Resources.Shell32_105
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(75, 36)
        Me.ToolStripButton1.Text = "注册"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(1, 1)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(6)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(715, 390)
        Me.WebBrowser1.TabIndex = 18
        Me.WebBrowser1.Url = New System.Uri("http://v3.lawportal.example/index.html", System.UriKind.Absolute)
        '
        'Panel_M_2
        '
        Me.Panel_M_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_M_2.Controls.Add(Me.DataGridView1)
        Me.Panel_M_2.Controls.Add(Me.Splitter1)
        Me.Panel_M_2.Controls.Add(Me.Panel_M_2_1)
        Me.Panel_M_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_M_2.Location = New System.Drawing.Point(0, 0)
        Me.Panel_M_2.Name = "Panel_M_2"
        Me.Panel_M_2.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel_M_2.Size = New System.Drawing.Size(719, 394)
        Me.Panel_M_2.TabIndex = 20
        Me.Panel_M_2.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.mark
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(1, 136)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(715, 255)
        Me.DataGridView1.TabIndex = 1
        '
        'mark
        '
        Me.mark.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.setmark, Me.remark})
        Me.mark.Name = "mark"
        Me.mark.Size = New System.Drawing.Size(125, 48)
        '
        'setmark
        '
        Me.setmark.Name = "setmark"
        Me.setmark.Size = New System.Drawing.Size(124, 22)
        Me.setmark.Text = "收藏税法"
        '
        'remark
        '
        Me.remark.Name = "remark"
        Me.remark.Size = New System.Drawing.Size(124, 22)
        Me.remark.Text = "取消收藏"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(1, 134)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(715, 2)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'Panel_M_2_1
        '
        Me.Panel_M_2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_M_2_1.Controls.Add(Me.Panel8)
        Me.Panel_M_2_1.Controls.Add(Me.Panel10)
        Me.Panel_M_2_1.Controls.Add(Me.Panel9)
        Me.Panel_M_2_1.Controls.Add(Me.Panel7)
        Me.Panel_M_2_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_M_2_1.Location = New System.Drawing.Point(1, 1)
        Me.Panel_M_2_1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_M_2_1.Name = "Panel_M_2_1"
        Me.Panel_M_2_1.Size = New System.Drawing.Size(715, 133)
        Me.Panel_M_2_1.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 54)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(713, 77)
        Me.Panel8.TabIndex = 1
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Silver
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 53)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(713, 1)
        Me.Panel10.TabIndex = 3
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.DateTimePicker2)
        Me.Panel9.Controls.Add(Me.DateTimePicker1)
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 26)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(713, 27)
        Me.Panel9.TabIndex = 2
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(232, 3)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(121, 21)
        Me.DateTimePicker2.TabIndex = 2
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(86, 3)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(121, 21)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "发文日期："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(210, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 17)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "至"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.Controls.Add(Me.Button10)
        Me.Panel7.Controls.Add(Me.CheckBox2)
        Me.Panel7.Controls.Add(Me.CheckBox1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(713, 26)
        Me.Panel7.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = My.Resources.Resources.Search1
        Me.Button10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button10.Location = New System.Drawing.Point(633, 1)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "查询"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(71, 6)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "反选"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(17, 6)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "全选"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel_M_1
        '
        Me.Panel_M_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_M_1.Controls.Add(Me.Panel15)
        Me.Panel_M_1.Controls.Add(Me.Panel14)
        Me.Panel_M_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_M_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel_M_1.Name = "Panel_M_1"
        Me.Panel_M_1.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel_M_1.Size = New System.Drawing.Size(719, 394)
        Me.Panel_M_1.TabIndex = 3
        Me.Panel_M_1.Visible = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.ListView1)
        Me.Panel15.Controls.Add(Me.DataGridView2)
        Me.Panel15.Controls.Add(Me.Panel16)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(142, 1)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(574, 390)
        Me.Panel15.TabIndex = 2
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.Cfiles
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 43)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(574, 347)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "名称"
        Me.ColumnHeader1.Width = 290
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "文件数"
        Me.ColumnHeader2.Width = 49
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "类型"
        Me.ColumnHeader3.Width = 77
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "创建日期"
        Me.ColumnHeader4.Width = 122
        '
        'Cfiles
        '
        Me.Cfiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cback, Me.ccreate, Me.cdelete, Me.cfind, Me.copen_dir, Me.ToolStripMenuItem2, Me.cadd_file, Me.cdele_file, Me.cmove_file})
        Me.Cfiles.Name = "Cfiles"
        Me.Cfiles.Size = New System.Drawing.Size(185, 186)
        '
        'cback
        '
        Me.cback.Name = "cback"
        Me.cback.Size = New System.Drawing.Size(184, 22)
        Me.cback.Text = "回退到上级目录"
        '
        'ccreate
        '
        Me.ccreate.Name = "ccreate"
        Me.ccreate.Size = New System.Drawing.Size(184, 22)
        Me.ccreate.Text = "添加子目录"
        '
        'cdelete
        '
        Me.cdelete.Name = "cdelete"
        Me.cdelete.Size = New System.Drawing.Size(184, 22)
        Me.cdelete.Text = "删除文件夹"
        '
        'cfind
        '
        Me.cfind.Name = "cfind"
        Me.cfind.Size = New System.Drawing.Size(184, 22)
        Me.cfind.Text = "搜索文件夹"
        '
        'copen_dir
        '
        Me.copen_dir.Name = "copen_dir"
        Me.copen_dir.Size = New System.Drawing.Size(184, 22)
        Me.copen_dir.Text = "打开文件夹（外部）"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(181, 6)
        '
        'cadd_file
        '
        Me.cadd_file.Name = "cadd_file"
        Me.cadd_file.Size = New System.Drawing.Size(184, 22)
        Me.cadd_file.Text = "添加文件"
        '
        'cdele_file
        '
        Me.cdele_file.Name = "cdele_file"
        Me.cdele_file.Size = New System.Drawing.Size(184, 22)
        Me.cdele_file.Text = "删除文件"
        '
        'cmove_file
        '
        Me.cmove_file.Name = "cmove_file"
        Me.cmove_file.Size = New System.Drawing.Size(184, 22)
        Me.cmove_file.Text = "移动文件"
        '
        'DataGridView2
        '
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ContextMenuStrip = Me.Cfiles
        Me.DataGridView2.GridColor = System.Drawing.Color.White
        Me.DataGridView2.Location = New System.Drawing.Point(56, 200)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(342, 125)
        Me.DataGridView2.TabIndex = 1
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.SplitContainer1)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel16.Location = New System.Drawing.Point(0, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel16.Size = New System.Drawing.Size(574, 43)
        Me.Panel16.TabIndex = 2
        Me.Panel16.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.Silver
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadioButton2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadioButton1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button20)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox7)
        Me.SplitContainer1.Size = New System.Drawing.Size(568, 37)
        Me.SplitContainer1.SplitterDistance = 76
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "文件夹搜索"
        '
        'RadioButton2
        '
        Me.RadioButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(405, 7)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(50, 21)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "模糊"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(352, 7)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(50, 21)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "精确"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button20.BackgroundImage = My.Resources.Resources.Search
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button20.Image = My.Resources.Resources.Search1
        Me.Button20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button20.Location = New System.Drawing.Point(455, 5)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(29, 23)
        Me.Button20.TabIndex = 1
        Me.Button20.Text = " "
        Me.Button20.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button20.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox7.Location = New System.Drawing.Point(15, 6)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(330, 23)
        Me.TextBox7.TabIndex = 0
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Button18)
        Me.Panel14.Controls.Add(Me.Button17)
        Me.Panel14.Controls.Add(Me.Button16)
        Me.Panel14.Controls.Add(Me.Button15)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(1, 1)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(141, 390)
        Me.Panel14.TabIndex = 0
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.Button18.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button18.Image = My.Resources.Resources.Shell32_046
        Me.Button18.Location = New System.Drawing.Point(7, 193)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(120, 49)
        Me.Button18.TabIndex = 3
        Me.Button18.Text = "文件查询"
        Me.Button18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.Button17.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button17.Image = My.Resources.Resources.Shell32_1271
        Me.Button17.Location = New System.Drawing.Point(7, 139)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(120, 49)
        Me.Button17.TabIndex = 2
        Me.Button17.Text = "添加新文件"
        Me.Button17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.Button16.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button16.Image = My.Resources.Resources.Shell32_206
        Me.Button16.Location = New System.Drawing.Point(7, 85)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(120, 49)
        Me.Button16.TabIndex = 1
        Me.Button16.Text = "新建文件夹"
        Me.Button16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.Button15.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button15.Image = My.Resources.Resources.Shell32_020
        Me.Button15.Location = New System.Drawing.Point(7, 31)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(120, 49)
        Me.Button15.TabIndex = 0
        Me.Button15.Text = "已有文件夹"
        Me.Button15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Panel1_3
        '
        Me.Panel1_3.Controls.Add(Me.Panel1_3_2_right)
        Me.Panel1_3.Controls.Add(Me.Panel1_3_1)
        Me.Panel1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1_3.Location = New System.Drawing.Point(0, 114)
        Me.Panel1_3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1_3.Name = "Panel1_3"
        Me.Panel1_3.Size = New System.Drawing.Size(847, 505)
        Me.Panel1_3.TabIndex = 22
        '
        'Panel1_3_2_right
        '
        Me.Panel1_3_2_right.Controls.Add(Me.Panel1_3_2_1_top)
        Me.Panel1_3_2_right.Controls.Add(Me.Panel1_3_2_2_bottom)
        Me.Panel1_3_2_right.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1_3_2_right.Location = New System.Drawing.Point(128, 0)
        Me.Panel1_3_2_right.Name = "Panel1_3_2_right"
        Me.Panel1_3_2_right.Size = New System.Drawing.Size(719, 505)
        Me.Panel1_3_2_right.TabIndex = 17
        '
        'Panel1_3_2_1_top
        '
        Me.Panel1_3_2_1_top.Controls.Add(Me.Panel_M_3)
        Me.Panel1_3_2_1_top.Controls.Add(Me.Panel_M_1)
        Me.Panel1_3_2_1_top.Controls.Add(Me.Panel_M_2)
        Me.Panel1_3_2_1_top.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1_3_2_1_top.Location = New System.Drawing.Point(0, 0)
        Me.Panel1_3_2_1_top.Name = "Panel1_3_2_1_top"
        Me.Panel1_3_2_1_top.Size = New System.Drawing.Size(719, 394)
        Me.Panel1_3_2_1_top.TabIndex = 0
        '
        'Panel_M_3
        '
        Me.Panel_M_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_M_3.Controls.Add(Me.WebBrowser1)
        Me.Panel_M_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_M_3.ForeColor = System.Drawing.Color.Black
        Me.Panel_M_3.Location = New System.Drawing.Point(0, 0)
        Me.Panel_M_3.Name = "Panel_M_3"
        Me.Panel_M_3.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel_M_3.Size = New System.Drawing.Size(719, 394)
        Me.Panel_M_3.TabIndex = 21
        '
        'Panel1_3_2_2_bottom
        '
        Me.Panel1_3_2_2_bottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1_3_2_2_bottom.Controls.Add(Me.Label1)
        Me.Panel1_3_2_2_bottom.Controls.Add(Me.PictureBox1)
        Me.Panel1_3_2_2_bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1_3_2_2_bottom.Location = New System.Drawing.Point(0, 394)
        Me.Panel1_3_2_2_bottom.Name = "Panel1_3_2_2_bottom"
        Me.Panel1_3_2_2_bottom.Size = New System.Drawing.Size(719, 111)
        Me.Panel1_3_2_2_bottom.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(683, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "关闭"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(366, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(102, 106)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1_3_1
        '
        Me.Panel1_3_1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1_3_1.BackgroundImage = My.Resources.Resources.b2
        Me.Panel1_3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1_3_1.Controls.Add(Me.Panel13)
        Me.Panel1_3_1.Controls.Add(Me.Button13)
        Me.Panel1_3_1.Controls.Add(Me.Panel12)
        Me.Panel1_3_1.Controls.Add(Me.Button12)
        Me.Panel1_3_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1_3_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1_3_1.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel1_3_1.Name = "Panel1_3_1"
        Me.Panel1_3_1.Size = New System.Drawing.Size(128, 505)
        Me.Panel1_3_1.TabIndex = 16
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = My.Resources.Resources.b2
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Controls.Add(Me.Button25)
        Me.Panel13.Controls.Add(Me.Button24)
        Me.Panel13.Controls.Add(Me.Button23)
        Me.Panel13.Controls.Add(Me.Button3)
        Me.Panel13.Controls.Add(Me.Button1)
        Me.Panel13.Controls.Add(Me.Button21)
        Me.Panel13.Controls.Add(Me.Button14)
        Me.Panel13.Controls.Add(Me.Button11)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(0, 70)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(126, 433)
        Me.Panel13.TabIndex = 10
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button25.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button25.Image = My.Resources.Resources.Refresh32
        Me.Button25.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button25.Location = New System.Drawing.Point(5, 401)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(117, 49)
        Me.Button25.TabIndex = 13
        Me.Button25.Text = "资源引入"
        Me.Button25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button24.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button24.Image = My.Resources.Resources.MySpace32
        Me.Button24.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button24.Location = New System.Drawing.Point(5, 234)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(117, 49)
        Me.Button24.TabIndex = 12
        Me.Button24.Text = "地区分类"
        Me.Button24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button23.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button23.Image = My.Resources.Resources.MySpace32
        Me.Button23.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button23.Location = New System.Drawing.Point(5, 178)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(117, 49)
        Me.Button23.TabIndex = 11
        Me.Button23.Text = "税种分类"
        Me.Button23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button3.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button3.Image = My.Resources.Resources.Edit_Yes32
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(5, 346)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(117, 49)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "备忘录"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button1.Image = My.Resources.Resources.Users_Group32
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(5, 290)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 49)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "通讯录"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button21.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button21.Image = My.Resources.Resources.MySpace32
        Me.Button21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button21.Location = New System.Drawing.Point(5, 122)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(117, 49)
        Me.Button21.TabIndex = 8
        Me.Button21.Text = "行业分类"
        Me.Button21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button14.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button14.Image = My.Resources.Resources.Calender32
        Me.Button14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button14.Location = New System.Drawing.Point(5, 66)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(117, 49)
        Me.Button14.TabIndex = 7
        Me.Button14.Text = "日历"
        Me.Button14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button11.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button11.Image = My.Resources.Resources.jsq321
        Me.Button11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button11.Location = New System.Drawing.Point(5, 10)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(117, 49)
        Me.Button11.TabIndex = 6
        Me.Button11.Text = "计算器"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button13.Location = New System.Drawing.Point(0, 44)
        Me.Button13.Margin = New System.Windows.Forms.Padding(1)
        Me.Button13.Name = "Button13"
        Me.Button13.Padding = New System.Windows.Forms.Padding(1)
        Me.Button13.Size = New System.Drawing.Size(126, 26)
        Me.Button13.TabIndex = 9
        Me.Button13.Text = "常用工具"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = My.Resources.Resources.b2
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.Controls.Add(Me.Button19)
        Me.Panel12.Controls.Add(Me.Button22)
        Me.Panel12.Controls.Add(Me.Button2)
        Me.Panel12.Controls.Add(Me.Button4)
        Me.Panel12.Controls.Add(Me.Button5)
        Me.Panel12.Controls.Add(Me.Button6)
        Me.Panel12.Controls.Add(Me.Button9)
        Me.Panel12.Controls.Add(Me.Button7)
        Me.Panel12.Controls.Add(Me.Button8)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 26)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(126, 18)
        Me.Panel12.TabIndex = 8
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button19.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button19.Image = My.Resources.Resources.Favorite32
        Me.Button19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button19.Location = New System.Drawing.Point(5, 423)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(117, 49)
        Me.Button19.TabIndex = 8
        Me.Button19.Text = "我的收藏"
        Me.Button19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button22.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button22.Image = My.Resources.Resources.Upload32
        Me.Button22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button22.Location = New System.Drawing.Point(5, 371)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(117, 49)
        Me.Button22.TabIndex = 7
        Me.Button22.Text = "上传法规"
        Me.Button22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button2.Image = My.Resources.Resources.logo322
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(5, 319)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(117, 49)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "正坤动态"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button4.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button4.Image = My.Resources.Resources.Shell32_023
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(5, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(117, 49)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "税法搜索"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button5.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button5.Image = My.Resources.Resources.Document32
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(6, 59)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(117, 49)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "按税种查找"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button6.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button6.Image = My.Resources.Resources.Edit_Yes32
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(5, 111)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(117, 49)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "按行业查找"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button9.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button9.Image = My.Resources.Resources.Folder32
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button9.Location = New System.Drawing.Point(5, 267)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(117, 49)
        Me.Button9.TabIndex = 5
        Me.Button9.Text = "我的文件库"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button7.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button7.Image = My.Resources.Resources.Download32
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(5, 163)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(117, 49)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "最新税法"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button8.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button8.Image = My.Resources.Resources.Recycle_Bin_Full32
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.Location = New System.Drawing.Point(5, 215)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(117, 49)
        Me.Button8.TabIndex = 4
        Me.Button8.Text = "失效法库"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button12.Location = New System.Drawing.Point(0, 0)
        Me.Button12.Margin = New System.Windows.Forms.Padding(1)
        Me.Button12.Name = "Button12"
        Me.Button12.Padding = New System.Windows.Forms.Padding(1)
        Me.Button12.Size = New System.Drawing.Size(126, 26)
        Me.Button12.TabIndex = 7
        Me.Button12.Text = "税法查询"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Panel1_1
        '
        Me.Panel1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1_1.Controls.Add(Me.Panel2)
        Me.Panel1_1.Controls.Add(Me.Panel3)
        Me.Panel1_1.Controls.Add(Me.Panel1)
        Me.Panel1_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1_1.Name = "Panel1_1"
        Me.Panel1_1.Size = New System.Drawing.Size(847, 75)
        Me.Panel1_1.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.b3
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(226, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(621, 75)
        Me.Panel2.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(127, -1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(223, 90)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(223, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(3, 75)
        Me.Panel3.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.logo223_75
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Panel1.Size = New System.Drawing.Size(223, 75)
        Me.Panel1.TabIndex = 0
        '
        'Formmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(847, 641)
        Me.Controls.Add(Me.Panel1_3)
        Me.Controls.Add(Me.p1_2)
        Me.Controls.Add(Me.Panel1_1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Formmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "正坤税法库"
        Me.p1_2.ResumeLayout(False)
        Me.p1_2.PerformLayout()
        Me.Panel_M_2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mark.ResumeLayout(False)
        Me.Panel_M_2_1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel_M_1.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Cfiles.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel1_3.ResumeLayout(False)
        Me.Panel1_3_2_right.ResumeLayout(False)
        Me.Panel1_3_2_1_top.ResumeLayout(False)
        Me.Panel_M_3.ResumeLayout(False)
        Me.Panel1_3_2_2_bottom.ResumeLayout(False)
        Me.Panel1_3_2_2_bottom.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1_3_1.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel1_1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1_3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1_3_2_right As System.Windows.Forms.Panel
    Friend WithEvents Panel1_3_2_1_top As System.Windows.Forms.Panel
    Friend WithEvents Panel1_3_2_2_bottom As System.Windows.Forms.Panel
    Friend WithEvents Cfiles As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents url_hg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents setmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents remark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents memo As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents p1_2 As System.Windows.Forms.ToolStrip
    Friend WithEvents 新建NToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 帮助LToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel1_3_1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel1_1 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents 保存SToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 打印PToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents URL_gjs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents url_gds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents url_cz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_M_2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_M_2_1 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Panel_M_1 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
End Class
End Namespace
