<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    '使用非受控资源覆盖 Dispose 以进行清除
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    '由 Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    '注意:
    '     下面的过程是 Windows 窗体设计器所必需的
    '     可以使用 Windows 窗体设计器修改它。
    '     不要使用代码编辑器修改它。
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox新建文件 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox编辑文件 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox删除文件 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox文件重命名 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox过虑 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_日志删除 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_日志更名 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_日志改变 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_日志添加 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_日志特征码 As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox删除文件 = New System.Windows.Forms.CheckBox
        Me.CheckBox文件重命名 = New System.Windows.Forms.CheckBox
        Me.CheckBox编辑文件 = New System.Windows.Forms.CheckBox
        Me.CheckBox新建文件 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox过虑 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckBox_日志特征码 = New System.Windows.Forms.CheckBox
        Me.CheckBox_日志删除 = New System.Windows.Forms.CheckBox
        Me.CheckBox_日志更名 = New System.Windows.Forms.CheckBox
        Me.CheckBox_日志改变 = New System.Windows.Forms.CheckBox
        Me.CheckBox_日志添加 = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(144, 303)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(131, 34)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "保存设置"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 17)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(411, 57)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "emule;emule # 若为目录则要存放到其子目录下*emule;*emule # 以*号开头则替换成文件" & _
            "所在路径*emule; # 若文件有重名 请删除非正常文件或更名后再删除;临时文件"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 130)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(423, 84)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "允许存在的路径"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox删除文件)
        Me.GroupBox2.Controls.Add(Me.CheckBox文件重命名)
        Me.GroupBox2.Controls.Add(Me.CheckBox编辑文件)
        Me.GroupBox2.Controls.Add(Me.CheckBox新建文件)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(423, 53)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "监控内容"
        '
        'CheckBox删除文件
        '
        Me.CheckBox删除文件.AutoSize = True
        Me.CheckBox删除文件.Location = New System.Drawing.Point(328, 20)
        Me.CheckBox删除文件.Name = "CheckBox删除文件"
        Me.CheckBox删除文件.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox删除文件.TabIndex = 3
        Me.CheckBox删除文件.Text = "删除文件"
        Me.CheckBox删除文件.UseVisualStyleBackColor = True
        '
        'CheckBox文件重命名
        '
        Me.CheckBox文件重命名.AutoSize = True
        Me.CheckBox文件重命名.Location = New System.Drawing.Point(216, 20)
        Me.CheckBox文件重命名.Name = "CheckBox文件重命名"
        Me.CheckBox文件重命名.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox文件重命名.TabIndex = 2
        Me.CheckBox文件重命名.Text = "文件重命名"
        Me.CheckBox文件重命名.UseVisualStyleBackColor = True
        '
        'CheckBox编辑文件
        '
        Me.CheckBox编辑文件.AutoSize = True
        Me.CheckBox编辑文件.Location = New System.Drawing.Point(116, 20)
        Me.CheckBox编辑文件.Name = "CheckBox编辑文件"
        Me.CheckBox编辑文件.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox编辑文件.TabIndex = 1
        Me.CheckBox编辑文件.Text = "编辑文件"
        Me.CheckBox编辑文件.UseVisualStyleBackColor = True
        '
        'CheckBox新建文件
        '
        Me.CheckBox新建文件.AutoSize = True
        Me.CheckBox新建文件.Location = New System.Drawing.Point(16, 20)
        Me.CheckBox新建文件.Name = "CheckBox新建文件"
        Me.CheckBox新建文件.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox新建文件.TabIndex = 0
        Me.CheckBox新建文件.Text = "新建文件"
        Me.CheckBox新建文件.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox过虑)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 220)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(423, 77)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "过虑（这些文件不会被监控，也不会被写入列表）"
        '
        'TextBox过虑
        '
        Me.TextBox过虑.Location = New System.Drawing.Point(6, 17)
        Me.TextBox过虑.Multiline = True
        Me.TextBox过虑.Name = "TextBox过虑"
        Me.TextBox过虑.Size = New System.Drawing.Size(411, 52)
        Me.TextBox过虑.TabIndex = 4
        Me.TextBox过虑.Text = ";这些文件不会被监控，也不会被写入列表，若是目录则需要绑定到该目录的子级目录底下"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBox_日志特征码)
        Me.GroupBox4.Controls.Add(Me.CheckBox_日志删除)
        Me.GroupBox4.Controls.Add(Me.CheckBox_日志更名)
        Me.GroupBox4.Controls.Add(Me.CheckBox_日志改变)
        Me.GroupBox4.Controls.Add(Me.CheckBox_日志添加)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 71)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(423, 53)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "日志列表过虑"
        '
        'CheckBox_日志特征码
        '
        Me.CheckBox_日志特征码.AutoSize = True
        Me.CheckBox_日志特征码.Location = New System.Drawing.Point(340, 20)
        Me.CheckBox_日志特征码.Name = "CheckBox_日志特征码"
        Me.CheckBox_日志特征码.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_日志特征码.TabIndex = 3
        Me.CheckBox_日志特征码.Text = "特征码"
        Me.CheckBox_日志特征码.UseVisualStyleBackColor = True
        '
        'CheckBox_日志删除
        '
        Me.CheckBox_日志删除.AutoSize = True
        Me.CheckBox_日志删除.Location = New System.Drawing.Point(262, 20)
        Me.CheckBox_日志删除.Name = "CheckBox_日志删除"
        Me.CheckBox_日志删除.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_日志删除.TabIndex = 3
        Me.CheckBox_日志删除.Text = "删除文件"
        Me.CheckBox_日志删除.UseVisualStyleBackColor = True
        '
        'CheckBox_日志更名
        '
        Me.CheckBox_日志更名.AutoSize = True
        Me.CheckBox_日志更名.Location = New System.Drawing.Point(172, 20)
        Me.CheckBox_日志更名.Name = "CheckBox_日志更名"
        Me.CheckBox_日志更名.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox_日志更名.TabIndex = 2
        Me.CheckBox_日志更名.Text = "文件重命名"
        Me.CheckBox_日志更名.UseVisualStyleBackColor = True
        '
        'CheckBox_日志改变
        '
        Me.CheckBox_日志改变.AutoSize = True
        Me.CheckBox_日志改变.Location = New System.Drawing.Point(94, 20)
        Me.CheckBox_日志改变.Name = "CheckBox_日志改变"
        Me.CheckBox_日志改变.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_日志改变.TabIndex = 1
        Me.CheckBox_日志改变.Text = "编辑文件"
        Me.CheckBox_日志改变.UseVisualStyleBackColor = True
        '
        'CheckBox_日志添加
        '
        Me.CheckBox_日志添加.AutoSize = True
        Me.CheckBox_日志添加.Location = New System.Drawing.Point(16, 20)
        Me.CheckBox_日志添加.Name = "CheckBox_日志添加"
        Me.CheckBox_日志添加.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_日志添加.TabIndex = 0
        Me.CheckBox_日志添加.Text = "新建文件"
        Me.CheckBox_日志添加.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 347)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "日志设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
