Partial Class Form1
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.雷达效果 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel监控状态 = New System.Windows.Forms.ToolStripStatusLabel
        Me.邮箱方式 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MailCountLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel硬盘号 = New System.Windows.Forms.ToolStripStatusLabel
        Me.底部进度条信息 = New System.Windows.Forms.ToolStripStatusLabel
        Me.底部进度条 = New System.Windows.Forms.ToolStripProgressBar
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.监控中心 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button_自定义病毒库 = New System.Windows.Forms.Button
        Me.ListBox过虑后缀 = New System.Windows.Forms.ListBox
        Me.ListBox_信任文件 = New System.Windows.Forms.ListBox
        Me.Button_信任文件 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox_软件皮肤 = New System.Windows.Forms.ComboBox
        Me.CheckBox改名保护 = New System.Windows.Forms.CheckBox
        Me.CheckBox木马特征 = New System.Windows.Forms.CheckBox
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser
        Me.雷达效果1 = New System.Windows.Forms.PictureBox
        Me.Button发送Email设置 = New System.Windows.Forms.Button
        Me.版本 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.添加信任ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.查看内容ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打开目录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.删除选中ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.Button监控后缀 = New System.Windows.Forms.Button
        Me.Button清空记录 = New System.Windows.Forms.Button
        Me.Button停止监控 = New System.Windows.Forms.Button
        Me.Button开始监控 = New System.Windows.Forms.Button
        Me.CheckBox开机运行 = New System.Windows.Forms.CheckBox
        Me.CheckBox包含子目录 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button清空目录 = New System.Windows.Forms.Button
        Me.Button删除选中 = New System.Windows.Forms.Button
        Me.ListBox监控目录 = New System.Windows.Forms.ListBox
        Me.ContextMenuStrip监控目录 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.Button添加目录 = New System.Windows.Forms.Button
        Me.软件公告 = New System.Windows.Forms.Label
        Me.监控日志中心 = New System.Windows.Forms.TabPage
        Me.SplitContainer_日志 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ListBox日志列表 = New System.Windows.Forms.ListBox
        Me.ComboBox_日志查看_事件 = New System.Windows.Forms.ComboBox
        Me.Button_日志查看_确定 = New System.Windows.Forms.Button
        Me.TextBox_日志查看_路径 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CheckBox_日志查看_可疑 = New System.Windows.Forms.CheckBox
        Me.DateTimePicker_日志查看日期 = New System.Windows.Forms.DateTimePicker
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ContextMenuStrip日志 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.添加信任ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TP网站木马查杀 = New System.Windows.Forms.TabPage
        Me.GB查杀实时情况 = New System.Windows.Forms.GroupBox
        Me.LB_查杀_发现木马 = New System.Windows.Forms.Label
        Me.CB_查杀_查找木马 = New System.Windows.Forms.CheckBox
        Me.LB_查杀_等待查杀 = New System.Windows.Forms.Label
        Me.LB_查杀_代查杀文件 = New System.Windows.Forms.ListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CB_查杀_替换木马 = New System.Windows.Forms.CheckBox
        Me.BT_查杀_开始查杀 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TB_查杀_替换内容 = New System.Windows.Forms.TextBox
        Me.LB_查杀_状况 = New System.Windows.Forms.Label
        Me.PB_查杀_查杀放大镜 = New System.Windows.Forms.PictureBox
        Me.GB_查杀_查杀结果 = New System.Windows.Forms.GroupBox
        Me.PB_查杀_进度 = New System.Windows.Forms.ProgressBar
        Me.LB_查杀_结果 = New System.Windows.Forms.ListBox
        Me.CMS_查杀_查看结果 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.TSM_查杀_查看内容右键 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_查杀_打开目录右键 = New System.Windows.Forms.ToolStripMenuItem
        Me.GB_查杀_木马内容 = New System.Windows.Forms.GroupBox
        Me.TB_查杀_木马内容 = New System.Windows.Forms.TextBox
        Me.GB_查杀_查杀文件类型 = New System.Windows.Forms.GroupBox
        Me.TB_查杀_文件类型 = New System.Windows.Forms.TextBox
        Me.GB查杀目录 = New System.Windows.Forms.GroupBox
        Me.BT_查杀_清空目录 = New System.Windows.Forms.Button
        Me.BT_查杀_添加目录 = New System.Windows.Forms.Button
        Me.LB_查杀_目录 = New System.Windows.Forms.ListBox
        Me.其它安全工具 = New System.Windows.Forms.TabPage
        Me.GroupBox_修改3389远程连接端口 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button_其它安全工具_确定修改3389 = New System.Windows.Forms.Button
        Me.ComboBox其它安全工具_定时重启服务器分 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBox其它安全工具_定时重启服务器时 = New System.Windows.Forms.ComboBox
        Me.TextBox_其它安全工具_3389端口 = New System.Windows.Forms.TextBox
        Me.CheckBox其它安全工具_定时重启系统 = New System.Windows.Forms.CheckBox
        Me.GroupBox_防止ASP加密的木马运行 = New System.Windows.Forms.GroupBox
        Me.CheckBox_关闭shellapplication = New System.Windows.Forms.CheckBox
        Me.CheckBox_关闭WscriptShell = New System.Windows.Forms.CheckBox
        Me.CheckBox防止SYN洪水攻击 = New System.Windows.Forms.CheckBox
        Me.CheckBox_防止ASP加密的木马运行 = New System.Windows.Forms.CheckBox
        Me.Button_其它安全工具_获取内存及CPU = New System.Windows.Forms.Button
        Me.GroupBoxCPU管理 = New System.Windows.Forms.GroupBox
        Me.LabelCPU管理 = New System.Windows.Forms.Label
        Me.ProgressBarCPU管理 = New System.Windows.Forms.ProgressBar
        Me.GroupBox内存管理 = New System.Windows.Forms.GroupBox
        Me.Label内存管理 = New System.Windows.Forms.Label
        Me.ProgressBar内存管理 = New System.Windows.Forms.ProgressBar
        Me.GroupBoxIIS管理 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBox_其它安全工具_定时重启iis分 = New System.Windows.Forms.ComboBox
        Me.ComboBox_其它安全工具_定时重启iis时 = New System.Windows.Forms.ComboBox
        Me.CheckBox_其它安全工具_定时重启iis = New System.Windows.Forms.CheckBox
        Me.Label_其它安全工具_IIS状态 = New System.Windows.Forms.Label
        Me.Button重启IIS = New System.Windows.Forms.Button
        Me.Button启动IIS = New System.Windows.Forms.Button
        Me.Button停止IIS = New System.Windows.Forms.Button
        Me.意见建议反馈 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.QQ = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox反馈内容 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.ContextMenuStrip_日志详细右键 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ToolStripMenuItem_复制 = New System.Windows.Forms.ToolStripMenuItem
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me._components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.显示窗口ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.添加目录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.开始监控ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.停止监控ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.监控设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.日志中心ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.关闭程序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer发送邮件 = New System.Windows.Forms.Timer(Me._components)
        Me.Timer每天时间 = New System.Windows.Forms.Timer(Me._components)
        Me.Timer定时检测版本 = New System.Windows.Forms.Timer(Me._components)
        Me.Timer木马特征 = New System.Windows.Forms.Timer(Me._components)
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine(CType(Me, System.ComponentModel.Component))
        Me.Timer打开日志 = New System.Windows.Forms.Timer(Me._components)
        Me.Timer每隔5分钟保全日志 = New System.Windows.Forms.Timer(Me._components)
        Me.Timer暂停软件 = New System.Windows.Forms.Timer(Me._components)
        Me.Timer开始查杀木马 = New System.Windows.Forms.Timer(Me._components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Timer_每分 = New System.Windows.Forms.Timer(Me._components)
        Me.日志_Button删除日志 = New System.Windows.Forms.Button
        Me.EventListView = New Form1.DoubleBufferListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23458))
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23478))
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23504))
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23520))
        Me.LogListView = New Form1.DoubleBufferListView
        Me.日志id = New System.Windows.Forms.ColumnHeader
        Me.日志_操作 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23538))
        Me.日志_路径 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23558))
        Me.日志_操作用户 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23584))
        Me.日志_时间 = New System.Windows.Forms.ColumnHeader(Lookups.MemoryHelper.DecodeString(23600))
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.监控中心.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.雷达效果1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip监控目录.SuspendLayout()
        Me.监控日志中心.SuspendLayout()
        Me.SplitContainer_日志.Panel1.SuspendLayout()
        Me.SplitContainer_日志.Panel2.SuspendLayout()
        Me.SplitContainer_日志.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip日志.SuspendLayout()
        Me.TP网站木马查杀.SuspendLayout()
        Me.GB查杀实时情况.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PB_查杀_查杀放大镜, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_查杀_查杀结果.SuspendLayout()
        Me.CMS_查杀_查看结果.SuspendLayout()
        Me.GB_查杀_木马内容.SuspendLayout()
        Me.GB_查杀_查杀文件类型.SuspendLayout()
        Me.GB查杀目录.SuspendLayout()
        Me.其它安全工具.SuspendLayout()
        Me.GroupBox_修改3389远程连接端口.SuspendLayout()
        Me.GroupBox_防止ASP加密的木马运行.SuspendLayout()
        Me.GroupBoxCPU管理.SuspendLayout()
        Me.GroupBox内存管理.SuspendLayout()
        Me.GroupBoxIIS管理.SuspendLayout()
        Me.意见建议反馈.SuspendLayout()
        Me.ContextMenuStrip_日志详细右键.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.雷达效果, Me.ToolStripStatusLabel监控状态, Me.邮箱方式, Me.ToolStripStatusLabel1, Me.MailCountLabel, Me.ToolStripStatusLabel硬盘号, Me.底部进度条信息, Me.底部进度条})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 528)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(930, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        '雷达效果
        '
        Me.雷达效果.Image = CType(resources.GetObject("雷达效果.Image"), System.Drawing.Image)
        Me.雷达效果.Name = "雷达效果"
        Me.雷达效果.Size = New System.Drawing.Size(16, 17)
        Me.雷达效果.Visible = False
        '
        'ToolStripStatusLabel监控状态
        '
        Me.ToolStripStatusLabel监控状态.Name = "ToolStripStatusLabel监控状态"
        Me.ToolStripStatusLabel监控状态.Size = New System.Drawing.Size(29, 17)
        Me.ToolStripStatusLabel监控状态.Text = "___"
        '
        '邮箱方式
        '
        Me.邮箱方式.Name = "邮箱方式"
        Me.邮箱方式.Size = New System.Drawing.Size(53, 17)
        Me.邮箱方式.Text = "___"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(227, 17)
        Me.ToolStripStatusLabel1.Text = "___"
        '
        'MailCountLabel
        '
        Me.MailCountLabel.Name = "gg"
        Me.MailCountLabel.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel硬盘号
        '
        Me.ToolStripStatusLabel硬盘号.Name = "ToolStripStatusLabel硬盘号"
        Me.ToolStripStatusLabel硬盘号.Size = New System.Drawing.Size(47, 17)
        Me.ToolStripStatusLabel硬盘号.Text = "硬盘号"
        Me.ToolStripStatusLabel硬盘号.ToolTipText = "电脑标识码"
        '
        '底部进度条信息
        '
        Me.底部进度条信息.Name = "底部进度条信息"
        Me.底部进度条信息.Size = New System.Drawing.Size(0, 17)
        Me.底部进度条信息.Visible = False
        '
        '底部进度条
        '
        Me.底部进度条.Name = "底部进度条"
        Me.底部进度条.Size = New System.Drawing.Size(100, 16)
        Me.底部进度条.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.监控中心)
        Me.TabControl1.Controls.Add(Me.监控日志中心)
        Me.TabControl1.Controls.Add(Me.TP网站木马查杀)
        Me.TabControl1.Controls.Add(Me.其它安全工具)
        Me.TabControl1.Controls.Add(Me.意见建议反馈)
        Me.TabControl1.ItemSize = New System.Drawing.Size(80, 25)
        Me.TabControl1.Location = New System.Drawing.Point(0, 1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(930, 524)
        Me.TabControl1.TabIndex = 3
        '
        '监控中心
        '
        Me.监控中心.Controls.Add(Me.GroupBox2)
        Me.监控中心.Controls.Add(Me.GroupBox1)
        Me.监控中心.Controls.Add(Me.软件公告)
        Me.监控中心.Location = New System.Drawing.Point(4, 29)
        Me.监控中心.Name = "监控中心"
        Me.监控中心.Padding = New System.Windows.Forms.Padding(3)
        Me.监控中心.Size = New System.Drawing.Size(922, 491)
        Me.监控中心.TabIndex = 0
        Me.监控中心.Text = "监控设置"
        Me.监控中心.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Button_自定义病毒库)
        Me.GroupBox2.Controls.Add(Me.ListBox过虑后缀)
        Me.GroupBox2.Controls.Add(Me.ListBox_信任文件)
        Me.GroupBox2.Controls.Add(Me.Button_信任文件)
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ComboBox_软件皮肤)
        Me.GroupBox2.Controls.Add(Me.CheckBox改名保护)
        Me.GroupBox2.Controls.Add(Me.CheckBox木马特征)
        Me.GroupBox2.Controls.Add(Me.WebBrowser2)
        Me.GroupBox2.Controls.Add(Me.雷达效果1)
        Me.GroupBox2.Controls.Add(Me.Button发送Email设置)
        Me.GroupBox2.Controls.Add(Me.版本)
        Me.GroupBox2.Controls.Add(Me.EventListView)
        Me.GroupBox2.Controls.Add(Me.Button监控后缀)
        Me.GroupBox2.Controls.Add(Me.Button清空记录)
        Me.GroupBox2.Controls.Add(Me.Button停止监控)
        Me.GroupBox2.Controls.Add(Me.Button开始监控)
        Me.GroupBox2.Controls.Add(Me.CheckBox开机运行)
        Me.GroupBox2.Controls.Add(Me.CheckBox包含子目录)
        Me.GroupBox2.Location = New System.Drawing.Point(236, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(678, 458)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "[renvonex]监控日志(本软件要保持开启才能生效)"
        '
        'Button_自定义病毒库
        '
        Me.Button_自定义病毒库.Location = New System.Drawing.Point(576, 15)
        Me.Button_自定义病毒库.Name = "Button_自定义病毒库"
        Me.Button_自定义病毒库.Size = New System.Drawing.Size(96, 23)
        Me.Button_自定义病毒库.TabIndex = 22
        Me.Button_自定义病毒库.Text = "自定义病毒库"
        Me.Button_自定义病毒库.UseVisualStyleBackColor = True
        '
        'ListBox过虑后缀
        '
        Me.ListBox过虑后缀.FormattingEnabled = True
        Me.ListBox过虑后缀.ItemHeight = 12
        Me.ListBox过虑后缀.Location = New System.Drawing.Point(302, 342)
        Me.ListBox过虑后缀.Name = "ListBox过虑后缀"
        Me.ListBox过虑后缀.Size = New System.Drawing.Size(120, 88)
        Me.ListBox过虑后缀.TabIndex = 21
        Me.ListBox过虑后缀.Visible = False
        '
        'ListBox_信任文件
        '
        Me.ListBox_信任文件.FormattingEnabled = True
        Me.ListBox_信任文件.ItemHeight = 12
        Me.ListBox_信任文件.Location = New System.Drawing.Point(429, 342)
        Me.ListBox_信任文件.Name = "ListBox_信任文件"
        Me.ListBox_信任文件.Size = New System.Drawing.Size(120, 88)
        Me.ListBox_信任文件.TabIndex = 3
        Me.ListBox_信任文件.Visible = False
        '
        'Button_信任文件
        '
        Me.Button_信任文件.Location = New System.Drawing.Point(476, 15)
        Me.Button_信任文件.Name = "Button_信任文件"
        Me.Button_信任文件.Size = New System.Drawing.Size(94, 23)
        Me.Button_信任文件.TabIndex = 20
        Me.Button_信任文件.Text = "添加队列情况"
        Me.Button_信任文件.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(313, 326)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 10)
        Me.ProgressBar1.TabIndex = 19
        Me.ProgressBar1.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(549, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "皮肤切换"
        '
        'ComboBox_软件皮肤
        '
        Me.ComboBox_软件皮肤.DropDownHeight = 206
        Me.ComboBox_软件皮肤.FormattingEnabled = True
        Me.ComboBox_软件皮肤.IntegralHeight = False
        Me.ComboBox_软件皮肤.Items.AddRange(New Object() {"Default", "BUOU32", "CAVE", "Calmness", "DeepA3", "DiamondBlue", "DigitalDarkness", "Liquid", "StreetFighter", "YBlue", "Default"})
        Me.ComboBox_软件皮肤.Location = New System.Drawing.Point(609, 41)
        Me.ComboBox_软件皮肤.Name = "ComboBox_软件皮肤"
        Me.ComboBox_软件皮肤.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_软件皮肤.TabIndex = 17
        '
        'CheckBox改名保护
        '
        Me.CheckBox改名保护.AutoSize = True
        Me.CheckBox改名保护.Location = New System.Drawing.Point(394, 45)
        Me.CheckBox改名保护.Name = "CheckBox改名保护"
        Me.CheckBox改名保护.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox改名保护.TabIndex = 16
        Me.CheckBox改名保护.Text = "改名保护[推荐使用]"
        Me.ToolTip1.SetToolTip(Me.CheckBox改名保护, "木马病毒利用修改后缀名来骗过杀毒软件,本功能可以处理此类漏洞,默认后缀名 .exe .com")
        Me.CheckBox改名保护.UseVisualStyleBackColor = True
        '
        'CheckBox木马特征
        '
        Me.CheckBox木马特征.AutoSize = True
        Me.CheckBox木马特征.Location = New System.Drawing.Point(236, 45)
        Me.CheckBox木马特征.Name = "CheckBox木马特征"
        Me.CheckBox木马特征.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox木马特征.TabIndex = 15
        Me.CheckBox木马特征.Text = "木马特征[推荐使用]"
        Me.ToolTip1.SetToolTip(Me.CheckBox木马特征, "对可疑的文件(即文本文件(包含htm html js文本文件))匹配木马特征库,匹配上了,则认为是木马,立刻删除,并且可以添加信任,默认不添加到恢复目录,掌握好此功能,必将提升你的运维水平[软件每隔1小时自动更新病毒特征库]")
        Me.CheckBox木马特征.UseVisualStyleBackColor = True
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(535, 367)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(99, 54)
        Me.WebBrowser2.TabIndex = 14
        Me.WebBrowser2.Visible = False
        '
        '雷达效果1
        '
        Me.雷达效果1.Image = CType(resources.GetObject("雷达效果1.Image"), System.Drawing.Image)
        Me.雷达效果1.Location = New System.Drawing.Point(7, 16)
        Me.雷达效果1.Name = "雷达效果1"
        Me.雷达效果1.Size = New System.Drawing.Size(25, 25)
        Me.雷达效果1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.雷达效果1.TabIndex = 2
        Me.雷达效果1.TabStop = False
        Me.雷达效果1.Visible = False
        '
        'Button发送Email设置
        '
        Me.Button发送Email设置.Location = New System.Drawing.Point(371, 16)
        Me.Button发送Email设置.Name = "Button发送Email设置"
        Me.Button发送Email设置.Size = New System.Drawing.Size(101, 23)
        Me.Button发送Email设置.TabIndex = 13
        Me.Button发送Email设置.Text = "信件[报告]设置"
        Me.Button发送Email设置.UseVisualStyleBackColor = True
        '
        '版本
        '
        Me.版本.AutoSize = True
        Me.版本.Location = New System.Drawing.Point(437, 324)
        Me.版本.Name = "版本"
        Me.版本.Size = New System.Drawing.Size(23, 12)
        Me.版本.TabIndex = 12
        Me.版本.Text = "版本"
        Me.版本.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加信任ToolStripMenuItem, Me.查看内容ToolStripMenuItem, Me.打开目录ToolStripMenuItem, Me.ToolStripMenuItem1, Me.删除选中ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(203, 98)
        '
        '添加信任ToolStripMenuItem
        '
        Me.添加信任ToolStripMenuItem.Image = CType(resources.GetObject("添加信任ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.添加信任ToolStripMenuItem.Name = "添加信任ToolStripMenuItem"
        Me.添加信任ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.添加信任ToolStripMenuItem.Text = "添加信任"
        '
        '查看内容ToolStripMenuItem
        '
        Me.查看内容ToolStripMenuItem.Image = CType(resources.GetObject("查看内容ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.查看内容ToolStripMenuItem.Name = "查看内容ToolStripMenuItem"
        Me.查看内容ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.查看内容ToolStripMenuItem.Text = "查看内容"
        '
        '打开目录ToolStripMenuItem
        '
        Me.打开目录ToolStripMenuItem.Image = CType(resources.GetObject("打开目录ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.打开目录ToolStripMenuItem.Name = "打开目录ToolStripMenuItem"
        Me.打开目录ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.打开目录ToolStripMenuItem.Text = "打开目录"
        Me.打开目录ToolStripMenuItem.ToolTipText = "选中的一行木马-打开其所在的目录"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(199, 6)
        '
        '删除选中ToolStripMenuItem
        '
        Me.删除选中ToolStripMenuItem.Image = CType(resources.GetObject("删除选中ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.删除选中ToolStripMenuItem.Name = "删除选中ToolStripMenuItem"
        Me.删除选中ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.删除选中ToolStripMenuItem.Text = "删除选中"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("iml.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "iis.gif")
        Me.ImageList1.Images.SetKeyName(1, "mydocuments.gif")
        Me.ImageList1.Images.SetKeyName(2, "bmp.gif")
        Me.ImageList1.Images.SetKeyName(3, "csv.gif")
        Me.ImageList1.Images.SetKeyName(4, "doc.gif")
        Me.ImageList1.Images.SetKeyName(5, "gif.gif")
        Me.ImageList1.Images.SetKeyName(6, "htm.gif")
        Me.ImageList1.Images.SetKeyName(7, "html.gif")
        Me.ImageList1.Images.SetKeyName(8, "jpg.gif")
        Me.ImageList1.Images.SetKeyName(9, "png.gif")
        Me.ImageList1.Images.SetKeyName(10, "jpeg.gif")
        Me.ImageList1.Images.SetKeyName(11, "pdf.gif")
        Me.ImageList1.Images.SetKeyName(12, "sql.gif")
        Me.ImageList1.Images.SetKeyName(13, "tg.gif")
        Me.ImageList1.Images.SetKeyName(14, "txt.gif")
        Me.ImageList1.Images.SetKeyName(15, "xls.gif")
        Me.ImageList1.Images.SetKeyName(16, "reg.gif")
        Me.ImageList1.Images.SetKeyName(17, "shtml.gif")
        Me.ImageList1.Images.SetKeyName(18, "ht.gif")
        Me.ImageList1.Images.SetKeyName(19, "htt.gif")
        Me.ImageList1.Images.SetKeyName(20, "ucss.gif")
        Me.ImageList1.Images.SetKeyName(21, "xml.gif")
        Me.ImageList1.Images.SetKeyName(22, "swf.gif")
        Me.ImageList1.Images.SetKeyName(23, "rar.gif")
        Me.ImageList1.Images.SetKeyName(24, "zip.gif")
        Me.ImageList1.Images.SetKeyName(25, "rm.gif")
        Me.ImageList1.Images.SetKeyName(26, "mp3.gif")
        Me.ImageList1.Images.SetKeyName(27, "mp4.gif")
        Me.ImageList1.Images.SetKeyName(28, "asp.gif")
        Me.ImageList1.Images.SetKeyName(29, "aspx.gif")
        Me.ImageList1.Images.SetKeyName(30, "php.gif")
        Me.ImageList1.Images.SetKeyName(31, "php3.gif")
        Me.ImageList1.Images.SetKeyName(32, "php4.gif")
        Me.ImageList1.Images.SetKeyName(33, "php5.gif")
        Me.ImageList1.Images.SetKeyName(34, "phtml.gif")
        Me.ImageList1.Images.SetKeyName(35, "ini.gif")
        Me.ImageList1.Images.SetKeyName(36, "log.gif")
        Me.ImageList1.Images.SetKeyName(37, "bat.gif")
        '
        'Button监控后缀
        '
        Me.Button监控后缀.Location = New System.Drawing.Point(287, 16)
        Me.Button监控后缀.Name = "Button监控后缀"
        Me.Button监控后缀.Size = New System.Drawing.Size(81, 23)
        Me.Button监控后缀.TabIndex = 5
        Me.Button监控后缀.Text = "监控后缀"
        Me.Button监控后缀.UseVisualStyleBackColor = True
        '
        'Button清空记录
        '
        Me.Button清空记录.Location = New System.Drawing.Point(208, 16)
        Me.Button清空记录.Name = "Button清空记录"
        Me.Button清空记录.Size = New System.Drawing.Size(75, 23)
        Me.Button清空记录.TabIndex = 4
        Me.Button清空记录.Text = "清空记录"
        Me.Button清空记录.UseVisualStyleBackColor = True
        '
        'Button停止监控
        '
        Me.Button停止监控.Enabled = False
        Me.Button停止监控.Location = New System.Drawing.Point(131, 16)
        Me.Button停止监控.Name = "Button停止监控"
        Me.Button停止监控.Size = New System.Drawing.Size(75, 23)
        Me.Button停止监控.TabIndex = 3
        Me.Button停止监控.Text = "停止监控"
        Me.Button停止监控.UseVisualStyleBackColor = True
        '
        'Button开始监控
        '
        Me.Button开始监控.Location = New System.Drawing.Point(53, 16)
        Me.Button开始监控.Name = "Button开始监控"
        Me.Button开始监控.Size = New System.Drawing.Size(75, 23)
        Me.Button开始监控.TabIndex = 2
        Me.Button开始监控.Text = "开始监控"
        Me.Button开始监控.UseVisualStyleBackColor = True
        '
        'CheckBox开机运行
        '
        Me.CheckBox开机运行.AutoSize = True
        Me.CheckBox开机运行.Location = New System.Drawing.Point(150, 45)
        Me.CheckBox开机运行.Name = "CheckBox开机运行"
        Me.CheckBox开机运行.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox开机运行.TabIndex = 1
        Me.CheckBox开机运行.Text = "开机运行"
        Me.CheckBox开机运行.UseVisualStyleBackColor = True
        '
        'CheckBox包含子目录
        '
        Me.CheckBox包含子目录.AutoSize = True
        Me.CheckBox包含子目录.Location = New System.Drawing.Point(52, 45)
        Me.CheckBox包含子目录.Name = "CheckBox包含子目录"
        Me.CheckBox包含子目录.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox包含子目录.TabIndex = 0
        Me.CheckBox包含子目录.Text = "包含子目录"
        Me.CheckBox包含子目录.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button清空目录)
        Me.GroupBox1.Controls.Add(Me.Button删除选中)
        Me.GroupBox1.Controls.Add(Me.ListBox监控目录)
        Me.GroupBox1.Controls.Add(Me.Button添加目录)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(222, 458)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "[renvonex]监控目录"
        '
        'Button清空目录
        '
        Me.Button清空目录.Location = New System.Drawing.Point(146, 20)
        Me.Button清空目录.Name = "Button清空目录"
        Me.Button清空目录.Size = New System.Drawing.Size(68, 23)
        Me.Button清空目录.TabIndex = 3
        Me.Button清空目录.Text = "清空目录"
        Me.Button清空目录.UseVisualStyleBackColor = True
        '
        'Button删除选中
        '
        Me.Button删除选中.Location = New System.Drawing.Point(75, 20)
        Me.Button删除选中.Name = "Button删除选中"
        Me.Button删除选中.Size = New System.Drawing.Size(68, 23)
        Me.Button删除选中.TabIndex = 2
        Me.Button删除选中.Text = "删除选中"
        Me.Button删除选中.UseVisualStyleBackColor = True
        '
        'ListBox监控目录
        '
        Me.ListBox监控目录.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListBox监控目录.ContextMenuStrip = Me.ContextMenuStrip监控目录
        Me.ListBox监控目录.FormattingEnabled = True
        Me.ListBox监控目录.HorizontalScrollbar = True
        Me.ListBox监控目录.ItemHeight = 12
        Me.ListBox监控目录.Location = New System.Drawing.Point(4, 49)
        Me.ListBox监控目录.Name = "ListBox监控目录"
        Me.ListBox监控目录.Size = New System.Drawing.Size(210, 400)
        Me.ListBox监控目录.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ListBox监控目录, "双击可以删除目录")
        '
        'ContextMenuStrip监控目录
        '
        Me.ContextMenuStrip监控目录.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5})
        Me.ContextMenuStrip监控目录.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip监控目录.Size = New System.Drawing.Size(119, 48)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem4.Text = "删除目录"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem5.Text = "清空目录"
        '
        'Button添加目录
        '
        Me.Button添加目录.Location = New System.Drawing.Point(4, 20)
        Me.Button添加目录.Name = "Button添加目录"
        Me.Button添加目录.Size = New System.Drawing.Size(68, 23)
        Me.Button添加目录.TabIndex = 0
        Me.Button添加目录.Text = "添加目录"
        Me.Button添加目录.UseVisualStyleBackColor = True
        '
        '软件公告
        '
        Me.软件公告.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.软件公告.AutoSize = True
        Me.软件公告.Location = New System.Drawing.Point(11, 470)
        Me.软件公告.Name = "软件公告"
        Me.软件公告.Size = New System.Drawing.Size(29, 12)
        Me.软件公告.TabIndex = 2
        Me.软件公告.Text = "公告"
        '
        '监控日志中心
        '
        Me.监控日志中心.Controls.Add(Me.SplitContainer_日志)
        Me.监控日志中心.Location = New System.Drawing.Point(4, 29)
        Me.监控日志中心.Name = "监控日志中心"
        Me.监控日志中心.Padding = New System.Windows.Forms.Padding(3)
        Me.监控日志中心.Size = New System.Drawing.Size(922, 491)
        Me.监控日志中心.TabIndex = 1
        Me.监控日志中心.Text = "日志中心"
        Me.监控日志中心.UseVisualStyleBackColor = True
        '
        'SplitContainer_日志
        '
        Me.SplitContainer_日志.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_日志.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer_日志.Name = "SplitContainer_日志"
        '
        'SplitContainer_日志.Panel1
        '
        Me.SplitContainer_日志.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer_日志.Panel1MinSize = 150
        '
        'SplitContainer_日志.Panel2
        '
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.日志_Button删除日志)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.ComboBox_日志查看_事件)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.Button_日志查看_确定)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.TextBox_日志查看_路径)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.CheckBox_日志查看_可疑)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.DateTimePicker_日志查看日期)
        Me.SplitContainer_日志.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer_日志.Size = New System.Drawing.Size(916, 485)
        Me.SplitContainer_日志.SplitterDistance = 150
        Me.SplitContainer_日志.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.ListBox日志列表)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(141, 489)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "[renvonex]日志列表"
        '
        'ListBox日志列表
        '
        Me.ListBox日志列表.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox日志列表.FormattingEnabled = True
        Me.ListBox日志列表.ItemHeight = 12
        Me.ListBox日志列表.Location = New System.Drawing.Point(6, 20)
        Me.ListBox日志列表.Name = "ListBox日志列表"
        Me.ListBox日志列表.Size = New System.Drawing.Size(129, 460)
        Me.ListBox日志列表.TabIndex = 0
        '
        'ComboBox_日志查看_事件
        '
        Me.ComboBox_日志查看_事件.FormattingEnabled = True
        Me.ComboBox_日志查看_事件.Items.AddRange(New Object() {"全部事件", "添加", "删除", "更改", "改名"})
        Me.ComboBox_日志查看_事件.Location = New System.Drawing.Point(205, 12)
        Me.ComboBox_日志查看_事件.Name = "ComboBox_日志查看_事件"
        Me.ComboBox_日志查看_事件.Size = New System.Drawing.Size(90, 20)
        Me.ComboBox_日志查看_事件.TabIndex = 12
        '
        'Button_日志查看_确定
        '
        Me.Button_日志查看_确定.Location = New System.Drawing.Point(607, 10)
        Me.Button_日志查看_确定.Name = "Button_日志查看_确定"
        Me.Button_日志查看_确定.Size = New System.Drawing.Size(75, 23)
        Me.Button_日志查看_确定.TabIndex = 11
        Me.Button_日志查看_确定.Text = "确定"
        Me.Button_日志查看_确定.UseVisualStyleBackColor = True
        '
        'TextBox_日志查看_路径
        '
        Me.TextBox_日志查看_路径.Location = New System.Drawing.Point(390, 11)
        Me.TextBox_日志查看_路径.Name = "TextBox_日志查看_路径"
        Me.TextBox_日志查看_路径.Size = New System.Drawing.Size(211, 21)
        Me.TextBox_日志查看_路径.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.TextBox_日志查看_路径, "输入一个关键词将在检索所有记录!")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(354, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "关键词"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "查看日期："
        '
        'CheckBox_日志查看_可疑
        '
        Me.CheckBox_日志查看_可疑.AutoSize = True
        Me.CheckBox_日志查看_可疑.Location = New System.Drawing.Point(301, 13)
        Me.CheckBox_日志查看_可疑.Name = "CheckBox_日志查看_可疑"
        Me.CheckBox_日志查看_可疑.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox_日志查看_可疑.TabIndex = 7
        Me.CheckBox_日志查看_可疑.Text = "可疑"
        Me.CheckBox_日志查看_可疑.UseVisualStyleBackColor = True
        '
        'DateTimePicker_日志查看日期
        '
        Me.DateTimePicker_日志查看日期.Checked = False
        Me.DateTimePicker_日志查看日期.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker_日志查看日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_日志查看日期.Location = New System.Drawing.Point(69, 11)
        Me.DateTimePicker_日志查看日期.Name = "DateTimePicker_日志查看日期"
        Me.DateTimePicker_日志查看日期.ShowCheckBox = True
        Me.DateTimePicker_日志查看日期.Size = New System.Drawing.Size(130, 21)
        Me.DateTimePicker_日志查看日期.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.DateTimePicker_日志查看日期, "选择哪天,当把对号点掉的时候,代表所有日期")
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.LogListView)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 42)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(755, 441)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "[renvonex]日志查看器"
        '
        'ContextMenuStrip日志
        '
        Me.ContextMenuStrip日志.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加信任ToolStripMenuItem1, Me.ToolStripMenuItem8, Me.ToolStripMenuItem7, Me.ToolStripSeparator1, Me.ToolStripMenuItem6})
        Me.ContextMenuStrip日志.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip日志.Size = New System.Drawing.Size(203, 98)
        '
        '添加信任ToolStripMenuItem1
        '
        Me.添加信任ToolStripMenuItem1.Image = CType(resources.GetObject("添加信任ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.添加信任ToolStripMenuItem1.Name = "添加信任ToolStripMenuItem1"
        Me.添加信任ToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.添加信任ToolStripMenuItem1.Text = "添加信任"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem8.Text = "查看内容"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem7.Text = "打开目录"
        Me.ToolStripMenuItem7.ToolTipText = "选中的一行木马-打开其所在的目录"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem6.Text = "删除选中"
        '
        'TP网站木马查杀
        '
        Me.TP网站木马查杀.Controls.Add(Me.GB查杀实时情况)
        Me.TP网站木马查杀.Controls.Add(Me.GB查杀目录)
        Me.TP网站木马查杀.Location = New System.Drawing.Point(4, 29)
        Me.TP网站木马查杀.Name = "TP网站木马查杀"
        Me.TP网站木马查杀.Padding = New System.Windows.Forms.Padding(3)
        Me.TP网站木马查杀.Size = New System.Drawing.Size(922, 491)
        Me.TP网站木马查杀.TabIndex = 4
        Me.TP网站木马查杀.Text = "查杀木马"
        Me.ToolTip1.SetToolTip(Me.TP网站木马查杀, "主动查杀恶意木马,支持各大网站程序,安全性自己把握")
        Me.TP网站木马查杀.ToolTipText = "主动查杀恶意木马,支持各大网站程序,安全性自己把握"
        Me.TP网站木马查杀.UseVisualStyleBackColor = True
        '
        'GB查杀实时情况
        '
        Me.GB查杀实时情况.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GB查杀实时情况.Controls.Add(Me.LB_查杀_发现木马)
        Me.GB查杀实时情况.Controls.Add(Me.CB_查杀_查找木马)
        Me.GB查杀实时情况.Controls.Add(Me.LB_查杀_等待查杀)
        Me.GB查杀实时情况.Controls.Add(Me.LB_查杀_代查杀文件)
        Me.GB查杀实时情况.Controls.Add(Me.Label6)
        Me.GB查杀实时情况.Controls.Add(Me.CB_查杀_替换木马)
        Me.GB查杀实时情况.Controls.Add(Me.BT_查杀_开始查杀)
        Me.GB查杀实时情况.Controls.Add(Me.GroupBox5)
        Me.GB查杀实时情况.Controls.Add(Me.LB_查杀_状况)
        Me.GB查杀实时情况.Controls.Add(Me.PB_查杀_查杀放大镜)
        Me.GB查杀实时情况.Controls.Add(Me.GB_查杀_查杀结果)
        Me.GB查杀实时情况.Controls.Add(Me.GB_查杀_木马内容)
        Me.GB查杀实时情况.Controls.Add(Me.GB_查杀_查杀文件类型)
        Me.GB查杀实时情况.Location = New System.Drawing.Point(238, 6)
        Me.GB查杀实时情况.Name = "GB查杀实时情况"
        Me.GB查杀实时情况.Size = New System.Drawing.Size(678, 479)
        Me.GB查杀实时情况.TabIndex = 1
        Me.GB查杀实时情况.TabStop = False
        Me.GB查杀实时情况.Text = "[renvonex]网站木马实时查杀情况"
        '
        'LB_查杀_发现木马
        '
        Me.LB_查杀_发现木马.AutoSize = True
        Me.LB_查杀_发现木马.ForeColor = System.Drawing.Color.Red
        Me.LB_查杀_发现木马.Location = New System.Drawing.Point(393, 324)
        Me.LB_查杀_发现木马.Name = "LB_查杀_发现木马"
        Me.LB_查杀_发现木马.Size = New System.Drawing.Size(41, 12)
        Me.LB_查杀_发现木马.TabIndex = 13
        Me.LB_查杀_发现木马.Text = "已清除"
        Me.LB_查杀_发现木马.Visible = False
        '
        'CB_查杀_查找木马
        '
        Me.CB_查杀_查找木马.AutoSize = True
        Me.CB_查杀_查找木马.Checked = True
        Me.CB_查杀_查找木马.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_查杀_查找木马.Location = New System.Drawing.Point(8, 276)
        Me.CB_查杀_查找木马.Name = "CB_查杀_查找木马"
        Me.CB_查杀_查找木马.Size = New System.Drawing.Size(72, 16)
        Me.CB_查杀_查找木马.TabIndex = 12
        Me.CB_查杀_查找木马.Text = "查找木马"
        Me.CB_查杀_查找木马.UseVisualStyleBackColor = True
        '
        'LB_查杀_等待查杀
        '
        Me.LB_查杀_等待查杀.AutoSize = True
        Me.LB_查杀_等待查杀.Location = New System.Drawing.Point(53, 324)
        Me.LB_查杀_等待查杀.Name = "LB_查杀_等待查杀"
        Me.LB_查杀_等待查杀.Size = New System.Drawing.Size(59, 12)
        Me.LB_查杀_等待查杀.TabIndex = 10
        Me.LB_查杀_等待查杀.Text = "等待查杀"
        Me.LB_查杀_等待查杀.Visible = False
        '
        'LB_查杀_代查杀文件
        '
        Me.LB_查杀_代查杀文件.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LB_查杀_代查杀文件.FormattingEnabled = True
        Me.LB_查杀_代查杀文件.ItemHeight = 12
        Me.LB_查杀_代查杀文件.Location = New System.Drawing.Point(482, 274)
        Me.LB_查杀_代查杀文件.Name = "LB_查杀_代查杀文件"
        Me.LB_查杀_代查杀文件.Size = New System.Drawing.Size(114, 24)
        Me.LB_查杀_代查杀文件.TabIndex = 3
        Me.LB_查杀_代查杀文件.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(306, 276)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "单次最多查杀200个"
        '
        'CB_查杀_替换木马
        '
        Me.CB_查杀_替换木马.AutoSize = True
        Me.CB_查杀_替换木马.Location = New System.Drawing.Point(91, 277)
        Me.CB_查杀_替换木马.Name = "CB_查杀_替换木马"
        Me.CB_查杀_替换木马.Size = New System.Drawing.Size(72, 16)
        Me.CB_查杀_替换木马.TabIndex = 8
        Me.CB_查杀_替换木马.Text = "替换木马"
        Me.CB_查杀_替换木马.UseVisualStyleBackColor = True
        '
        'BT_查杀_开始查杀
        '
        Me.BT_查杀_开始查杀.Location = New System.Drawing.Point(166, 272)
        Me.BT_查杀_开始查杀.Name = "BT_查杀_开始查杀"
        Me.BT_查杀_开始查杀.Size = New System.Drawing.Size(127, 23)
        Me.BT_查杀_开始查杀.TabIndex = 1
        Me.BT_查杀_开始查杀.Text = "开始查杀"
        Me.ToolTip1.SetToolTip(Me.BT_查杀_开始查杀, "清理功能是以目录标准来判断的,如果自设立程序有修改管理员密码功能,则同样会对其修改,如果不想要修改,则把相应的特征码添加进替换内容即可.")
        Me.BT_查杀_开始查杀.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.TB_查杀_替换内容)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 182)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(666, 85)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "[renvonex]木马的替换内容"
        '
        'TB_查杀_替换内容
        '
        Me.TB_查杀_替换内容.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_查杀_替换内容.Location = New System.Drawing.Point(6, 20)
        Me.TB_查杀_替换内容.Multiline = True
        Me.TB_查杀_替换内容.Name = "TB_查杀_替换内容"
        Me.TB_查杀_替换内容.Size = New System.Drawing.Size(654, 59)
        Me.TB_查杀_替换内容.TabIndex = 0
        '
        'LB_查杀_状况
        '
        Me.LB_查杀_状况.AutoSize = True
        Me.LB_查杀_状况.Location = New System.Drawing.Point(53, 304)
        Me.LB_查杀_状况.Name = "LB_查杀_状况"
        Me.LB_查杀_状况.Size = New System.Drawing.Size(83, 12)
        Me.LB_查杀_状况.TabIndex = 5
        Me.LB_查杀_状况.Text = "比如:文件名"
        Me.LB_查杀_状况.Visible = False
        '
        'PB_查杀_查杀放大镜
        '
        Me.PB_查杀_查杀放大镜.Image = CType(resources.GetObject("PB_查杀_查杀放大镜.Image"), System.Drawing.Image)
        Me.PB_查杀_查杀放大镜.Location = New System.Drawing.Point(9, 304)
        Me.PB_查杀_查杀放大镜.Name = "PB_查杀_查杀放大镜"
        Me.PB_查杀_查杀放大镜.Size = New System.Drawing.Size(33, 27)
        Me.PB_查杀_查杀放大镜.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_查杀_查杀放大镜.TabIndex = 2
        Me.PB_查杀_查杀放大镜.TabStop = False
        Me.PB_查杀_查杀放大镜.Visible = False
        '
        'GB_查杀_查杀结果
        '
        Me.GB_查杀_查杀结果.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_查杀_查杀结果.Controls.Add(Me.PB_查杀_进度)
        Me.GB_查杀_查杀结果.Controls.Add(Me.LB_查杀_结果)
        Me.GB_查杀_查杀结果.Location = New System.Drawing.Point(6, 343)
        Me.GB_查杀_查杀结果.Name = "GB_查杀_查杀结果"
        Me.GB_查杀_查杀结果.Size = New System.Drawing.Size(666, 130)
        Me.GB_查杀_查杀结果.TabIndex = 4
        Me.GB_查杀_查杀结果.TabStop = False
        Me.GB_查杀_查杀结果.Text = "[renvonex]查杀结果"
        '
        'PB_查杀_进度
        '
        Me.PB_查杀_进度.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_查杀_进度.Location = New System.Drawing.Point(98, 4)
        Me.PB_查杀_进度.Name = "PB_查杀_进度"
        Me.PB_查杀_进度.Size = New System.Drawing.Size(562, 10)
        Me.PB_查杀_进度.TabIndex = 1
        '
        'LB_查杀_结果
        '
        Me.LB_查杀_结果.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LB_查杀_结果.ContextMenuStrip = Me.CMS_查杀_查看结果
        Me.LB_查杀_结果.FormattingEnabled = True
        Me.LB_查杀_结果.ItemHeight = 12
        Me.LB_查杀_结果.Location = New System.Drawing.Point(6, 20)
        Me.LB_查杀_结果.Name = "LB_查杀_结果"
        Me.LB_查杀_结果.Size = New System.Drawing.Size(654, 100)
        Me.LB_查杀_结果.TabIndex = 0
        '
        'CMS_查杀_查看结果
        '
        Me.CMS_查杀_查看结果.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_查杀_查看内容右键, Me.TSM_查杀_打开目录右键})
        Me.CMS_查杀_查看结果.Name = "ContextMenuStrip1"
        Me.CMS_查杀_查看结果.Size = New System.Drawing.Size(119, 48)
        '
        'TSM_查杀_查看内容右键
        '
        Me.TSM_查杀_查看内容右键.Image = CType(resources.GetObject("TSM_查杀_查看内容右键.Image"), System.Drawing.Image)
        Me.TSM_查杀_查看内容右键.Name = "TSM_查杀_查看内容右键"
        Me.TSM_查杀_查看内容右键.Size = New System.Drawing.Size(118, 22)
        Me.TSM_查杀_查看内容右键.Text = "查看内容"
        '
        'TSM_查杀_打开目录右键
        '
        Me.TSM_查杀_打开目录右键.Image = CType(resources.GetObject("TSM_查杀_打开目录右键.Image"), System.Drawing.Image)
        Me.TSM_查杀_打开目录右键.Name = "TSM_查杀_打开目录右键"
        Me.TSM_查杀_打开目录右键.Size = New System.Drawing.Size(118, 22)
        Me.TSM_查杀_打开目录右键.Text = "打开目录"
        Me.TSM_查杀_打开目录右键.ToolTipText = "选中的一行木马-打开其所在的目录"
        '
        'GB_查杀_木马内容
        '
        Me.GB_查杀_木马内容.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_查杀_木马内容.Controls.Add(Me.TB_查杀_木马内容)
        Me.GB_查杀_木马内容.Location = New System.Drawing.Point(6, 75)
        Me.GB_查杀_木马内容.Name = "GB_查杀_木马内容"
        Me.GB_查杀_木马内容.Size = New System.Drawing.Size(666, 101)
        Me.GB_查杀_木马内容.TabIndex = 3
        Me.GB_查杀_木马内容.TabStop = False
        Me.GB_查杀_木马内容.Text = "[renvonex]代查杀木马内容[请勿修改]"
        '
        'TB_查杀_木马内容
        '
        Me.TB_查杀_木马内容.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_查杀_木马内容.Location = New System.Drawing.Point(6, 20)
        Me.TB_查杀_木马内容.Multiline = True
        Me.TB_查杀_木马内容.Name = "TB_查杀_木马内容"
        Me.TB_查杀_木马内容.Size = New System.Drawing.Size(654, 73)
        Me.TB_查杀_木马内容.TabIndex = 0
        '
        'GB_查杀_查杀文件类型
        '
        Me.GB_查杀_查杀文件类型.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_查杀_查杀文件类型.Controls.Add(Me.TB_查杀_文件类型)
        Me.GB_查杀_查杀文件类型.Location = New System.Drawing.Point(6, 20)
        Me.GB_查杀_查杀文件类型.Name = "GB_查杀_查杀文件类型"
        Me.GB_查杀_查杀文件类型.Size = New System.Drawing.Size(666, 49)
        Me.GB_查杀_查杀文件类型.TabIndex = 2
        Me.GB_查杀_查杀文件类型.TabStop = False
        Me.GB_查杀_查杀文件类型.Text = "[renvonex]查杀文件类型[请勿修改]"
        '
        'TB_查杀_文件类型
        '
        Me.TB_查杀_文件类型.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_查杀_文件类型.Location = New System.Drawing.Point(6, 20)
        Me.TB_查杀_文件类型.Name = "TB_查杀_文件类型"
        Me.TB_查杀_文件类型.Size = New System.Drawing.Size(654, 21)
        Me.TB_查杀_文件类型.TabIndex = 1
        Me.TB_查杀_文件类型.Text = "*.asp;*.asa;*.html;*htm;*.js;*.jpg;*.gif;*.txt;*.cgi;*.aspx;*.php;*.jsp;*jspx;"
        '
        'GB查杀目录
        '
        Me.GB查杀目录.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB查杀目录.Controls.Add(Me.BT_查杀_清空目录)
        Me.GB查杀目录.Controls.Add(Me.BT_查杀_添加目录)
        Me.GB查杀目录.Controls.Add(Me.LB_查杀_目录)
        Me.GB查杀目录.Location = New System.Drawing.Point(8, 6)
        Me.GB查杀目录.Name = "GB查杀目录"
        Me.GB查杀目录.Size = New System.Drawing.Size(222, 479)
        Me.GB查杀目录.TabIndex = 0
        Me.GB查杀目录.TabStop = False
        Me.GB查杀目录.Text = "[renvonex]查杀目录"
        '
        'BT_查杀_清空目录
        '
        Me.BT_查杀_清空目录.Location = New System.Drawing.Point(109, 20)
        Me.BT_查杀_清空目录.Name = "BT_查杀_清空目录"
        Me.BT_查杀_清空目录.Size = New System.Drawing.Size(107, 23)
        Me.BT_查杀_清空目录.TabIndex = 2
        Me.BT_查杀_清空目录.Text = "清空目录"
        Me.BT_查杀_清空目录.UseVisualStyleBackColor = True
        '
        'BT_查杀_添加目录
        '
        Me.BT_查杀_添加目录.Location = New System.Drawing.Point(6, 20)
        Me.BT_查杀_添加目录.Name = "BT_查杀_添加目录"
        Me.BT_查杀_添加目录.Size = New System.Drawing.Size(97, 23)
        Me.BT_查杀_添加目录.TabIndex = 1
        Me.BT_查杀_添加目录.Text = "添加目录"
        Me.BT_查杀_添加目录.UseVisualStyleBackColor = True
        '
        'LB_查杀_目录
        '
        Me.LB_查杀_目录.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LB_查杀_目录.FormattingEnabled = True
        Me.LB_查杀_目录.ItemHeight = 12
        Me.LB_查杀_目录.Location = New System.Drawing.Point(6, 49)
        Me.LB_查杀_目录.Name = "LB_查杀_目录"
        Me.LB_查杀_目录.Size = New System.Drawing.Size(210, 424)
        Me.LB_查杀_目录.TabIndex = 0
        '
        '其它安全工具
        '
        Me.其它安全工具.Controls.Add(Me.GroupBox_修改3389远程连接端口)
        Me.其它安全工具.Controls.Add(Me.GroupBox_防止ASP加密的木马运行)
        Me.其它安全工具.Controls.Add(Me.Button_其它安全工具_获取内存及CPU)
        Me.其它安全工具.Controls.Add(Me.GroupBoxCPU管理)
        Me.其它安全工具.Controls.Add(Me.GroupBox内存管理)
        Me.其它安全工具.Controls.Add(Me.GroupBoxIIS管理)
        Me.其它安全工具.Location = New System.Drawing.Point(4, 29)
        Me.其它安全工具.Name = "其它安全工具"
        Me.其它安全工具.Size = New System.Drawing.Size(922, 491)
        Me.其它安全工具.TabIndex = 3
        Me.其它安全工具.Text = "其它安全工具"
        Me.其它安全工具.ToolTipText = "找了些必要的功能,帮助你安全"
        Me.其它安全工具.UseVisualStyleBackColor = True
        '
        'GroupBox_修改3389远程连接端口
        '
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.Label12)
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.Label11)
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.Button_其它安全工具_确定修改3389)
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.ComboBox其它安全工具_定时重启服务器分)
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.Label10)
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.ComboBox其它安全工具_定时重启服务器时)
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.TextBox_其它安全工具_3389端口)
        Me.GroupBox_修改3389远程连接端口.Controls.Add(Me.CheckBox其它安全工具_定时重启系统)
        Me.GroupBox_修改3389远程连接端口.Location = New System.Drawing.Point(8, 278)
        Me.GroupBox_修改3389远程连接端口.Name = "GroupBox_修改3389远程连接端口"
        Me.GroupBox_修改3389远程连接端口.Size = New System.Drawing.Size(333, 94)
        Me.GroupBox_修改3389远程连接端口.TabIndex = 8
        Me.GroupBox_修改3389远程连接端口.TabStop = False
        Me.GroupBox_修改3389远程连接端口.Text = "修改3389远程连接端口"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "定时至"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(120, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "时"
        '
        'Button_其它安全工具_确定修改3389
        '
        Me.Button_其它安全工具_确定修改3389.Location = New System.Drawing.Point(222, 23)
        Me.Button_其它安全工具_确定修改3389.Name = "Button_其它安全工具_确定修改3389"
        Me.Button_其它安全工具_确定修改3389.Size = New System.Drawing.Size(75, 23)
        Me.Button_其它安全工具_确定修改3389.TabIndex = 2
        Me.Button_其它安全工具_确定修改3389.Text = "确定修改"
        Me.Button_其它安全工具_确定修改3389.UseVisualStyleBackColor = True
        '
        'ComboBox其它安全工具_定时重启服务器分
        '
        Me.ComboBox其它安全工具_定时重启服务器分.FormattingEnabled = True
        Me.ComboBox其它安全工具_定时重启服务器分.Items.AddRange(New Object() {"00", "07", "15", "22", "30", "37", "45", "50", "05", "55", "01"})
        Me.ComboBox其它安全工具_定时重启服务器分.Location = New System.Drawing.Point(142, 62)
        Me.ComboBox其它安全工具_定时重启服务器分.Name = "ComboBox其它安全工具_定时重启服务器分"
        Me.ComboBox其它安全工具_定时重启服务器分.Size = New System.Drawing.Size(57, 20)
        Me.ComboBox其它安全工具_定时重启服务器分.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "[..].[...].0.[..]"
        '
        'ComboBox其它安全工具_定时重启服务器时
        '
        Me.ComboBox其它安全工具_定时重启服务器时.FormattingEnabled = True
        Me.ComboBox其它安全工具_定时重启服务器时.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.ComboBox其它安全工具_定时重启服务器时.Location = New System.Drawing.Point(58, 62)
        Me.ComboBox其它安全工具_定时重启服务器时.Name = "ComboBox其它安全工具_定时重启服务器时"
        Me.ComboBox其它安全工具_定时重启服务器时.Size = New System.Drawing.Size(57, 20)
        Me.ComboBox其它安全工具_定时重启服务器时.TabIndex = 5
        '
        'TextBox_其它安全工具_3389端口
        '
        Me.TextBox_其它安全工具_3389端口.Location = New System.Drawing.Point(94, 25)
        Me.TextBox_其它安全工具_3389端口.Name = "TextBox_其它安全工具_3389端口"
        Me.TextBox_其它安全工具_3389端口.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_其它安全工具_3389端口.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBox_其它安全工具_3389端口, "1024-65535之间")
        '
        'CheckBox其它安全工具_定时重启系统
        '
        Me.CheckBox其它安全工具_定时重启系统.AutoSize = True
        Me.CheckBox其它安全工具_定时重启系统.Location = New System.Drawing.Point(204, 64)
        Me.CheckBox其它安全工具_定时重启系统.Name = "CheckBox其它安全工具_定时重启系统"
        Me.CheckBox其它安全工具_定时重启系统.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox其它安全工具_定时重启系统.TabIndex = 4
        Me.CheckBox其它安全工具_定时重启系统.Text = "定时重启操作系统"
        Me.CheckBox其它安全工具_定时重启系统.UseVisualStyleBackColor = True
        '
        'GroupBox_防止ASP加密的木马运行
        '
        Me.GroupBox_防止ASP加密的木马运行.Controls.Add(Me.CheckBox_关闭shellapplication)
        Me.GroupBox_防止ASP加密的木马运行.Controls.Add(Me.CheckBox_关闭WscriptShell)
        Me.GroupBox_防止ASP加密的木马运行.Controls.Add(Me.CheckBox防止SYN洪水攻击)
        Me.GroupBox_防止ASP加密的木马运行.Controls.Add(Me.CheckBox_防止ASP加密的木马运行)
        Me.GroupBox_防止ASP加密的木马运行.Location = New System.Drawing.Point(8, 134)
        Me.GroupBox_防止ASP加密的木马运行.Name = "GroupBox_防止ASP加密的木马运行"
        Me.GroupBox_防止ASP加密的木马运行.Size = New System.Drawing.Size(333, 138)
        Me.GroupBox_防止ASP加密的木马运行.TabIndex = 7
        Me.GroupBox_防止ASP加密的木马运行.TabStop = False
        Me.GroupBox_防止ASP加密的木马运行.Text = "操作系统及服务器安全"
        '
        'CheckBox_关闭shellapplication
        '
        Me.CheckBox_关闭shellapplication.AutoSize = True
        Me.CheckBox_关闭shellapplication.Location = New System.Drawing.Point(169, 54)
        Me.CheckBox_关闭shellapplication.Name = "CheckBox_关闭shellapplication"
        Me.CheckBox_关闭shellapplication.Size = New System.Drawing.Size(150, 16)
        Me.CheckBox_关闭shellapplication.TabIndex = 2
        Me.CheckBox_关闭shellapplication.Text = "关闭Shell.Application"
        Me.ToolTip1.SetToolTip(Me.CheckBox_关闭shellapplication, "Shell.Application是一个全面的系统操作对象,这是一个高级系统组件,有权限访问计算机上的任意命令和任意进程")
        Me.CheckBox_关闭shellapplication.UseVisualStyleBackColor = True
        '
        'CheckBox_关闭WscriptShell
        '
        Me.CheckBox_关闭WscriptShell.AutoSize = True
        Me.CheckBox_关闭WscriptShell.Location = New System.Drawing.Point(10, 54)
        Me.CheckBox_关闭WscriptShell.Name = "CheckBox_关闭WscriptShell"
        Me.CheckBox_关闭WscriptShell.Size = New System.Drawing.Size(126, 16)
        Me.CheckBox_关闭WscriptShell.TabIndex = 1
        Me.CheckBox_关闭WscriptShell.Text = "关闭WScript.Shell"
        Me.ToolTip1.SetToolTip(Me.CheckBox_关闭WscriptShell, "WScript.Shell组件并不在IIS中使用,这种组件一般用于远程控制服务器")
        Me.CheckBox_关闭WscriptShell.UseVisualStyleBackColor = True
        '
        'CheckBox防止SYN洪水攻击
        '
        Me.CheckBox防止SYN洪水攻击.AutoSize = True
        Me.CheckBox防止SYN洪水攻击.Location = New System.Drawing.Point(169, 20)
        Me.CheckBox防止SYN洪水攻击.Name = "CheckBox防止SYN洪水攻击"
        Me.CheckBox防止SYN洪水攻击.Size = New System.Drawing.Size(114, 16)
        Me.CheckBox防止SYN洪水攻击.TabIndex = 0
        Me.CheckBox防止SYN洪水攻击.Text = "防止SYN洪水攻击"
        Me.ToolTip1.SetToolTip(Me.CheckBox防止SYN洪水攻击, "能够在系统启动时保存到注册表中")
        Me.CheckBox防止SYN洪水攻击.UseVisualStyleBackColor = True
        '
        'CheckBox_防止ASP加密的木马运行
        '
        Me.CheckBox_防止ASP加密的木马运行.AutoSize = True
        Me.CheckBox_防止ASP加密的木马运行.Location = New System.Drawing.Point(11, 20)
        Me.CheckBox_防止ASP加密的木马运行.Name = "CheckBox_防止ASP加密的木马运行"
        Me.CheckBox_防止ASP加密的木马运行.Size = New System.Drawing.Size(150, 16)
        Me.CheckBox_防止ASP加密的木马运行.TabIndex = 0
        Me.CheckBox_防止ASP加密的木马运行.Text = "防止ASP加密的木马运行"
        Me.ToolTip1.SetToolTip(Me.CheckBox_防止ASP加密的木马运行, "是在C盘目录中创建一个铁板钉钉般的安全目录,真是安全目录禁止任何写入权限,数据一个月后自动删除")
        Me.CheckBox_防止ASP加密的木马运行.UseVisualStyleBackColor = True
        '
        'Button_其它安全工具_获取内存及CPU
        '
        Me.Button_其它安全工具_获取内存及CPU.Location = New System.Drawing.Point(347, 9)
        Me.Button_其它安全工具_获取内存及CPU.Name = "Button_其它安全工具_获取内存及CPU"
        Me.Button_其它安全工具_获取内存及CPU.Size = New System.Drawing.Size(75, 64)
        Me.Button_其它安全工具_获取内存及CPU.TabIndex = 6
        Me.Button_其它安全工具_获取内存及CPU.Text = "手动刷新获取内存及CPU"
        Me.Button_其它安全工具_获取内存及CPU.UseVisualStyleBackColor = True
        '
        'GroupBoxCPU管理
        '
        Me.GroupBoxCPU管理.Controls.Add(Me.LabelCPU管理)
        Me.GroupBoxCPU管理.Controls.Add(Me.ProgressBarCPU管理)
        Me.GroupBoxCPU管理.Location = New System.Drawing.Point(660, 3)
        Me.GroupBoxCPU管理.Name = "GroupBoxCPU管理"
        Me.GroupBoxCPU管理.Size = New System.Drawing.Size(225, 70)
        Me.GroupBoxCPU管理.TabIndex = 5
        Me.GroupBoxCPU管理.TabStop = False
        Me.GroupBoxCPU管理.Text = "CPU管理"
        '
        'LabelCPU管理
        '
        Me.LabelCPU管理.AutoSize = True
        Me.LabelCPU管理.Location = New System.Drawing.Point(6, 49)
        Me.LabelCPU管理.Name = "LabelCPU管理"
        Me.LabelCPU管理.Size = New System.Drawing.Size(77, 12)
        Me.LabelCPU管理.TabIndex = 1
        Me.LabelCPU管理.Text = "[..].[...].0.[..]"
        '
        'ProgressBarCPU管理
        '
        Me.ProgressBarCPU管理.Location = New System.Drawing.Point(6, 20)
        Me.ProgressBarCPU管理.Name = "ProgressBarCPU管理"
        Me.ProgressBarCPU管理.Size = New System.Drawing.Size(213, 23)
        Me.ProgressBarCPU管理.TabIndex = 0
        '
        'GroupBox内存管理
        '
        Me.GroupBox内存管理.Controls.Add(Me.Label内存管理)
        Me.GroupBox内存管理.Controls.Add(Me.ProgressBar内存管理)
        Me.GroupBox内存管理.Location = New System.Drawing.Point(425, 3)
        Me.GroupBox内存管理.Name = "GroupBox内存管理"
        Me.GroupBox内存管理.Size = New System.Drawing.Size(229, 70)
        Me.GroupBox内存管理.TabIndex = 4
        Me.GroupBox内存管理.TabStop = False
        Me.GroupBox内存管理.Text = "内存管理"
        '
        'Label内存管理
        '
        Me.Label内存管理.AutoSize = True
        Me.Label内存管理.Location = New System.Drawing.Point(6, 49)
        Me.Label内存管理.Name = "Label内存管理"
        Me.Label内存管理.Size = New System.Drawing.Size(59, 12)
        Me.Label内存管理.TabIndex = 1
        Me.Label内存管理.Text = "0/8080MB"
        '
        'ProgressBar内存管理
        '
        Me.ProgressBar内存管理.Location = New System.Drawing.Point(6, 20)
        Me.ProgressBar内存管理.Name = "ProgressBar内存管理"
        Me.ProgressBar内存管理.Size = New System.Drawing.Size(212, 23)
        Me.ProgressBar内存管理.TabIndex = 0
        '
        'GroupBoxIIS管理
        '
        Me.GroupBoxIIS管理.Controls.Add(Me.Label13)
        Me.GroupBoxIIS管理.Controls.Add(Me.Label9)
        Me.GroupBoxIIS管理.Controls.Add(Me.ComboBox_其它安全工具_定时重启iis分)
        Me.GroupBoxIIS管理.Controls.Add(Me.ComboBox_其它安全工具_定时重启iis时)
        Me.GroupBoxIIS管理.Controls.Add(Me.CheckBox_其它安全工具_定时重启iis)
        Me.GroupBoxIIS管理.Controls.Add(Me.Label_其它安全工具_IIS状态)
        Me.GroupBoxIIS管理.Controls.Add(Me.Button重启IIS)
        Me.GroupBoxIIS管理.Controls.Add(Me.Button启动IIS)
        Me.GroupBoxIIS管理.Controls.Add(Me.Button停止IIS)
        Me.GroupBoxIIS管理.Location = New System.Drawing.Point(8, 3)
        Me.GroupBoxIIS管理.Name = "GroupBoxIIS管理"
        Me.GroupBoxIIS管理.Size = New System.Drawing.Size(333, 125)
        Me.GroupBoxIIS管理.TabIndex = 3
        Me.GroupBoxIIS管理.TabStop = False
        Me.GroupBoxIIS管理.Text = "IIS管理"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 95)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "定时至"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(130, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "时"
        '
        'ComboBox_其它安全工具_定时重启iis分
        '
        Me.ComboBox_其它安全工具_定时重启iis分.FormattingEnabled = True
        Me.ComboBox_其它安全工具_定时重启iis分.Items.AddRange(New Object() {"00", "07", "15", "22", "30", "37", "45", "50", "05", "55", "01"})
        Me.ComboBox_其它安全工具_定时重启iis分.Location = New System.Drawing.Point(155, 91)
        Me.ComboBox_其它安全工具_定时重启iis分.Name = "ComboBox_其它安全工具_定时重启iis分"
        Me.ComboBox_其它安全工具_定时重启iis分.Size = New System.Drawing.Size(57, 20)
        Me.ComboBox_其它安全工具_定时重启iis分.TabIndex = 5
        '
        'ComboBox_其它安全工具_定时重启iis时
        '
        Me.ComboBox_其它安全工具_定时重启iis时.FormattingEnabled = True
        Me.ComboBox_其它安全工具_定时重启iis时.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.ComboBox_其它安全工具_定时重启iis时.Location = New System.Drawing.Point(65, 91)
        Me.ComboBox_其它安全工具_定时重启iis时.Name = "ComboBox_其它安全工具_定时重启iis时"
        Me.ComboBox_其它安全工具_定时重启iis时.Size = New System.Drawing.Size(57, 20)
        Me.ComboBox_其它安全工具_定时重启iis时.TabIndex = 5
        '
        'CheckBox_其它安全工具_定时重启iis
        '
        Me.CheckBox_其它安全工具_定时重启iis.AutoSize = True
        Me.CheckBox_其它安全工具_定时重启iis.Location = New System.Drawing.Point(220, 93)
        Me.CheckBox_其它安全工具_定时重启iis.Name = "CheckBox_其它安全工具_定时重启iis"
        Me.CheckBox_其它安全工具_定时重启iis.Size = New System.Drawing.Size(90, 16)
        Me.CheckBox_其它安全工具_定时重启iis.TabIndex = 4
        Me.CheckBox_其它安全工具_定时重启iis.Text = "定时重启iis"
        Me.ToolTip1.SetToolTip(Me.CheckBox_其它安全工具_定时重启iis, "重启时间不准的话,请到[监控设置]看看软件时间或机器时间是否校时了")
        Me.CheckBox_其它安全工具_定时重启iis.UseVisualStyleBackColor = True
        '
        'Label_其它安全工具_IIS状态
        '
        Me.Label_其它安全工具_IIS状态.AutoSize = True
        Me.Label_其它安全工具_IIS状态.Location = New System.Drawing.Point(17, 20)
        Me.Label_其它安全工具_IIS状态.Name = "Label_其它安全工具_IIS状态"
        Me.Label_其它安全工具_IIS状态.Size = New System.Drawing.Size(59, 12)
        Me.Label_其它安全工具_IIS状态.TabIndex = 3
        Me.Label_其它安全工具_IIS状态.Text = "加载中..."
        '
        'Button重启IIS
        '
        Me.Button重启IIS.Location = New System.Drawing.Point(5, 49)
        Me.Button重启IIS.Name = "Button重启IIS"
        Me.Button重启IIS.Size = New System.Drawing.Size(90, 26)
        Me.Button重启IIS.TabIndex = 0
        Me.Button重启IIS.Text = "重启IIS"
        Me.Button重启IIS.UseVisualStyleBackColor = True
        '
        'Button启动IIS
        '
        Me.Button启动IIS.Location = New System.Drawing.Point(247, 49)
        Me.Button启动IIS.Name = "Button启动IIS"
        Me.Button启动IIS.Size = New System.Drawing.Size(78, 26)
        Me.Button启动IIS.TabIndex = 2
        Me.Button启动IIS.Text = "启动IIS"
        Me.Button启动IIS.UseVisualStyleBackColor = True
        '
        'Button停止IIS
        '
        Me.Button停止IIS.Location = New System.Drawing.Point(126, 49)
        Me.Button停止IIS.Name = "Button停止IIS"
        Me.Button停止IIS.Size = New System.Drawing.Size(90, 26)
        Me.Button停止IIS.TabIndex = 1
        Me.Button停止IIS.Text = "停止IIS"
        Me.Button停止IIS.UseVisualStyleBackColor = True
        '
        '意见建议反馈
        '
        Me.意见建议反馈.Controls.Add(Me.Label5)
        Me.意见建议反馈.Controls.Add(Me.Label4)
        Me.意见建议反馈.Controls.Add(Me.QQ)
        Me.意见建议反馈.Controls.Add(Me.Label3)
        Me.意见建议反馈.Controls.Add(Me.Label2)
        Me.意见建议反馈.Controls.Add(Me.Button1)
        Me.意见建议反馈.Controls.Add(Me.TextBox反馈内容)
        Me.意见建议反馈.Controls.Add(Me.Label1)
        Me.意见建议反馈.Controls.Add(Me.WebBrowser1)
        Me.意见建议反馈.Location = New System.Drawing.Point(4, 29)
        Me.意见建议反馈.Name = "意见建议反馈"
        Me.意见建议反馈.Size = New System.Drawing.Size(922, 491)
        Me.意见建议反馈.TabIndex = 2
        Me.意见建议反馈.Text = "使用说明"
        Me.意见建议反馈.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(395, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(233, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "因为邮箱有时间,系统时间就是剑儿时间"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(246, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "QQ"
        '
        'QQ
        '
        Me.QQ.Location = New System.Drawing.Point(275, 84)
        Me.QQ.MaxLength = 15
        Me.QQ.Name = "QQ"
        Me.QQ.Size = New System.Drawing.Size(114, 21)
        Me.QQ.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(181, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "您的大名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(181, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "建议内容"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(397, 356)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "提交建议邮件到开发者"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox反馈内容
        '
        Me.TextBox反馈内容.Location = New System.Drawing.Point(248, 111)
        Me.TextBox反馈内容.MaxLength = 250
        Me.TextBox反馈内容.Multiline = True
        Me.TextBox反馈内容.Name = "TextBox反馈内容"
        Me.TextBox反馈内容.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox反馈内容.Size = New System.Drawing.Size(426, 230)
        Me.TextBox反馈内容.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.MaximumSize = New System.Drawing.Size(700, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(50, 20, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(700, 150)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "使用说明"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(751, 39)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(75, 66)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowser1.Visible = False
        '
        'ContextMenuStrip_日志详细右键
        '
        Me.ContextMenuStrip_日志详细右键.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_复制})
        Me.ContextMenuStrip_日志详细右键.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_日志详细右键.Size = New System.Drawing.Size(95, 26)
        '
        'ToolStripMenuItem_复制
        '
        Me.ToolStripMenuItem_复制.Name = "ToolStripMenuItem_复制"
        Me.ToolStripMenuItem_复制.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripMenuItem_复制.Text = "复制"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 1000
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.ReshowDelay = 300
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.UseAnimation = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "剑儿监控[右键任务栏菜单]"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.显示窗口ToolStripMenuItem, Me.添加目录ToolStripMenuItem, Me.开始监控ToolStripMenuItem, Me.停止监控ToolStripMenuItem, Me.ToolStripMenuItem3, Me.监控设置ToolStripMenuItem, Me.日志中心ToolStripMenuItem, Me.ToolStripMenuItem2, Me.关闭程序ToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(119, 170)
        '
        '显示窗口ToolStripMenuItem
        '
        Me.显示窗口ToolStripMenuItem.Image = CType(resources.GetObject("显示窗口ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.显示窗口ToolStripMenuItem.Name = "显示窗口ToolStripMenuItem"
        Me.显示窗口ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.显示窗口ToolStripMenuItem.Text = "显示窗口"
        '
        '添加目录ToolStripMenuItem
        '
        Me.添加目录ToolStripMenuItem.Image = CType(resources.GetObject("添加目录ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.添加目录ToolStripMenuItem.Name = "添加目录ToolStripMenuItem"
        Me.添加目录ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.添加目录ToolStripMenuItem.Text = "添加目录"
        Me.添加目录ToolStripMenuItem.ToolTipText = "添加一个需要监控的目录"
        '
        '开始监控ToolStripMenuItem
        '
        Me.开始监控ToolStripMenuItem.Image = CType(resources.GetObject("开始监控ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.开始监控ToolStripMenuItem.Name = "开始监控ToolStripMenuItem"
        Me.开始监控ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.开始监控ToolStripMenuItem.Text = "开始监控"
        '
        '停止监控ToolStripMenuItem
        '
        Me.停止监控ToolStripMenuItem.Enabled = False
        Me.停止监控ToolStripMenuItem.Image = CType(resources.GetObject("停止监控ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.停止监控ToolStripMenuItem.Name = "停止监控ToolStripMenuItem"
        Me.停止监控ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.停止监控ToolStripMenuItem.Text = "停止监控"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(115, 6)
        '
        '监控设置ToolStripMenuItem
        '
        Me.监控设置ToolStripMenuItem.Image = CType(resources.GetObject("监控设置ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.监控设置ToolStripMenuItem.Name = "监控设置ToolStripMenuItem"
        Me.监控设置ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.监控设置ToolStripMenuItem.Text = "监控设置"
        '
        '日志中心ToolStripMenuItem
        '
        Me.日志中心ToolStripMenuItem.Image = CType(resources.GetObject("日志中心ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.日志中心ToolStripMenuItem.Name = "日志中心ToolStripMenuItem"
        Me.日志中心ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.日志中心ToolStripMenuItem.Text = "日志中心"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(115, 6)
        '
        '关闭程序ToolStripMenuItem
        '
        Me.关闭程序ToolStripMenuItem.Image = CType(resources.GetObject("关闭程序ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.关闭程序ToolStripMenuItem.Name = "关闭程序ToolStripMenuItem"
        Me.关闭程序ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.关闭程序ToolStripMenuItem.Text = "关闭程序"
        '
        'Timer发送邮件
        '
        Me.Timer发送邮件.Interval = 1000
        '
        'Timer每天时间
        '
        Me.Timer每天时间.Interval = 6000
        '
        'Timer木马特征
        '
        Me.Timer木马特征.Interval = 600000
        '
        'SkinEngine1
        '
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = ""
        '
        'Timer每隔5分钟保全日志
        '
        Me.Timer每隔5分钟保全日志.Enabled = True
        Me.Timer每隔5分钟保全日志.Interval = 300000
        '
        'Timer开始查杀木马
        '
        Me.Timer开始查杀木马.Interval = 1000
        '
        'Timer_每分
        '
        Me.Timer_每分.Interval = 60000
        '
        '日志_Button删除日志
        '
        Me.日志_Button删除日志.Location = New System.Drawing.Point(685, 10)
        Me.日志_Button删除日志.Name = "日志_Button删除日志"
        Me.日志_Button删除日志.Size = New System.Drawing.Size(75, 23)
        Me.日志_Button删除日志.TabIndex = 13
        Me.日志_Button删除日志.Text = "删除日志"
        Me.日志_Button删除日志.UseVisualStyleBackColor = True
        '
        'EventListView
        '
        Me.EventListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EventListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.EventListView.ContextMenuStrip = Me.ContextMenuStrip1
        Me.EventListView.FullRowSelect = True
        Me.EventListView.GridLines = True
        Me.EventListView.Location = New System.Drawing.Point(5, 67)
        Me.EventListView.Name = "EventListView"
        Me.EventListView.Size = New System.Drawing.Size(667, 385)
        Me.EventListView.SmallImageList = Me.ImageList1
        Me.EventListView.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.EventListView, "增删改名,操作动作,更多日志请在日志中心查看")
        Me.EventListView.UseCompatibleStateImageBehavior = False
        Me.EventListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "事件"
        Me.ColumnHeader1.Width = 67
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "路径"
        Me.ColumnHeader2.Width = 345
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "操作用户"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "事件时间"
        Me.ColumnHeader4.Width = 120
        '
        'LogListView
        '
        Me.LogListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.日志id, Me.日志_操作, Me.日志_路径, Me.日志_操作用户, Me.日志_时间})
        Me.LogListView.ContextMenuStrip = Me.ContextMenuStrip日志
        Me.LogListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogListView.FullRowSelect = True
        Me.LogListView.GridLines = True
        Me.LogListView.Location = New System.Drawing.Point(3, 17)
        Me.LogListView.Name = "LogListView"
        Me.LogListView.Size = New System.Drawing.Size(749, 421)
        Me.LogListView.SmallImageList = Me.ImageList1
        Me.LogListView.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.LogListView, "日志列表")
        Me.LogListView.UseCompatibleStateImageBehavior = False
        Me.LogListView.View = System.Windows.Forms.View.Details
        '
        '日志id
        '
        Me.日志id.Text = "日志id"
        Me.日志id.Width = 50
        '
        '日志_操作
        '
        Me.日志_操作.Text = "事件"
        Me.日志_操作.Width = 67
        '
        '日志_路径
        '
        Me.日志_路径.Text = "路径"
        Me.日志_路径.Width = 380
        '
        '日志_操作用户
        '
        Me.日志_操作用户.Text = "操作用户"
        Me.日志_操作用户.Width = 100
        '
        '日志_时间
        '
        Me.日志_时间.Text = "事件时间"
        Me.日志_时间.Width = 120
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 550)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "剑儿主动防御DIY剑儿远控特征源码"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.监控中心.ResumeLayout(False)
        Me.监控中心.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.雷达效果1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ContextMenuStrip监控目录.ResumeLayout(False)
        Me.监控日志中心.ResumeLayout(False)
        Me.SplitContainer_日志.Panel1.ResumeLayout(False)
        Me.SplitContainer_日志.Panel2.ResumeLayout(False)
        Me.SplitContainer_日志.Panel2.PerformLayout()
        Me.SplitContainer_日志.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ContextMenuStrip日志.ResumeLayout(False)
        Me.TP网站木马查杀.ResumeLayout(False)
        Me.GB查杀实时情况.ResumeLayout(False)
        Me.GB查杀实时情况.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PB_查杀_查杀放大镜, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_查杀_查杀结果.ResumeLayout(False)
        Me.CMS_查杀_查看结果.ResumeLayout(False)
        Me.GB_查杀_木马内容.ResumeLayout(False)
        Me.GB_查杀_木马内容.PerformLayout()
        Me.GB_查杀_查杀文件类型.ResumeLayout(False)
        Me.GB_查杀_查杀文件类型.PerformLayout()
        Me.GB查杀目录.ResumeLayout(False)
        Me.其它安全工具.ResumeLayout(False)
        Me.GroupBox_修改3389远程连接端口.ResumeLayout(False)
        Me.GroupBox_修改3389远程连接端口.PerformLayout()
        Me.GroupBox_防止ASP加密的木马运行.ResumeLayout(False)
        Me.GroupBox_防止ASP加密的木马运行.PerformLayout()
        Me.GroupBoxCPU管理.ResumeLayout(False)
        Me.GroupBoxCPU管理.PerformLayout()
        Me.GroupBox内存管理.ResumeLayout(False)
        Me.GroupBox内存管理.PerformLayout()
        Me.GroupBoxIIS管理.ResumeLayout(False)
        Me.GroupBoxIIS管理.PerformLayout()
        Me.意见建议反馈.ResumeLayout(False)
        Me.意见建议反馈.PerformLayout()
        Me.ContextMenuStrip_日志详细右键.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
