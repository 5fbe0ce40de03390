Imports System.Net.NetworkInformation
Imports Lookups.MemoryHelper

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private _eventCounter As Integer
    ''' <summary>
    ''' Compared with _activationCode before a report mail is sent; nothing sets them.
    ''' </summary>
    Public seri, dtseri As String

    ''' <summary>
    ''' Restores what the other handlers saved, then starts the schedule timer and the version
    ''' check. Each group has its own Try, so a bad value in one leaves the others loaded.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Both paths come from the executable's folder, so settings follow the program and not the
        ' working directory; ServerIniPath must be set here, before any of the GetINI calls below
        ' read server.ini.
        _configDirectory = Application.StartupPath
        ServerIniPath = Application.StartupPath & "\server.ini"
        Try
            ' ML holds the folders joined with "|", the form RemoveSelectedWatch writes.
            _watchedFolders = GetINI("监控目录", "ML", "", ServerIniPath)
            ' Splitting the saved list on "|" leaves an empty last entry after the trailing "|",
            ' and that entry is skipped; for example "C:\a|D:\b|" gives three entries and adds two
            ' folders.
            For Each folder As String In _watchedFolders.Split("|"c)
                If folder <> "" Then ListBox监控目录.Items.Add(folder)
            Next
            ' Each box is checked only when its key holds exactly the expected text; a missing key
            ' reads as "" and leaves the box unchecked, as does the "CheckState" value
            ' SaveRenameProtection writes on uncheck.
            CheckBox改名保护.Checked = GetINI("setup", "protect", "", ServerIniPath) = "Enabled"
            CheckBox开机运行.Checked = GetINI(DecodeString(3978), DecodeString(4000), "", ServerIniPath) = DecodeString(4012)
            CheckBox包含子目录.Checked = GetINI(DecodeString(4364), DecodeString(4392), "", ServerIniPath) = DecodeString(4402)
            CheckBox木马特征.Checked = GetINI(DecodeString(4614), DecodeString(4642), "", ServerIniPath) = DecodeString(4664)
        Catch ex As Exception
        End Try
        Try
            ' 过虑列表 becomes the include list and 过虑列表no the exclude list for the file event
            ' handlers, where an empty include list logs every path; 新建, 删除, 重命名 and 编辑 read the
            ' same sections as the four 日志 options.
            Dim logIni As String = Application.StartupPath & "\log.ini"
            过虑列表 = GetINI("允许存在的路径", "a", "", logIni)
            过虑列表no = GetINI("过虑", "a", "", logIni)
            日志添加 = 读取日志选项("日志添加", 日志添加)
            日志删除 = 读取日志选项("日志删除", 日志删除)
            日志更名 = 读取日志选项("日志更名", 日志更名)
            日志改变 = 读取日志选项("日志改变", 日志改变)
            日志特征码 = 读取日志选项("日志特征码", 日志特征码)
            新建 = 读取日志选项("日志添加", 新建)
            删除 = 读取日志选项("日志删除", 删除)
            重命名 = 读取日志选项("日志更名", 重命名)
            编辑 = 读取日志选项("日志改变", 编辑)
        Catch ex As Exception
        End Try
        Try
            ' Mail settings live in a separate file, and a missing file yields "" for every key,
            ' which leaves 邮件状态 off and no timer armed.
            Dim mailIni As String = Application.StartupPath & "\Docunment\服务器邮箱设置.ini"
            收件人 = GetINI("发送信息", "收件人", "", mailIni)
            邮件状态 = GetINI("发送信息", "邮件状态", "", mailIni)
            邮件每隔 = GetINI("发送信息", "邮件每隔", "", mailIni)
            邮件时 = GetINI("发送信息", "邮件时", "", mailIni)
            邮件分 = GetINI("发送信息", "邮件分", "", mailIni)
            邮件方式 = GetINI("发送信息", "邮件方式", "", mailIni)
            ' SmtpUrl, smtpPort, mailuser and maipass must all be non-empty before 发送邮件2 or 每天发邮件
            ' will send anything.
            SmtpUrl = GetINI("发送信息", "smtpurl", "", mailIni)
            smtpPort = GetINI("发送信息", "smtpPort", "", mailIni)
            mailuser = GetINI("发送信息", "mailuser", "", mailIni)
            maipass = GetINI("发送信息", "maipass", "", mailIni)
            ' The timers are armed as Emai's save arms them.
            If 邮件状态 = "1" Then
                Timer发送邮件.Enabled = True
                ' Minutes become milliseconds, so 邮件每隔 "30" gives 1800000; a blank or non-numeric
                ' value throws here, after Enabled is set, so the timer runs on its existing
                ' Interval.
                Timer发送邮件.Interval = CInt(邮件每隔) * 60 * 1000
                邮箱方式.Text = "每隔" & CStr(CInt(邮件每隔) * 60 * 1000)
                ' Any 邮件方式 other than "1" also arms the daily timer and replaces the label with
                ' the hour and minute, so both timers run together.
                If 邮件方式 <> "1" Then
                    Timer每天时间.Enabled = True
                    邮箱方式.Text = "每到" + 邮件时 + "时" + 邮件分
                End If
            End If
        Catch ex As Exception
        End Try
        Try
            ' Without the file, 自定义病毒库str keeps whatever value it held before.
            If IO.File.Exists(Application.StartupPath & "\病毒库\自定义病毒库.txt") Then
                自定义病毒库str = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\病毒库\自定义病毒库.txt")
            End If
            If IO.File.Exists(Application.StartupPath & "\MySkin.ini") Then
                ' The file's text is used as the skin file name, not as skin data.
                SkinEngine1.SkinFile = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\MySkin.ini")
            End If
            ' The first adapter with a non-empty physical address is kept; adapters that report
            ' none give "" and the loop moves on.
            For Each card As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                NetworkCardNumber = card.GetPhysicalAddress().ToString()
                If NetworkCardNumber <> "" Then Exit For
            Next
        Catch ex As Exception
        End Try
        ' These last calls sit outside any Try, so an exception from them leaves Form1_Load.
        EncodingDetection.SystemHelpers.LoadTrustedFiles()
        Timer_每分.Enabled = True
        ' The check loops while the agent refuses, so it is started once and not on a timer.
        StartVersionCheckThread(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' "1" or "True" turns an event kind on, "0" or "False" off; a missing key keeps the value.
    ''' </summary>
    Private Function 读取日志选项(ByVal section As String, ByVal current As Boolean) As Boolean
        ' Reads key "a" of the given section in log.ini; for example "True" gives True, "0" gives
        ' False, and "yes" falls through.
        Select Case GetINI(section, "a", "", Application.StartupPath & "\log.ini")
            Case "1", "True"
                Return True
            Case "0", "False"
                Return False
        End Select
        ' Any other text, including "" for a missing key, keeps the caller's current value.
        Return current
    End Function

    '日志中心: the log files and the rows of 操作日志表, newest first
    Public Sub 日志选项卡()
        Try
            ' Both lists are cleared before filling, so calling this again does not duplicate
            ' rows.
            ListBox日志列表.Items.Clear()
            ' If Data\Log does not exist GetFiles throws, and the Catch also skips loading the
            ' database rows.
            For Each file As String In IO.Directory.GetFiles(Application.StartupPath & "\Data\Log", "*.txt")
                ListBox日志列表.Items.Add(IO.Path.GetFileName(file))
            Next
            LogListView.Items.Clear()
            For Each row As DataRow In accessdb.读取数据库("select ID,操作类型,路径,操作用户,时间 from 操作日志表 order by 时间 desc").Rows
                ' The subitems are added in the same order as the columns selected in the query.
                Dim item As New ListViewItem(row("ID").ToString())
                item.SubItems.Add(row("操作类型").ToString())
                item.SubItems.Add(row("路径").ToString())
                item.SubItems.Add(row("操作用户").ToString())
                item.SubItems.Add(row("时间").ToString())
                LogListView.Items.Add(item)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button发送Email设置_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button发送Email设置.Click
        Try
            ' The form opens modeless, so every click opens another instance.
            Dim mailForm As New Emai()
            mailForm.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button清空目录_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button清空目录.Click
        Try
            If MsgBox("确定要删除所有目录吗?", MsgBoxStyle.YesNo, "操作提示") = MsgBoxResult.Yes Then
                停止监控()
                ListBox监控目录.Items.Clear()
                _watchedFolders = ""
                WriteINI("监控目录", "N", "", ServerIniPath)
                WriteINI("监控目录", "ML", _watchedFolders, ServerIniPath)
                Button停止监控.Enabled = False
                Button开始监控.Enabled = True
                Button删除选中.Enabled = False
                Button清空目录.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
