<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class 删除日志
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(删除日志))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button确定删除 = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox新建文件 = New System.Windows.Forms.CheckBox()
        Me.CheckBox编辑文件 = New System.Windows.Forms.CheckBox()
        Me.CheckBox重命名 = New System.Windows.Forms.CheckBox()
        Me.CheckBox删除文件 = New System.Windows.Forms.CheckBox()
        Me.CheckBox发现木马特征 = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Button确定删除)
        Me.GroupBox1.Controls.Add(Me.CheckBox发现木马特征)
        Me.GroupBox1.Controls.Add(Me.CheckBox删除文件)
        Me.GroupBox1.Controls.Add(Me.CheckBox重命名)
        Me.GroupBox1.Controls.Add(Me.CheckBox编辑文件)
        Me.GroupBox1.Controls.Add(Me.CheckBox新建文件)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 174)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "删除日志"
        '
        'Button确定删除
        '
        Me.Button确定删除.Location = New System.Drawing.Point(128, 134)
        Me.Button确定删除.Name = "Button确定删除"
        Me.Button确定删除.Size = New System.Drawing.Size(154, 34)
        Me.Button确定删除.TabIndex = 1
        Me.Button确定删除.Text = "确定删除"
        Me.Button确定删除.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Checked = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(216, 20)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowCheckBox = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 21)
        Me.DateTimePicker1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "删当天以前的文件夹和文件信息"
        '
        'CheckBox新建文件
        '
        Me.CheckBox新建文件.AutoSize = True
        Me.CheckBox新建文件.Location = New System.Drawing.Point(21, 63)
        Me.CheckBox新建文件.Name = "CheckBox新建文件"
        Me.CheckBox新建文件.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox新建文件.TabIndex = 2
        Me.CheckBox新建文件.Text = "新建文件"
        Me.CheckBox新建文件.UseVisualStyleBackColor = True
        '
        'CheckBox编辑文件
        '
        Me.CheckBox编辑文件.AutoSize = True
        Me.CheckBox编辑文件.Location = New System.Drawing.Point(99, 63)
        Me.CheckBox编辑文件.Name = "CheckBox编辑文件"
        Me.CheckBox编辑文件.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox编辑文件.TabIndex = 3
        Me.CheckBox编辑文件.Text = "编辑文件"
        Me.CheckBox编辑文件.UseVisualStyleBackColor = True
        '
        'CheckBox重命名
        '
        Me.CheckBox重命名.AutoSize = True
        Me.CheckBox重命名.Location = New System.Drawing.Point(177, 63)
        Me.CheckBox重命名.Name = "CheckBox重命名"
        Me.CheckBox重命名.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox重命名.TabIndex = 4
        Me.CheckBox重命名.Text = "重命名"
        Me.CheckBox重命名.UseVisualStyleBackColor = True
        '
        'CheckBox删除文件
        '
        Me.CheckBox删除文件.AutoSize = True
        Me.CheckBox删除文件.Location = New System.Drawing.Point(243, 63)
        Me.CheckBox删除文件.Name = "CheckBox删除文件"
        Me.CheckBox删除文件.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox删除文件.TabIndex = 5
        Me.CheckBox删除文件.Text = "删除文件"
        Me.CheckBox删除文件.UseVisualStyleBackColor = True
        '
        'CheckBox发现木马特征
        '
        Me.CheckBox发现木马特征.AutoSize = True
        Me.CheckBox发现木马特征.Location = New System.Drawing.Point(321, 63)
        Me.CheckBox发现木马特征.Name = "CheckBox发现木马特征"
        Me.CheckBox发现木马特征.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox发现木马特征.TabIndex = 6
        Me.CheckBox发现木马特征.Text = "发现木马特征"
        Me.CheckBox发现木马特征.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(186, 89)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(39, 39)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        '删除日志
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 198)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "删除日志"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "删除日志"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button确定删除 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox编辑文件 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox新建文件 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox重命名 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox删除文件 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox发现木马特征 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
