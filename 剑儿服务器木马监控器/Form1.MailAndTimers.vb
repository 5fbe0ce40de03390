Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds an HTML report with one table row per EventListView item and sends it through jmail;
    ''' it is called on worker threads by 新建文件, 发送邮件2 and 每天发邮件.
    ''' </summary>
    Public Sub 发送邮件()
        Try
            Dim mail As jmail.Message
            mail = New jmail.Message
            mail.Logging = True
            mail.Silent = True
            ' GB2312 lets the Chinese subject, sender name and table text go out in that code
            ' page.
            mail.Charset = "GB2312"
            mail.ContentType = "text/html"
            mail.From = mailuser
            mail.FromName = "剑儿木马"

            mail.ReplyTo = ""
            mail.Subject = "剑儿木马监控软件-木马日志  " & Now()
            mail.AddRecipient(收件人, "", "")
            Dim a As String
            a = ""
            a = a & "=====服务器上木马记录=====" & Now() & "<table width='100%' border='1'><tr><td>颜色</td><td>目录</td><td>木马名称</td><td>C-创建日期</td><td>CC-创建时长</td><td>M-修改日期</td><td>MC-修改时长</td></tr>"

            For i As Integer = 0 To Me.EventListView.Items.Count - 1
                ' Each row starts with a cell coloured by the item's BackColor, followed by the
                ' item text and subitems 1 to 3, so the body grows with every logged event.
                a = a & "<tr><td bgcolor=" & Me.EventListView.Items(i).BackColor.ToString & ">" & "" & "</td><td>" & Me.EventListView.Items(i).Text & "</td><td>" & Me.EventListView.Items(i).SubItems(1).Text & "</td><td>" & Me.EventListView.Items(i).SubItems(2).Text & "</td><td>" & Me.EventListView.Items(i).SubItems(3).Text & "</td></tr>"
            Next
            mail.Body = "<table width='50%' border='0'><tr><td bgcolor='#99ccff'>" & a & "</td></tr></table>"
            mail.MailServerUserName = mailuser
            mail.MailServerPassWord = maipass
            ' The server comes from SmtpUrl alone, with mailuser and maipass as the login.
            mail.Send(SmtpUrl, False)
            ' The counter only advances when Send returns without throwing.
            _mailSentCount = _mailSentCount + 1
            Me.MailCountLabel.Text = "邮件统计:" & _mailSentCount & "封"
        Catch ex As Exception
            '异常处理
        End Try
    End Sub
    ''' <summary>
    ''' Each tick starts a new thread, so the form never waits on the mail server, and nothing
    ''' checks whether an earlier send is still running.
    ''' </summary>
    Private Sub StartSendMailThread(ByVal sender As Object, ByVal e As EventArgs) Handles Timer发送邮件.Tick
        Try
            Dim tr2 As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf 发送邮件2))
            tr2.Start()
        Catch ex As Exception
            '异常处理
        End Try
    End Sub
    '思路是取出鼠标左键单击的文件的路径 
    '然后除出文件名,只留文件的目录,再用 
    'explorer.exe "目录" 命令来打开这个文件夹. 
    '其中 "目录" 的开始和结尾得加引号. 


    Public Sub 发送邮件2()
        ' _reportedEventCount is updated after each send, so a tick with no new rows sends
        ' nothing; for example, with 5 rows reported and 5 present it skips, but with 7 present it
        ' sends and records 7.
        If _reportedEventCount <> EventListView.Items.Count Then
            ' Besides complete SMTP settings, _activationCode must equal seri and 注册 must not be
            ' "试用版".
            If SmtpUrl.ToString <> "" And smtpPort.ToString <> "" And mailuser.ToString <> "" And maipass.ToString <> "" And _activationCode = seri And 注册 <> "试用版" Then
                Dim tr2 As String
                ' The status text is saved so it can be put back once the send finishes.
                tr2 = Me.ToolStripStatusLabel监控状态.Text
                Me.ToolStripStatusLabel监控状态.Text = "正在发送邮件.."
                发送邮件()
                _reportedEventCount = EventListView.Items.Count
                Me.ToolStripStatusLabel监控状态.Text = tr2
            End If
        End If
    End Sub

    Private Sub RemoveWatchFromMenu(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem4.Click
        Call RemoveSelectedWatch(Nothing, Nothing)
    End Sub
    Private Sub StopMonitorFromMenu(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem5.Click
        Call OnStopMonitorClick2(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The timer only starts the check; the hour and minute test inside 每天发邮件 decides whether
    ''' anything is sent.
    ''' </summary>
    Private Sub StartDailyMailThread(ByVal sender As Object, ByVal e As EventArgs) Handles Timer每天时间.Tick
        Try
            Dim tr2 As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf 每天发邮件))
            tr2.Start()
        Catch ex As Exception
            '异常处理
        End Try
    End Sub
    Public Sub 每天发邮件()
        Try
            If _reportedEventCount <> EventListView.Items.Count Then
                ' The daily path compares _activationCode with dtseri rather than seri.
                If SmtpUrl.ToString <> "" And smtpPort.ToString <> "" And mailuser.ToString <> "" And maipass.ToString <> "" And _activationCode = dtseri And 注册 <> "试用版" Then
                    ' The count is taken as reported only when the mail goes out, at the set minute.
                    If Now.Hour = CInt(邮件时) And Now.Minute = CInt(邮件分) Then
                        发送邮件()
                        ' Once the day's mail is sent the timer stops; in the code shown, only
                        ' Form1_Load or the mail settings form arm it again.
                        Timer每天时间.Enabled = False
                        _reportedEventCount = EventListView.Items.Count
                    End If
                End If
            End If
        Catch ex As Exception
            '异常处理
        End Try
    End Sub
    Private Sub OnRestartIisClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button重启IIS.Click
        Try
            ' The restart button runs the same routine as OnStartIisClick.
            Call OnStartIisClick(Nothing, Nothing)
        Catch ex As Exception
            '异常处理
        End Try
    End Sub
    Public Sub 重启iis2()
        Try
            Dim p2 As Process = New Process
            ' iisreset.exe is taken from the Windows system folder; Start returns without waiting
            ' for the reset to finish.
            p2.StartInfo.FileName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System) + "\iisreset.exe"
            p2.Start()
        Catch ex As Exception
            '异常处理
        End Try
    End Sub


    ''' <summary>
    ''' Runs on _cpuThread and reads one processor counter per call, moving through _cpuCounters on
    ''' successive clicks.
    ''' </summary>
    Public Sub 获取内存及CPU()
        Try
            Dim CPUCount As Integer = 0
            Dim CPUUsage As Integer = 0
            Dim strCPU1 As String = "Win32_PerfFormattedData_PerfOS_Processor.Name='_Total'"
            Dim strCPU As String = "ProcessorTime" & _cpuSampleIndex
            CPUUsage = CInt(_wmi.Get(strCPU1)(strCPU1 & "." & strCPU & ".").PercentProcessorTime)
            ' A reading of 0 leaves the CPU bar at its previous value, while the label still shows
            ' 0%.
            If CPUUsage > 0 Then

                Me.ProgressBarCPU管理.Maximum = 100
                Me.ProgressBarCPU管理.Value = CPUUsage
            End If

            ' The label shows the index counted from 1, so the first counter appears as "CPU管理1".
            Me.LabelCPU管理.Text = "CPU管理" & _cpuSampleIndex + 1 & " 使用情况:" & CPUUsage & "%"

            _cpuSampleIndex += 1
            ' Wraps the index, so with two counters the calls read 0, 1, 0, 1 and so on.
            If _cpuSampleIndex >= _cpuCounters.Length Then
                _cpuSampleIndex = 0
            End If
        Catch ex As Exception
        End Try

        Try
            _memoryInfo = New MEMORY_INFO() '内存数据
            ' GlobalMemoryStatus fills the structure with byte counts, and dividing by 1024 twice
            ' gives MB; for example 2147483648 bytes shows as 2048MB.
            GlobalMemoryStatus(_memoryInfo) '内存数据检测
            Me.Label内存管理.Text = _memoryInfo.dwMemoryLoad.ToString & "%"  '内存使用率
            Me.Label内存管理.Text = "内存管理 使用情况:" & CInt(_memoryInfo.dwAvailPhys / 1024 / 1024) & "MB-" & CInt(_memoryInfo.dwTotalPhys / 1024 / 1024) & "MB"   '内存使用情况
            Me.ProgressBar内存管理.Maximum = 100
            ' dwMemoryLoad is a percentage from 0 to 100, which fits the bar's Maximum.
            Me.ProgressBar内存管理.Value = CInt(_memoryInfo.dwMemoryLoad)
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub StartMemoryCpuThread(ByVal sender As Object, ByVal e As EventArgs) Handles Button_其它安全工具_获取内存及CPU.Click
        Try
            _cpuThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf 获取内存及CPU))
            _cpuThread.Start()
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub OpenContainingFolder(ByVal sender As Object, ByVal e As EventArgs) Handles NotifyIcon1.BalloonTipClicked
        Try
            ' The folder is opened only when a path is pending and TrayRestoreMarker is empty.
            If _currentPath <> "" And TrayRestoreMarker = "" Then
                ' Paths in "old→new" form keep the part after the arrow, so "C:\a.asp→C:\b.asp"
                ' becomes "C:\b.asp"; an arrow at position 0 is ignored.
                If _currentPath.LastIndexOf("→") > 0 Then
                    Dim s() As String = _currentPath.Split("→"c)
                    _currentPath = s(1)
                End If
                Dim filePath As String = _currentPath
                ' InStrRev gives the 1-based position of the last "\", and Mid keeps everything up
                ' to it, so "C:\web\x.asp" opens "C:\web\".
                Dim i As Integer = InStrRev(_currentPath, "\")
                System.Diagnostics.Process.Start(Mid(filePath, 1, i))
                ' Clearing the path means a second click does nothing until a new path is set.
                _currentPath = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Form1_Load also calls this once directly, and each later tick starts another check thread.
    ''' </summary>
    Private Sub StartVersionCheckThread(ByVal sender As Object, ByVal e As EventArgs) Handles Timer定时检测版本.Tick
        Try
            Dim th As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf 版本检测))
            th.Start()
        Catch ex As Exception
            '异常处理
        End Try
    End Sub


    Private Sub Timer木马特征_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer木马特征.Tick
        Try
            ' The hold on trojan mail ends: the next hit mails again.
            Me.Timer木马特征.Enabled = False


        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub OnResizeWindow(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Try
            ' When minimized, the window leaves the taskbar and is hidden, while other size
            ' changes are passed to 窗口改变.
            If Me.WindowState = FormWindowState.Minimized Then
                Me.ShowInTaskbar = False
                Me.Hide()
            Else
                Call 窗口改变()
            End If
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub ViewSelectedContent(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem8.Click
        Try
            Dim filePath As String
            Dim viewer As 查看内容
            Dim addr As String
            ' Uses column 2 (路径) of the first selected row; with nothing selected this throws and
            ' the Catch ignores the click.
            addr = Me.LogListView.SelectedItems(0).SubItems(2).Text
            If addr.LastIndexOf("→") > 0 Then
                Dim s() As String = addr.Split("→"c)
                addr = s(1)
            End If
            ' The "[可删除]" marker is removed to recover the real file path.
            filePath = addr.Replace("[可删除]", "")
            viewer = New 查看内容
            viewer.路径地址 = filePath
            viewer.ShowDialog()
        Catch ex As Exception
            '异常处理
        End Try
    End Sub


    Private Sub OpenSelectedFolder(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem7.Click
        Try
            Dim filePath As String
            Dim addr As String
            Dim linkpath As String
            addr = Me.LogListView.SelectedItems(0).SubItems(2).Text
            If addr.LastIndexOf("→") > 0 Then
                Dim s() As String = addr.Split("→"c)
                addr = s(1)
            End If
            filePath = addr.Replace("[可删除]", "")
            ' Keeps the folder with its trailing "\" and wraps it in quotes so paths with spaces
            ' reach explorer.exe as one argument.
            linkpath = Mid(filePath, 1, InStrRev(filePath, "\"))
            Process.Start("explorer.exe", """" & linkpath & """")
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub RemoveSelectedItems(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem6.Click
        Try
            Dim li As System.Windows.Forms.ListViewItem
            For Each li In Me.LogListView.SelectedItems
                Me.LogListView.Items.Remove(li)
            Next
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub OnPauseTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer暂停软件.Tick
        Try
            ' When the pause timer fires, monitoring stops through the same routine as the stop
            ' menu item.
            Call OnStopMonitorClick2(Nothing, Nothing)
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub AddScanFolder(ByVal sender As Object, ByVal e As EventArgs) Handles BT_查杀_添加目录.Click
        Try
            Dim a As String = ""
            If folderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If folderBrowserDialog1.SelectedPath.Trim <> "" Then
                    For i As Integer = 0 To Me.LB_查杀_目录.Items.Count - 1
                        ' The duplicate test compares exact trimmed text, so the same folder typed
                        ' with different letter case is added again.
                        If Me.LB_查杀_目录.Items(i).ToString = folderBrowserDialog1.SelectedPath.Trim Then
                            a = "已有相同目录!!"
                            MsgBox("已有相同目录!, 不要重复添加")
                        End If
                    Next
                    If a = "" Then
                        Dim path As String = folderBrowserDialog1.SelectedPath.Trim
                        Me.LB_查杀_目录.Items.Add(path)

                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub


    Private Sub ClearScanFolders(ByVal sender As Object, ByVal e As EventArgs) Handles BT_查杀_清空目录.Click
        Try
            If MsgBox("确定要删除所有目录吗?", MsgBoxStyle.YesNo, "操作提示") = MsgBoxResult.Yes Then
                Me.LB_查杀_目录.Items.Clear()
            End If
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

    Private Sub DecryptSignature(ByVal sender As Object, ByVal e As EventArgs) Handles Timer每隔5分钟保全日志.Tick
        Try
            ' Reloads 特征码, the signatures the file handlers scan for: the text downloaded from
            ' 特征码地址 is decrypted with 密key, which is itself first decrypted with _desKey; if
            ' either is empty or any step throws, the old signatures stay.
            If Me.特征码地址.ToString <> "" Then
                If Me.密key.ToString <> "" Then
                    特征码 = DecryptDES(EncodingDetection.SystemHelpers.DownloadText(特征码地址), DecryptDES(密key, _desKey))
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenLink(ByVal sender As Object, ByVal e As EventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.cr173.com")
        Catch ex As Exception
            '异常处理
        End Try
    End Sub

End Class
