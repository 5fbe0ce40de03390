Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents 监控中心 As System.Windows.Forms.TabPage
    Friend WithEvents 监控日志中心 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox监控目录 As System.Windows.Forms.ListBox
    Friend WithEvents Button添加目录 As System.Windows.Forms.Button
    Friend WithEvents Button删除选中 As System.Windows.Forms.Button
    Friend WithEvents CheckBox包含子目录 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox开机运行 As System.Windows.Forms.CheckBox
    Friend WithEvents Button开始监控 As System.Windows.Forms.Button
    Friend WithEvents Button监控后缀 As System.Windows.Forms.Button
    Friend WithEvents Button清空记录 As System.Windows.Forms.Button
    Friend WithEvents Button停止监控 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Private WithEvents folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除选中ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 打开目录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button清空目录 As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 版本 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MailCountLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button发送Email设置 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox日志列表 As System.Windows.Forms.ListBox
    Friend WithEvents 意见建议反馈 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
