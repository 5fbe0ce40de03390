<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 自定义病毒库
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(自定义病毒库))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button清空特征码 = New System.Windows.Forms.Button
        Me.Button确定保存 = New System.Windows.Forms.Button
        Me.TextBox病毒库 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button清空特征码)
        Me.GroupBox1.Controls.Add(Me.Button确定保存)
        Me.GroupBox1.Controls.Add(Me.TextBox病毒库)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(513, 300)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "自定义病毒库(输入时,以 | 分开.)"
        '
        'Button清空特征码
        '
        Me.Button清空特征码.Location = New System.Drawing.Point(168, 271)
        Me.Button清空特征码.Name = "Button清空特征码"
        Me.Button清空特征码.Size = New System.Drawing.Size(75, 23)
        Me.Button清空特征码.TabIndex = 2
        Me.Button清空特征码.Text = "清空特征码"
        Me.Button清空特征码.UseVisualStyleBackColor = True
        '
        'Button确定保存
        '
        Me.Button确定保存.Location = New System.Drawing.Point(249, 271)
        Me.Button确定保存.Name = "Button确定保存"
        Me.Button确定保存.Size = New System.Drawing.Size(75, 23)
        Me.Button确定保存.TabIndex = 1
        Me.Button确定保存.Text = "确定保存"
        Me.Button确定保存.UseVisualStyleBackColor = True
        '
        'TextBox病毒库
        '
        Me.TextBox病毒库.Location = New System.Drawing.Point(6, 20)
        Me.TextBox病毒库.Multiline = True
        Me.TextBox病毒库.Name = "TextBox病毒库"
        Me.TextBox病毒库.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox病毒库.Size = New System.Drawing.Size(501, 245)
        Me.TextBox病毒库.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("方正美黑体繁体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 315)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 48)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "      温馨提示:当你确定保存病毒库的时候,请同时你自己添加病毒库到http://203.0.11" & _
            "3.7/feedback.asp网站上." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                               —" & _
            "—————3Q"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(492, 328)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(27, 34)
        Me.WebBrowser1.TabIndex = 2
        Me.WebBrowser1.Visible = False
        '
        '自定义病毒库
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 371)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "自定义病毒库"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自定义病毒库"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox病毒库 As System.Windows.Forms.TextBox
    Friend WithEvents Button确定保存 As System.Windows.Forms.Button
    Friend WithEvents Button清空特征码 As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
