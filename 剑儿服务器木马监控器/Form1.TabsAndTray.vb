' Loads saved settings when tabs are selected, handles the tray-menu commands, sends feedback and
' copies or exports what the form shows. Selecting tab index 3 reads five small INI files through
' GetINI into form fields and checkboxes, creating any missing file with only a [Data] header,
' then starts the memory and CPU thread and calls two SystemHelpers routines; index 1 calls 日志选项卡
' instead. The tray items first restore the window (ShowInTaskbar, Show, WindowState Normal) and
' then switch tab, open Form2 or call another click handler. Exiting appends the event list to a
' dated log file and kills the process. Most handlers wrap their body in Try with an empty Catch,
' so failures pass silently.
Imports System.Threading
Imports System.IO
Imports System.Text.RegularExpressions
Imports EncodingDetection

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '切换选项卡时读取相应设置
    Private Sub LoadSettingsFromIni(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Any exception, such as CBool meeting text that is neither a Boolean nor a number, ends
        ' the whole load at once, so the later files stay unread and StartMemoryCpuThread is not
        ' reached.
        Try
            '日志选项卡
            If TabControl1.SelectedIndex = 1 Then
                日志选项卡()
            End If
            ' The files are reread on each selection of index 3, so edits made to them since the
            ' last visit show up in the controls.
            If TabControl1.SelectedIndex = 3 Then
                Dim 是否存在对应文件 As Boolean
                '其他安全工具
                '自动重启IIS
                是否存在对应文件 = My.Computer.FileSystem.FileExists(Application.StartupPath & "\data\config\iisautorestart.ini")
                ' The check uses Application.StartupPath while GetINI and WriteAllText use
                ' _configDirectory; a file created below is only seen here on the next visit when
                ' both point to the same folder.
                If 是否存在对应文件 = True Then
                    ' A missing key, as in the bare "[Data]" an Else branch below writes, reads
                    ' as False, so the later settings and StartMemoryCpuThread still run.
                    Me.IisRestartEnabled = CBool(GetINI("Data", "enable", "False", _configDirectory & "\data\config\iisautorestart.ini"))
                    ' Hour and minute default to an empty string, which sets the combo box text to
                    ' empty rather than choosing an item.
                    Me.IisRestartHour = GetINI("Data", "hour", "", _configDirectory & "\data\config\iisautorestart.ini")
                    Me.IisRestartMinute = GetINI("Data", "minute", "", _configDirectory & "\data\config\iisautorestart.ini")
                    ComboBox_其它安全工具_定时重启iis时.Text = Me.IisRestartHour
                    ComboBox_其它安全工具_定时重启iis分.Text = Me.IisRestartMinute
                    If Me.IisRestartEnabled = True Then
                        CheckBox_其它安全工具_定时重启iis.Checked = True
                    Else
                        CheckBox_其它安全工具_定时重启iis.Checked = False
                    End If
                Else
                    ' Appending to a file that does not exist creates it with just the header, so
                    ' on the next visit every key falls back to its GetINI default.
                    My.Computer.FileSystem.WriteAllText(_configDirectory & "\data\config\iisautorestart.ini", "[Data]", True)
                End If

                '自动重启服务器
                是否存在对应文件 = My.Computer.FileSystem.FileExists(Application.StartupPath & "\data\config\TimingRestart.ini")
                If 是否存在对应文件 = True Then
                    Me.ServerRestartEnabled = CBool(GetINI("Data", "enable", "False", _configDirectory & "\data\config\TimingRestart.ini"))
                    Me.ServerRestartHour = GetINI("Data", "hour", "", _configDirectory & "\data\config\TimingRestart.ini")
                    Me.ServerRestartMinute = GetINI("Data", "minute", "", _configDirectory & "\data\config\TimingRestart.ini")
                    ComboBox其它安全工具_定时重启服务器时.Text = Me.ServerRestartHour
                    ComboBox其它安全工具_定时重启服务器分.Text = Me.ServerRestartMinute
                    If Me.ServerRestartEnabled = True Then
                        CheckBox其它安全工具_定时重启系统.Checked = True
                    Else
                        CheckBox其它安全工具_定时重启系统.Checked = False
                    End If
                Else
                    My.Computer.FileSystem.WriteAllText(_configDirectory & "\data\config\TimingRestart.ini", "[Data]", True)
                End If
                '防木马
                是否存在对应文件 = My.Computer.FileSystem.FileExists(Application.StartupPath & "\data\config\防木马.ini")
                If 是否存在对应文件 = True Then
                    ' This setting is stored under the key 阻止加密木马 rather than enable, with the
                    ' same False default.
                    CheckBox_防止ASP加密的木马运行.Checked = CBool(GetINI("Data", "阻止加密木马", "False", _configDirectory & "\data\config\防木马.ini"))
                Else
                    My.Computer.FileSystem.WriteAllText(_configDirectory & "\data\config\防木马.ini", "[Data]", True)
                    ' Unlike the two restart blocks, the missing-file cases from here on also
                    ' clear their checkboxes explicitly.
                    CheckBox_防止ASP加密的木马运行.Checked = False
                End If
                '防SYN洪水攻击
                是否存在对应文件 = My.Computer.FileSystem.FileExists(Application.StartupPath & "\data\config\SynResist.ini")
                If 是否存在对应文件 = True Then
                    CheckBox防止SYN洪水攻击.Checked = CBool(GetINI("Data", "enable", "False", _configDirectory & "\data\config\SynResist.ini"))
                Else
                    My.Computer.FileSystem.WriteAllText(_configDirectory & "\data\config\SynResist.ini", "[Data]", True)
                    CheckBox防止SYN洪水攻击.Checked = False
                End If
                '危险组件
                是否存在对应文件 = My.Computer.FileSystem.FileExists(Application.StartupPath & "\data\config\WscriptShell.ini")
                If 是否存在对应文件 = True Then
                    CheckBox_关闭WscriptShell.Checked = CBool(GetINI("Data", "enable", "False", _configDirectory & "\data\config\WscriptShell.ini"))
                    ' One file holds two separate keys, enable and enableShellApplication, each
                    ' read with a False default.
                    CheckBox_关闭shellapplication.Checked = CBool(GetINI("Data", "enableShellApplication", "False", _configDirectory & "\data\config\WscriptShell.ini"))
                Else
                    My.Computer.FileSystem.WriteAllText(_configDirectory & "\data\config\WscriptShell.ini", "[Data]", True)
                    CheckBox_关闭WscriptShell.Checked = False
                    CheckBox_关闭shellapplication.Checked = False
                End If
                ' The memory and CPU thread is started again each time this tab is selected, but only
                ' after every setting above has loaded.
                StartMemoryCpuThread(Nothing, Nothing)
                SystemHelpers.获取硬盘序列号()
                SystemHelpers.读取windows远程3389端口()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Function DealWithBlank(ByVal str As String) As String  '总结-替换掉所有空白
        str = Regex.Replace(str, "^\s+", "", RegexOptions.Multiline)   '开头
        str = Regex.Replace(str, "(?:\s+," & vbNewLine & ")+\s+?|\,?" & vbNewLine & ",?$", ",", RegexOptions.Multiline)  '回车
        str = Regex.Replace(str, "http://[^\s]*", "")        '链接
        str = Regex.Replace(str, "\s+$", "")
        Return str
    End Function

    Public Sub 打开日志()
        Try
            Dim logname, path As String
            Dim logary() As String
            ' The log name is the list item text up to its first dot with ".txt" added, so an item
            ' "name.log" opens Data\Log\name.txt.
            logary = ListBox日志列表.Text.Split("."c)
            logname = logary(0).ToString & ".txt"

            path = Application.StartupPath & "\Data\Log\" & logname
            _openedLogPath = path
            GroupBox4.Text = logname & "----在表格内右键复制或者按Ctrl+C都可以复制表格中行到剪切板"

            Dim openFileDialog As New OpenFileDialog
            Dim dr As DataTable = New DataTable()
            Dim logcontent As String
            logcontent = String.Empty
            If path.ToString = "" Then
                MsgBox("没有文件", MsgBoxStyle.OkOnly)
                _logLoadThread.Abort()
                Exit Sub
            End If
            Dim counter As Integer = 0
            Dim sumTyped As Integer = 0
            ' Using closes the reader even when ReadToEnd throws; StreamReader picks the encoding
            ' from a byte-order mark and otherwise reads UTF-8.
            Using fs As System.IO.StreamReader = New System.IO.StreamReader(path)
                logcontent = fs.ReadToEnd()
            End Using
            logcontent = DealWithBlank(logcontent)
            ListBox日志列表.Enabled = True
            ' When this runs on _logLoadThread itself, Abort raises ThreadAbortException inside
            ' the Try; the empty Catch receives it, but the runtime rethrows it at the end of the
            ' Catch, so the thread still ends.
            _logLoadThread.Abort()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The timer's ticks have no effect, since the handler body is empty.
    ''' </summary>
    Private Sub DoNothing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer打开日志.Tick
        Try

        Catch ex As Exception

        End Try
    End Sub

    '查看相关日志
    Private Sub LookupSelectedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox日志列表.Click
        Try
            Dim param() As String
            Dim p As String
            ' Only the text before the first "(" is passed on; an item "abc(12)" gives "abc", and
            ' an item that is empty or starts with "(" is skipped.
            param = ListBox日志列表.Text.Split("("c)
            p = param(0)
            If p <> "" Then
                SystemHelpers.PopulateListView(p, "", "", "")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it repeats the last two steps of 打开日志.
    ''' </summary>
    Private Sub FinishLogLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ListBox日志列表.Enabled = True
            _logLoadThread.Abort()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' KeyUp fires after the key has already changed the text, so the code accepts or rolls back
    ''' afterwards: typing "12a" stores "12" after each digit, then restores "12" when "a" is
    ''' released. Ctrl, Shift and other non-listed keys also trigger a rollback.
    ''' </summary>
    Private Sub ValidateQqKeyInput(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles QQ.KeyUp
        Try
            ' VB evaluates And before Or, so each range groups correctly. 48–57 are top-row
            ' digits and 96–105 numpad digits.
            If e.KeyValue > 47 And e.KeyValue < 58 Or e.KeyValue > 95 And e.KeyValue < 106 Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Insert Or e.KeyValue = Keys.Delete Then
                _acceptedQqText = QQ.Text
            Else
                QQ.Text = _acceptedQqText
                QQ.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SubmitFeedback(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim reurl As String
            ' Both fields must be non-blank after trimming before anything is sent.
            If QQ.Text.Trim = "" Then
                MsgBox("请填写你的qq号码!", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If TextBox反馈内容.Text.Trim = "" Then
                MsgBox("请填写你的问题或者建议!", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Only the feedback text goes through Uri.EscapeDataString; HttpUrl, the QQ text and
            ' NetworkCardNumber go into the query string as they are, and the request is a GET
            ' made by WebBrowser1.
            reurl = "http://feedback.example/feedback.asp?diqu=" & HttpUrl & "&jiajie=" & Uri.EscapeDataString(TextBox反馈内容.Text.Trim()) & "&hi=" & QQ.Text.Trim() & "&omg=" & NetworkCardNumber
            WebBrowser1.Navigate(reurl)
            ' Navigate returns before the page loads, so this short pause blocks the UI thread and
            ' the request may still be running when the box is cleared.
            Thread.Sleep(200)
            TextBox反馈内容.Text = ""
            MsgBox("感谢你的支持!", MsgBoxStyle.OkOnly)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CopyDiskNumber(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel硬盘号.Click
        Try
            Clipboard.SetDataObject(ToolStripStatusLabel硬盘号.Text)
            MsgBox("复制成功", MsgBoxStyle.OkOnly)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowMainWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示窗口ToolStripMenuItem.Click
        Try
            Me.ShowInTaskbar = True
            Me.Show()
            Me.WindowState = FormWindowState.Normal
            ' IsHidden is reset together with the window becoming visible again.
            IsHidden = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ExportLogsAndExit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭程序ToolStripMenuItem.Click
        Try
            If MsgBox("退出将停止监控", MsgBoxStyle.YesNo, "请选择") = MsgBoxResult.Yes Then
                Dim FI As FileInfo
                Dim fstreamWriter As StreamWriter
                Dim fpath As String
                ' The name is the date as yyyy-M-d, which holds no path separator.
                fpath = Application.StartupPath & "\data\Log\" & Now.ToString("yyyy-M-d") & ".txt"
                If My.Computer.FileSystem.FileExists(fpath) = False Then '检查是否存在文件
                    FI = New FileInfo(fpath)  '我只是给文件路径，让它创建文件
                    fstreamWriter = FI.CreateText()
                    For i As Integer = 0 To EventListView.Items.Count - 1
                        ' And, not AndAlso, evaluates all three sub-items; a row with fewer than
                        ' four makes SubItems throw, the empty Catch ends the export, and Kill is
                        ' never reached, so the program keeps running.
                        If EventListView.Items(i).SubItems(1).Text.ToString() <> "" And EventListView.Items(i).SubItems(2).Text.ToString() <> "" And EventListView.Items(i).SubItems(3).Text.ToString() <> "" Then
                            ' A row with text "5" and sub-items "A", "B", "C" is written as
                            ' "5次危险操作----基于A初始化对象--->B操作执行--->C".
                            fstreamWriter.WriteLine(String.Format("{0}----基于{1}--->{2}--->{3}", EventListView.Items(i).Text & "次危险操作", EventListView.Items(i).SubItems(1).Text & "初始化对象", EventListView.Items(i).SubItems(2).Text & "操作执行", EventListView.Items(i).SubItems(3).Text))
                        End If
                    Next
                    fstreamWriter.Close()
                Else
                    ' The old content is read in full first because CreateText truncates the file;
                    ' WriteLine then adds a newline after it, leaving a blank line when the old
                    ' text already ended with one.
                    Dim fread As String = My.Computer.FileSystem.ReadAllText(fpath)
                    FI = New FileInfo(fpath)  '我只是给文件路径，让它创建文件
                    fstreamWriter = FI.CreateText()
                    fstreamWriter.WriteLine(fread)

                    For i As Integer = 0 To EventListView.Items.Count - 1
                        If EventListView.Items(i).SubItems(1).Text.ToString() <> "" And EventListView.Items(i).SubItems(2).Text.ToString() <> "" And EventListView.Items(i).SubItems(3).Text.ToString() <> "" Then
                            fstreamWriter.WriteLine(String.Format("{0}----基于{1}--->{2}--->{3}", EventListView.Items(i).Text & "次危险操作", EventListView.Items(i).SubItems(1).Text & "初始化对象", EventListView.Items(i).SubItems(2).Text & "操作执行", EventListView.Items(i).SubItems(3).Text))
                        End If
                    Next
                    fstreamWriter.Close()
                End If
                ' Kill ends the process without running FormClosing or other shutdown code; the
                ' writer was closed above, so the log is already flushed.
                Process.GetCurrentProcess.Kill()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RestoreWindowAndRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加目录ToolStripMenuItem.Click
        Try
            Me.ShowInTaskbar = True
            Me.Show()
            Me.WindowState = FormWindowState.Normal
            ' Calls the add-directory button handler directly, passing Nothing for sender and
            ' arguments.
            Button添加目录_Click(Nothing, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowLogTab(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 日志中心ToolStripMenuItem.Click
        Try
            Me.ShowInTaskbar = True
            Me.Show()
            Me.WindowState = FormWindowState.Normal
            ' Changing SelectedTab raises SelectedIndexChanged, so LoadSettingsFromIni runs
            ' whenever the selection actually changes.
            Me.TabControl1.SelectedTab = 监控日志中心
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenForm2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 监控设置ToolStripMenuItem.Click
        Try
            Me.ShowInTaskbar = True
            Me.Show()
            Me.WindowState = FormWindowState.Normal
            ' Each click creates a new Form2, so several can be open at the same time.
            Dim f2 As New Form2
            f2.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub StartMonitorFromTray(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始监控ToolStripMenuItem.Click
        ' No Try here, so exceptions from OnStartMonitorClick reach the caller.
        Call OnStartMonitorClick(Nothing, Nothing)
    End Sub
    Private Sub StopMonitorFromTray(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停止监控ToolStripMenuItem.Click
        ' Likewise, exceptions from OnStopMonitorClick2 are not caught in this handler.
        Call OnStopMonitorClick2(Nothing, Nothing)
    End Sub
End Class
