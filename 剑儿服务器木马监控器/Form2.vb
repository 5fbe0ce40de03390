''' <summary>
''' Settings dialog that keeps the monitor's options in log.ini beside the executable and copies
''' them into shared fields on Form1. Load reads the path list, the filter text and the logging
''' flags into the controls. Save writes them back and updates Form1, unless both Form1.注册 and
''' Form1.过期 equal "是". Each of the four event checkboxes acts at once on click: it writes its key,
''' sets a Form1 flag and ticks the matching box of the 日志 group. All file access goes through
''' GetINI and WriteINI, which use section names as keys, each holding a single entry "a".
''' </summary>
Public Class Form2
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal lpReturnedString _
    As String, ByVal nSize As Integer, ByVal Filename As String) As Integer

    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal Filename As String) As Integer

    ''' <summary>
    ''' Fills a 256-space buffer and lets the API copy the value, or lpDefault, into it with a
    ''' terminating null. The text before the first Chr(0) is the result, so a stored value longer
    ''' than 255 characters comes back cut to fit.
    ''' </summary>
    Public Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim Temp As String = ""
        Temp = LSet(Temp, 256)
        Call GetPrivateProfileString(Section, AppName, lpDefault, Temp, Len(Temp), FileName)
        GetINI = Strings.Left(Temp, InStr(Temp, Chr(0)) - 1)
    End Function

    ''' <summary>
    ''' The third argument is the value written, not a default. The result is the API's return code,
    ''' zero on failure; no caller here checks it.
    ''' </summary>
    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

    Sub New()
        '-----------------------------------
        '初始化
        '-----------------------------------
        InitializeComponent()
        '-----------------------------------
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' When both fields equal "是", nothing is written and Form1 keeps its old settings.
            If Form1.注册 = "是" And Form1.过期 = "是" Then
                MsgBox("没有注册无法保存")
                Exit Sub
            End If
            ' The file receives the text boxes untrimmed, while Form1 gets trimmed copies below. A
            ' reload therefore shows any surrounding spaces again.
            Dim iniPath As String = Application.StartupPath & "\log.ini"
            WriteINI("允许存在的路径", "a", TextBox1.Text, iniPath)
            WriteINI("过虑", "a", TextBox过虑.Text, iniPath)
            ' Checked becomes the string "True" or "False", while the click handlers below
            ' write "1" or "0"; loading accepts either. These are the same keys the 监控内容
            ' checkboxes write on click, and a click there sets the box of this group as well.
            WriteINI("日志添加", "a", CheckBox_日志添加.Checked, Application.StartupPath & "\log.ini")
            WriteINI("日志删除", "a", CheckBox_日志删除.Checked, Application.StartupPath & "\log.ini")
            WriteINI("日志更名", "a", CheckBox_日志更名.Checked, Application.StartupPath & "\log.ini")
            WriteINI("日志改变", "a", CheckBox_日志改变.Checked, Application.StartupPath & "\log.ini")
            WriteINI("日志特征码", "a", CheckBox_日志特征码.Checked, Application.StartupPath & "\log.ini")

            ' These copies are what make the saved flags take effect without a restart. Load never
            ' sets them, so they change only here.
            Form1.日志添加 = CheckBox_日志添加.Checked
            Form1.日志删除 = CheckBox_日志删除.Checked
            Form1.日志更名 = CheckBox_日志更名.Checked
            Form1.日志改变 = CheckBox_日志改变.Checked
            Form1.日志特征码 = CheckBox_日志特征码.Checked


            Form1.过虑列表 = TextBox1.Text.Trim
            Form1.过虑列表no = TextBox过虑.Text.Trim
            MsgBox("设置已保存 并已立即生效")
            ' Closing only follows a full pass. Any exception skips the remaining steps and the
            ' message without notice, leaving earlier writes in place.
            Me.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Load only fills controls and touches no Form1 field. Until the user saves or clicks, the
    ''' running monitor keeps whatever state it already had.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim iniPath As String = Application.StartupPath & "\log.ini"
            TextBox1.Text = GetINI("允许存在的路径", "a", "", iniPath)
            TextBox过虑.Text = GetINI("过虑", "a", "", iniPath)

            ' Both checkbox groups read the same keys. A missing key reads as False, so its
            ' boxes are off and the remaining controls still load.
            CheckBox新建文件.Checked = GetINI("日志添加", "a", "False", iniPath)
            CheckBox编辑文件.Checked = GetINI("日志改变", "a", "False", iniPath)
            CheckBox文件重命名.Checked = GetINI("日志更名", "a", "False", iniPath)
            CheckBox删除文件.Checked = GetINI("日志删除", "a", "False", iniPath)




            CheckBox_日志添加.Checked = GetINI("日志添加", "a", "False", Application.StartupPath & "\log.ini")
            CheckBox_日志删除.Checked = GetINI("日志删除", "a", "False", Application.StartupPath & "\log.ini")
            CheckBox_日志更名.Checked = GetINI("日志更名", "a", "False", Application.StartupPath & "\log.ini")
            CheckBox_日志改变.Checked = GetINI("日志改变", "a", "False", Application.StartupPath & "\log.ini")
            CheckBox_日志特征码.Checked = GetINI("日志特征码", "a", "False", Application.StartupPath & "\log.ini")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Click runs after the box has toggled, so Checked is already the new state. The key and
    ''' Form1.新建 change at once, without Save.
    ''' </summary>
    Private Sub CheckBox新建文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox新建文件.Click
        Try
            If CheckBox新建文件.Checked Then
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志添加", "a", "1", iniPath)
                Form1.新建 = True
            Else
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志添加", "a", "0", iniPath)
                Form1.新建 = False
            End If
            ' Setting Checked in code does not raise Click, so this mirror cannot call back into
            ' the other group's handlers.
            CheckBox_日志添加.Checked = CheckBox新建文件.Checked

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like the 新建文件 handler, but for the 日志改变 key and Form1.编辑.
    ''' </summary>
    Private Sub CheckBox编辑文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox编辑文件.Click
        Try
            If CheckBox编辑文件.Checked Then
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志改变", "a", "1", iniPath)
                Form1.编辑 = True
            Else
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志改变", "a", "0", iniPath)
                Form1.编辑 = False
            End If
            CheckBox_日志改变.Checked = CheckBox编辑文件.Checked

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Works like the 新建文件 handler, but for the 日志更名 key and Form1.重命名.
    ''' </summary>
    Private Sub CheckBox文件重命名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox文件重命名.Click
        Try
            If CheckBox文件重命名.Checked Then
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志更名", "a", "1", iniPath)
                Form1.重命名 = True
            Else
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志更名", "a", "0", iniPath)
                Form1.重命名 = False
            End If
            CheckBox_日志更名.Checked = CheckBox文件重命名.Checked

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like the 新建文件 handler, but for the 日志删除 key and Form1.删除. If the dialog is later
    ''' saved, Save overwrites the "1" or "0" written here with "True" or "False".
    ''' </summary>
    Private Sub CheckBox删除文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox删除文件.Click
        Try
            If CheckBox删除文件.Checked Then
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志删除", "a", "1", iniPath)
                Form1.删除 = True
            Else
                Dim iniPath As String = Application.StartupPath & "\log.ini"
                WriteINI("日志删除", "a", "0", iniPath)
                Form1.删除 = False
            End If
            CheckBox_日志删除.Checked = CheckBox删除文件.Checked

        Catch ex As Exception

        End Try
    End Sub
End Class
