Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TSM_查杀_打开目录右键 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PB_查杀_进度 As System.Windows.Forms.ProgressBar
    Friend WithEvents LB_查杀_状况 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_查杀_替换内容 As System.Windows.Forms.TextBox
    Friend WithEvents CB_查杀_替换木马 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer开始查杀木马 As System.Windows.Forms.Timer
    Friend WithEvents LB_查杀_等待查杀 As System.Windows.Forms.Label
    Friend WithEvents CB_查杀_查找木马 As System.Windows.Forms.CheckBox
    Friend WithEvents LB_查杀_发现木马 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ContextMenuStrip_日志详细右键 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_复制 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox_软件皮肤 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_其它安全工具_IIS状态 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_其它安全工具_定时重启iis分 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_其它安全工具_定时重启iis时 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_其它安全工具_定时重启iis As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer_每分 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox_防止ASP加密的木马运行 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_防止ASP加密的木马运行 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox_修改3389远程连接端口 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox防止SYN洪水攻击 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_其它安全工具_确定修改3389 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_其它安全工具_3389端口 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox其它安全工具_定时重启服务器分 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox其它安全工具_定时重启服务器时 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox其它安全工具_定时重启系统 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_关闭shellapplication As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_关闭WscriptShell As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 添加信任ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
