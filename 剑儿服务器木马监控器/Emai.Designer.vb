<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Emai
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Emai))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox登录密码 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox登录用户 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox端口 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxstmp = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RadioButton每天 = New System.Windows.Forms.RadioButton()
        Me.RadioButton每隔 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox每天分 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox每天时 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox每隔 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox状态 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxmail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(137, 318)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 40)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "保存设置"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.TextBox登录密码)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TextBox登录用户)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TextBox端口)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TextBoxstmp)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.RadioButton每天)
        Me.GroupBox1.Controls.Add(Me.RadioButton每隔)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TextBox每天分)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextBox每天时)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox每隔)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboBox状态)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxmail)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(422, 364)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "发送邮箱设置"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(17, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(371, 12)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "提示:使用QQ邮箱发信请将密码修改为POP3密码（需在QQ邮箱设置然后生产一个）"
        '
        'TextBox登录密码
        '
        Me.TextBox登录密码.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TextBox登录密码.Location = New System.Drawing.Point(79, 66)
        Me.TextBox登录密码.Name = "TextBox登录密码"
        Me.TextBox登录密码.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox登录密码.Size = New System.Drawing.Size(231, 21)
        Me.TextBox登录密码.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "登录密码:"
        '
        'TextBox登录用户
        '
        Me.TextBox登录用户.Location = New System.Drawing.Point(79, 41)
        Me.TextBox登录用户.Name = "TextBox登录用户"
        Me.TextBox登录用户.Size = New System.Drawing.Size(231, 21)
        Me.TextBox登录用户.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "登录用户:"
        '
        'TextBox端口
        '
        Me.TextBox端口.Location = New System.Drawing.Point(258, 14)
        Me.TextBox端口.Name = "TextBox端口"
        Me.TextBox端口.Size = New System.Drawing.Size(52, 21)
        Me.TextBox端口.TabIndex = 21
        Me.TextBox端口.Text = "25"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(222, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "端口:"
        '
        'TextBoxstmp
        '
        Me.TextBoxstmp.Location = New System.Drawing.Point(79, 14)
        Me.TextBoxstmp.Name = "TextBoxstmp"
        Me.TextBoxstmp.Size = New System.Drawing.Size(137, 21)
        Me.TextBoxstmp.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(41, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "SMTP:"
        '
        'RadioButton每天
        '
        Me.RadioButton每天.AutoSize = True
        Me.RadioButton每天.Checked = True
        Me.RadioButton每天.Location = New System.Drawing.Point(185, 286)
        Me.RadioButton每天.Name = "RadioButton每天"
        Me.RadioButton每天.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton每天.TabIndex = 17
        Me.RadioButton每天.TabStop = True
        Me.RadioButton每天.Text = "每天到这个时间"
        Me.RadioButton每天.UseVisualStyleBackColor = True
        '
        'RadioButton每隔
        '
        Me.RadioButton每隔.AutoSize = True
        Me.RadioButton每隔.Location = New System.Drawing.Point(43, 286)
        Me.RadioButton每隔.Name = "RadioButton每隔"
        Me.RadioButton每隔.Size = New System.Drawing.Size(125, 16)
        Me.RadioButton每隔.TabIndex = 16
        Me.RadioButton每隔.Text = "每隔多久发一次"
        Me.RadioButton每隔.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(169, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "分钟发送一次服务器状态"
        '
        'TextBox每天分
        '
        Me.TextBox每天分.Location = New System.Drawing.Point(125, 244)
        Me.TextBox每天分.Name = "TextBox每天分"
        Me.TextBox每天分.Size = New System.Drawing.Size(35, 21)
        Me.TextBox每天分.TabIndex = 14
        Me.TextBox每天分.Text = "25"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(111, 247)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "："
        '
        'TextBox每天时
        '
        Me.TextBox每天时.Location = New System.Drawing.Point(79, 244)
        Me.TextBox每天时.Name = "TextBox每天时"
        Me.TextBox每天时.Size = New System.Drawing.Size(30, 21)
        Me.TextBox每天时.TabIndex = 12
        Me.TextBox每天时.Text = "25"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 247)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "发送邮件:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(127, 209)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 12)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "分钟发送一次服务器状态"
        '
        'TextBox每隔
        '
        Me.TextBox每隔.Location = New System.Drawing.Point(79, 206)
        Me.TextBox每隔.Name = "TextBox每隔"
        Me.TextBox每隔.Size = New System.Drawing.Size(43, 21)
        Me.TextBox每隔.TabIndex = 8
        Me.TextBox每隔.Text = "120"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "发送邮件:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(77, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "是否发送发件的状态信息到邮箱"
        '
        'ComboBox状态
        '
        Me.ComboBox状态.FormattingEnabled = True
        Me.ComboBox状态.Items.AddRange(New Object() {"否", "是"})
        Me.ComboBox状态.Location = New System.Drawing.Point(79, 159)
        Me.ComboBox状态.Name = "ComboBox状态"
        Me.ComboBox状态.Size = New System.Drawing.Size(231, 20)
        Me.ComboBox状态.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "发送状态:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(77, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(233, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "一个邮箱请填写，多个邮箱用" & Global.Microsoft.VisualBasic.ChrW(&H201C) & "。" & Global.Microsoft.VisualBasic.ChrW(&H201D) & "分开填写"
        '
        'TextBoxmail
        '
        Me.TextBoxmail.Location = New System.Drawing.Point(79, 115)
        Me.TextBoxmail.Name = "TextBoxmail"
        Me.TextBoxmail.Size = New System.Drawing.Size(231, 21)
        Me.TextBoxmail.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "收件邮箱:"
        '
        'Emai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 388)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Emai"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "邮件通知设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxmail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox状态 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox每隔 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox每天分 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox每天时 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton每天 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton每隔 As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox登录用户 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox端口 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxstmp As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox登录密码 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
