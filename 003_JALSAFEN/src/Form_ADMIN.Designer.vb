Namespace JALSAFEN
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ADMIN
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ADMIN))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.p1_2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.新建NToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.保存SToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.打印PToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.帮助LToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.URL_gjs = New System.Windows.Forms.ToolStripMenuItem
        Me.url_gds = New System.Windows.Forms.ToolStripMenuItem
        Me.url_cz = New System.Windows.Forms.ToolStripMenuItem
        Me.url_hg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Panel_M_2 = New System.Windows.Forms.Panel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel_M_2_1 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Button10 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Panel1_3 = New System.Windows.Forms.Panel
        Me.Panel1_3_2_right = New System.Windows.Forms.Panel
        Me.Panel1_3_2_1_top = New System.Windows.Forms.Panel
        Me.Panel_M_3 = New System.Windows.Forms.Panel
        Me.Panel1_3_2_2_bottom = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1_3_1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Panel1_1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.StatusStrip1.SuspendLayout()
        Me.p1_2.SuspendLayout()
        Me.Panel_M_2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_M_2_1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1_3.SuspendLayout()
        Me.Panel1_3_2_right.SuspendLayout()
        Me.Panel1_3_2_1_top.SuspendLayout()
        Me.Panel_M_3.SuspendLayout()
        Me.Panel1_3_2_2_bottom.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1_3_1.SuspendLayout()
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
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 615)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(847, 26)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(130, 21)
        Me.ToolStripStatusLabel1.Text = "示例科技"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(220, 21)
        Me.ToolStripStatusLabel2.Text = "恒信财务税法库"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(182, 21)
        Me.ToolStripStatusLabel3.Spring = True
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.AutoSize = False
        Me.ToolStripStatusLabel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(300, 21)
        '
        'p1_2
        '
        Me.p1_2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.p1_2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator1, Me.新建NToolStripButton, Me.保存SToolStripButton, Me.打印PToolStripButton, Me.toolStripSeparator, Me.帮助LToolStripButton, Me.ToolStripSplitButton1, Me.ToolStripSplitButton2, Me.ToolStripButton1})
        Me.p1_2.Location = New System.Drawing.Point(0, 90)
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
        Me.ToolStripButton2.Size = New System.Drawing.Size(132, 36)
        Me.ToolStripButton2.Tag = "back"
        Me.ToolStripButton2.Text = "隐藏导航          "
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
        Me.ToolStripButton1.Image = My.Resources.Resources.Checked
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(105, 36)
        Me.ToolStripButton1.Text = "用户审核"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(1, 1)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(6)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(700, 371)
        Me.WebBrowser1.TabIndex = 18
        Me.WebBrowser1.Url = New System.Uri("http://v3.taxlib.example/index.html", System.UriKind.Absolute)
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
        Me.Panel_M_2.Size = New System.Drawing.Size(704, 375)
        Me.Panel_M_2.TabIndex = 20
        Me.Panel_M_2.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(1, 136)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(700, 236)
        Me.DataGridView1.TabIndex = 1
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(1, 134)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(700, 2)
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
        Me.Panel_M_2_1.Size = New System.Drawing.Size(700, 133)
        Me.Panel_M_2_1.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 54)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(698, 77)
        Me.Panel8.TabIndex = 1
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Silver
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 53)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(698, 1)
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
        Me.Panel9.Size = New System.Drawing.Size(698, 27)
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
        Me.Panel7.Size = New System.Drawing.Size(698, 26)
        Me.Panel7.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = My.Resources.Resources.Search1
        Me.Button10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button10.Location = New System.Drawing.Point(618, 1)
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
        'Panel1_3
        '
        Me.Panel1_3.Controls.Add(Me.Panel1_3_2_right)
        Me.Panel1_3.Controls.Add(Me.Panel1_3_1)
        Me.Panel1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1_3.Location = New System.Drawing.Point(0, 129)
        Me.Panel1_3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1_3.Name = "Panel1_3"
        Me.Panel1_3.Size = New System.Drawing.Size(847, 486)
        Me.Panel1_3.TabIndex = 22
        '
        'Panel1_3_2_right
        '
        Me.Panel1_3_2_right.Controls.Add(Me.Panel1_3_2_1_top)
        Me.Panel1_3_2_right.Controls.Add(Me.Panel1_3_2_2_bottom)
        Me.Panel1_3_2_right.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1_3_2_right.Location = New System.Drawing.Point(143, 0)
        Me.Panel1_3_2_right.Name = "Panel1_3_2_right"
        Me.Panel1_3_2_right.Size = New System.Drawing.Size(704, 486)
        Me.Panel1_3_2_right.TabIndex = 17
        '
        'Panel1_3_2_1_top
        '
        Me.Panel1_3_2_1_top.Controls.Add(Me.Panel_M_3)
        Me.Panel1_3_2_1_top.Controls.Add(Me.Panel_M_2)
        Me.Panel1_3_2_1_top.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1_3_2_1_top.Location = New System.Drawing.Point(0, 0)
        Me.Panel1_3_2_1_top.Name = "Panel1_3_2_1_top"
        Me.Panel1_3_2_1_top.Size = New System.Drawing.Size(704, 375)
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
        Me.Panel_M_3.Size = New System.Drawing.Size(704, 375)
        Me.Panel_M_3.TabIndex = 21
        '
        'Panel1_3_2_2_bottom
        '
        Me.Panel1_3_2_2_bottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1_3_2_2_bottom.Controls.Add(Me.Label1)
        Me.Panel1_3_2_2_bottom.Controls.Add(Me.PictureBox1)
        Me.Panel1_3_2_2_bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1_3_2_2_bottom.Location = New System.Drawing.Point(0, 375)
        Me.Panel1_3_2_2_bottom.Name = "Panel1_3_2_2_bottom"
        Me.Panel1_3_2_2_bottom.Size = New System.Drawing.Size(704, 111)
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
        Me.Label1.Location = New System.Drawing.Point(668, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "关闭"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(215, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(253, 110)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1_3_1
        '
        Me.Panel1_3_1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1_3_1.BackgroundImage = My.Resources.Resources.b2
        Me.Panel1_3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1_3_1.Controls.Add(Me.Panel12)
        Me.Panel1_3_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1_3_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1_3_1.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel1_3_1.Name = "Panel1_3_1"
        Me.Panel1_3_1.Size = New System.Drawing.Size(143, 486)
        Me.Panel1_3_1.TabIndex = 16
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button1.Image = My.Resources.Resources.Users_Group32
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(6, 277)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 49)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "恒信动态管理"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button21.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button21.Image = My.Resources.Resources.MySpace
        Me.Button21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button21.Location = New System.Drawing.Point(6, 223)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(129, 49)
        Me.Button21.TabIndex = 12
        Me.Button21.Text = "资源共享审核"
        Me.Button21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button14.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button14.Image = My.Resources.Resources.Calender32
        Me.Button14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button14.Location = New System.Drawing.Point(6, 169)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(129, 49)
        Me.Button14.TabIndex = 11
        Me.Button14.Text = "广告管理"
        Me.Button14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button11.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button11.Location = New System.Drawing.Point(6, 115)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(129, 49)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "用户审核"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = My.Resources.Resources.b2
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.Controls.Add(Me.Button1)
        Me.Panel12.Controls.Add(Me.Button4)
        Me.Panel12.Controls.Add(Me.Button21)
        Me.Panel12.Controls.Add(Me.Button8)
        Me.Panel12.Controls.Add(Me.Button14)
        Me.Panel12.Controls.Add(Me.Button11)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(141, 484)
        Me.Panel12.TabIndex = 8
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button4.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button4.Image = My.Resources.Resources.Search
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(6, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(129, 49)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "税法搜索"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button8.ForeColor = System.Drawing.Color.OrangeRed
        Me.Button8.Image = My.Resources.Resources.Recycle_Bin_Full
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.Location = New System.Drawing.Point(6, 61)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(129, 49)
        Me.Button8.TabIndex = 4
        Me.Button8.Text = "添加税法"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button8.UseVisualStyleBackColor = True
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
        Me.Panel1_1.Size = New System.Drawing.Size(847, 90)
        Me.Panel1_1.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.b3
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(271, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 90)
        Me.Panel2.TabIndex = 1
        '
        'PictureBox2
        '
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
        Me.Panel3.Location = New System.Drawing.Point(268, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(3, 90)
        Me.Panel3.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.logo
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Panel1.Size = New System.Drawing.Size(268, 90)
        Me.Panel1.TabIndex = 0
        '
        'Form_ADMIN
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
        Me.Name = "Form_ADMIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "恒信税法库-后台管理"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.p1_2.ResumeLayout(False)
        Me.p1_2.PerformLayout()
        Me.Panel_M_2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_M_2_1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel1_3.ResumeLayout(False)
        Me.Panel1_3_2_right.ResumeLayout(False)
        Me.Panel1_3_2_1_top.ResumeLayout(False)
        Me.Panel_M_3.ResumeLayout(False)
        Me.Panel1_3_2_2_bottom.ResumeLayout(False)
        Me.Panel1_3_2_2_bottom.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1_3_1.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel1_1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents Panel1_3_1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel1_1 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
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
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents url_hg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1_3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1_3_2_right As System.Windows.Forms.Panel
    Friend WithEvents Panel1_3_2_1_top As System.Windows.Forms.Panel
    Friend WithEvents Panel1_3_2_2_bottom As System.Windows.Forms.Panel
    Friend WithEvents Panel_M_3 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
End Class
End Namespace
