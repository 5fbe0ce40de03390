<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 查看内容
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(查看内容))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox路径 = New System.Windows.Forms.TextBox()
        Me.Button打开文件目录 = New System.Windows.Forms.Button()
        Me.TextBox内容 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "路径："
        '
        'TextBox路径
        '
        Me.TextBox路径.Location = New System.Drawing.Point(48, 6)
        Me.TextBox路径.Name = "TextBox路径"
        Me.TextBox路径.Size = New System.Drawing.Size(568, 21)
        Me.TextBox路径.TabIndex = 1
        '
        'Button打开文件目录
        '
        Me.Button打开文件目录.Location = New System.Drawing.Point(622, 4)
        Me.Button打开文件目录.Name = "Button打开文件目录"
        Me.Button打开文件目录.Size = New System.Drawing.Size(108, 23)
        Me.Button打开文件目录.TabIndex = 2
        Me.Button打开文件目录.Text = "打开文件目录"
        Me.Button打开文件目录.UseVisualStyleBackColor = True
        '
        'TextBox内容
        '
        Me.TextBox内容.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox内容.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox内容.ForeColor = System.Drawing.Color.Navy
        Me.TextBox内容.Location = New System.Drawing.Point(12, 33)
        Me.TextBox内容.Multiline = True
        Me.TextBox内容.Name = "TextBox内容"
        Me.TextBox内容.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox内容.Size = New System.Drawing.Size(716, 450)
        Me.TextBox内容.TabIndex = 3
        '
        '查看内容
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 495)
        Me.Controls.Add(Me.TextBox内容)
        Me.Controls.Add(Me.Button打开文件目录)
        Me.Controls.Add(Me.TextBox路径)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "查看内容"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查看文本内容"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox路径 As System.Windows.Forms.TextBox
    Friend WithEvents Button打开文件目录 As System.Windows.Forms.Button
    Friend WithEvents TextBox内容 As System.Windows.Forms.TextBox
End Class
