Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBoxCPU管理 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCPU管理 As System.Windows.Forms.Label
    Friend WithEvents ProgressBarCPU管理 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_其它安全工具_获取内存及CPU As System.Windows.Forms.Button
    Friend WithEvents 底部进度条 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents 底部进度条信息 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CheckBox木马特征 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox改名保护 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer定时检测版本 As System.Windows.Forms.Timer
    Friend WithEvents Timer木马特征 As System.Windows.Forms.Timer
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents 查看内容ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip日志 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer打开日志 As System.Windows.Forms.Timer
    Friend WithEvents Timer每隔5分钟保全日志 As System.Windows.Forms.Timer
    Friend WithEvents 软件公告 As System.Windows.Forms.Label
    Friend WithEvents Timer暂停软件 As System.Windows.Forms.Timer
    Friend WithEvents TP网站木马查杀 As System.Windows.Forms.TabPage
    Friend WithEvents GB查杀实时情况 As System.Windows.Forms.GroupBox
    Friend WithEvents GB查杀目录 As System.Windows.Forms.GroupBox
    Friend WithEvents LB_查杀_目录 As System.Windows.Forms.ListBox
    Friend WithEvents BT_查杀_清空目录 As System.Windows.Forms.Button
    Friend WithEvents BT_查杀_添加目录 As System.Windows.Forms.Button
    Friend WithEvents TB_查杀_文件类型 As System.Windows.Forms.TextBox
    Friend WithEvents GB_查杀_查杀文件类型 As System.Windows.Forms.GroupBox
    Friend WithEvents GB_查杀_木马内容 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_查杀_木马内容 As System.Windows.Forms.TextBox
    Friend WithEvents GB_查杀_查杀结果 As System.Windows.Forms.GroupBox
    Friend WithEvents BT_查杀_开始查杀 As System.Windows.Forms.Button
    Friend WithEvents PB_查杀_查杀放大镜 As System.Windows.Forms.PictureBox
    Friend WithEvents LB_查杀_代查杀文件 As System.Windows.Forms.ListBox
    Friend WithEvents LB_查杀_结果 As System.Windows.Forms.ListBox
    Friend WithEvents CMS_查杀_查看结果 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_查杀_查看内容右键 As System.Windows.Forms.ToolStripMenuItem
End Class
