<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 信任文件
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(信任文件))
    Me.ListView_信任文件 = New System.Windows.Forms.ListView()
    Me.信任id = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
    Me.时间 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
    Me.路径 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
    Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.查看源码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
    Me.删除该信任ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenuStrip1.SuspendLayout
    Me.SuspendLayout
    '
    'ListView_信任文件
    '
    Me.ListView_信任文件.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.信任id, Me.时间, Me.路径})
    Me.ListView_信任文件.ContextMenuStrip = Me.ContextMenuStrip1
    Me.ListView_信任文件.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListView_信任文件.Font = New System.Drawing.Font("苹方-简", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.ListView_信任文件.FullRowSelect = true
    Me.ListView_信任文件.GridLines = true
    Me.ListView_信任文件.Location = New System.Drawing.Point(0, 0)
    Me.ListView_信任文件.Name = "ListView_信任文件"
    Me.ListView_信任文件.Size = New System.Drawing.Size(741, 486)
    Me.ListView_信任文件.TabIndex = 0
    Me.ListView_信任文件.UseCompatibleStateImageBehavior = false
    Me.ListView_信任文件.View = System.Windows.Forms.View.Details
    '
    '信任id
    '
    Me.信任id.Text = "ID"
    Me.信任id.Width = 50
    '
    '时间
    '
    Me.时间.Text = "时间"
    Me.时间.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.时间.Width = 150
    '
    '路径
    '
    Me.路径.Text = "路径"
    Me.路径.Width = 530
    '
    'ContextMenuStrip1
    '
    Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看源码ToolStripMenuItem, Me.ToolStripMenuItem1, Me.删除该信任ToolStripMenuItem})
    Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
    Me.ContextMenuStrip1.Size = New System.Drawing.Size(131, 54)
    '
    '查看源码ToolStripMenuItem
    '
    Me.查看源码ToolStripMenuItem.Name = "查看源码ToolStripMenuItem"
    Me.查看源码ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
    Me.查看源码ToolStripMenuItem.Text = "查看源码"
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(127, 6)
    '
    '删除该信任ToolStripMenuItem
    '
    Me.删除该信任ToolStripMenuItem.Name = "删除该信任ToolStripMenuItem"
    Me.删除该信任ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
    Me.删除该信任ToolStripMenuItem.Text = "删除该信任"
    '
    '信任文件
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(741, 486)
    Me.Controls.Add(Me.ListView_信任文件)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.MaximizeBox = false
    Me.MinimizeBox = false
    Me.Name = "信任文件"
    Me.ShowInTaskbar = false
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "信任白名单"
    Me.ContextMenuStrip1.ResumeLayout(false)
    Me.ResumeLayout(false)

End Sub
    Friend WithEvents ListView_信任文件 As System.Windows.Forms.ListView
    Friend WithEvents 信任id As System.Windows.Forms.ColumnHeader
    Friend WithEvents 时间 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 路径 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看源码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除该信任ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
