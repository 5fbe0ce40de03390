Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents QQ As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox反馈内容 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel硬盘号 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 显示窗口ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 关闭程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加目录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 开始监控ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 停止监控ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 监控设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日志中心ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel监控状态 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer发送邮件 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip监控目录 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer每天时间 As System.Windows.Forms.Timer
    Friend WithEvents 其它安全工具 As System.Windows.Forms.TabPage
    Friend WithEvents 雷达效果1 As System.Windows.Forms.PictureBox
    Friend WithEvents 雷达效果 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 邮箱方式 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button重启IIS As System.Windows.Forms.Button
    Friend WithEvents Button启动IIS As System.Windows.Forms.Button
    Friend WithEvents Button停止IIS As System.Windows.Forms.Button
    Friend WithEvents GroupBoxIIS管理 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox内存管理 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar内存管理 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label内存管理 As System.Windows.Forms.Label
End Class
