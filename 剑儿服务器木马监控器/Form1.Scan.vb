' Scans chosen folders for web trojans using two background threads: one walks the folders and
' queues matching file paths in a list box, and the other takes paths from the front of that list,
' reads each file, optionally replaces a given text in it and checks it against keyword
' signatures. The start button starts the walk and a timer. The timer starts the scan thread once
' the queue holds a file, and the scan thread resets the button when it finds the queue empty. The
' result list's context menu opens a flagged file or its folder. Other handlers start and stop the
' iisadmin service, run timed actions, save the skin choice and store an INI setting.
Imports System.Threading
Imports System.IO
Imports System.ServiceProcess
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '授权信息

    Dim 计划任务小时 As String
    Dim 计划任务分钟 As String
    '设置时间

    Private Sub OnStartButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_查杀_开始查杀.Click
        Try

            ' The scan is refused only when both fields hold these exact values, and the message
            ' shown is the decrypted form of the given text.
            If 注册 = "密钥碰撞失败" And 过期 = "过期" Then
                MsgBox(DecryptDES("密钥不一致", _desKey)) : Exit Sub
            End If

            ' Both counters are reset on start and on stop alike, so a new scan's progress and
            ' trojan count begin at zero.
            _trojansFound = 0
            _filesScanned = 0

            If Me.BT_查杀_开始查杀.Text = "开始查杀" Then
                If Me.LB_查杀_目录.Items.Count = 0 Then
                    ' After the message, the folder picker is opened, but the type check below
                    ' still runs; if no folder was added, the directory walk exits at once and
                    ' queues nothing.
                    MsgBox("请先选择你想要执行查杀的目录") : Me.AddScanFolder(Nothing, Nothing)
                End If
                If Me.TB_查杀_文件类型.Text.Trim = "" Then
                    MsgBox("木马文件的类型必需的") : Me.TB_查杀_文件类型.Focus() : Exit Sub
                End If
                ' Replacement searches for the trojan text, so with that text empty, replacing is
                ' turned off.
                If Me.TB_查杀_木马内容.Text.Trim = "" Then : Me.CB_查杀_替换木马.Checked = False : End If
                Me.PB_查杀_查杀放大镜.Visible = True
                Me.BT_查杀_开始查杀.Text = "停止查杀"
                '清空前面的历史数据
                Me.LB_查杀_结果.Items.Clear()
                Me.LB_查杀_状况.Visible = True
                Me.LB_查杀_等待查杀.Visible = True
                Me.LB_查杀_代查杀文件.Items.Clear()
                ' The timer is enabled before the walk starts; its tick starts the scan thread
                ' only once the walk has queued a first file.
                Me.Timer开始查杀木马.Enabled = True
                _scanDirectoryThread = New Thread(AddressOf 递归目录)
                _scanDirectoryThread.Start()
            Else
                Me.PB_查杀_查杀放大镜.Visible = False
                Me.BT_查杀_开始查杀.Text = "开始查杀"
                ' Stopped before the timer has started the scan thread, there is none yet, and the
                ' timer must not start one afterwards.
                Me.Timer开始查杀木马.Enabled = False
                '停止线程
                If _fileScanThread IsNot Nothing Then _fileScanThread.Abort()
                _scanDirectoryThread.Abort()
            End If
        Catch ex As Exception

        End Try
    End Sub

    '递归目录下的所有文件
    Sub 递归目录()
        ' Walks each listed folder in order and its subfolders, queuing the files for the scan
        ' thread.
        Try
            If Me.LB_查杀_目录.Items.Count > 0 Then
                For i As Integer = 0 To Me.LB_查杀_目录.Items.Count - 1
                    ListFiles(Me.LB_查杀_目录.Items.Item(i).ToString, True)
                Next
            Else
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    '查找所有文件
    Sub ListFiles(ByVal folder As String, ByVal recursive As Boolean)
        ' One try covers the whole folder, so an error in one folder (for example, access denied)
        ' skips the rest of that folder and its subfolders, while sibling folders, each handled in
        ' their own call, go on.
        Try
            Dim di As DirectoryInfo = New DirectoryInfo(folder)
            Dim fi As FileInfo
            Dim diA() As DirectoryInfo
            Dim fiA() As FileInfo
            Dim array(3) As String
            ' Types are separated by ";" or "|", empty ones skipped, and each gets a "*" in front.
            ' For example, "*.asp;*.php;" gives "**.asp" and "**.php". A file matching two
            ' patterns is queued twice.
            Dim arraya() As String = Me.TB_查杀_文件类型.Text.Split(New Char() {";"c, "|"c}, StringSplitOptions.RemoveEmptyEntries)
            For i2 As Integer = 0 To arraya.Length - 1
                fiA = di.GetFiles("*" + arraya(i2).ToString)
                For i As Integer = 0 To fiA.Length - 1
                    fi = fiA(i)
                    ' The scan thread takes items from this list, so both change it on the window's thread.
                    Me.Invoke(Sub() Me.LB_查杀_代查杀文件.Items.Add(fi.FullName))
                    ' Each queued file costs 100 ms here, against 500 ms per file on the scan
                    ' side.
                    Thread.Sleep(100)
                Next
            Next
            ' Subfolders are visited depth-first, after all files of the current folder are
            ' queued.
            If recursive = True Then
                diA = di.GetDirectories
                For i As Integer = 0 To diA.Length - 1
                    Dim di2 As DirectoryInfo
                    di2 = diA(i)
                    ListFiles(di2.FullName, True)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    '查找文件
    Sub FindFile(ByVal dir1 As String)
        ' Same queueing as ListFiles, but subfolders are walked before this folder's files, and
        ' each path is built as the folder string plus a backslash plus the file name.
        Dim di As New DirectoryInfo(dir1)
        Dim array() As String
        Dim d3 As DirectoryInfo
        Dim f1 As FileInfo
        Try
            For Each d3 In di.GetDirectories()
                FindFile(di.ToString() + "\" + d3.ToString())
            Next
            array = Me.TB_查杀_文件类型.Text.Split(New Char() {";"c, "|"c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To array.Length - 1
                For Each f1 In di.GetFiles("*" + array(i).ToString())
                    Me.Invoke(Sub() Me.LB_查杀_代查杀文件.Items.Add(dir1 + "\" + f1.ToString()))
                    Thread.Sleep(100)
                Next
                ' An extra 200 ms pause follows each file type.
                Thread.Sleep(200)
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''运行开始查杀木马
    Sub 开始查杀()
        Try
            Dim 路径 As FileInfo
            Dim 扩展名 As Object
            Dim 第一网址 As String
            Dim 第二网址 As String
            Dim 文件内容 As String
            Dim 编码 As System.Text.Encoding
            Dim 路径目录 As String
            Dim 木马文件 As Integer
            Dim 替换木马后面加上的内容 As String
            '开始搜索
            Do
                ' The loop ends the first time it finds the queue empty, which also ends this
                ' thread's work.
                If Me.LB_查杀_代查杀文件.Items.Count = 0 Then Exit Do
                Try
                    第一网址 = Me.TB_查杀_木马内容.Text
                    第二网址 = Me.TB_查杀_替换内容.Text
                    文件内容 = ""
                    ' The maximum is remaining plus finished files, taken before the increment.
                    ' For example, 10 queued and 3 scanned gives 13, and the value set below is
                    ' then 4.
                    Me.PB_查杀_进度.Maximum = Me.LB_查杀_代查杀文件.Items.Count + Me._filesScanned
                    _filesScanned = _filesScanned + 1
                    路径目录 = Me.LB_查杀_代查杀文件.Items.Item(0).ToString()
                    扩展名 = Path.GetExtension(路径目录)
                    路径 = My.Computer.FileSystem.GetFileInfo(路径目录)
                    ' CInt rounds the size in KB, so 1,048,000 bytes (1023.4 KB) passes, while
                    ' 1,048,100 bytes (1023.5 KB, rounded to 1024) does not. Any extension
                    ' containing "htm" or "txt" is also sent to the else branch.
                    If CInt(路径.Length / 1024) < 1024 And _
                        扩展名.ToString.ToLower.Contains("htm") = False And _
                        扩展名.ToString.ToLower.Contains("txt") = False And _
                        扩展名.ToString.ToLower.Contains("html") = False Then
                        编码 = EncodingDetection.SystemHelpers.DetectFileEncoding(路径目录)
                        ' When no encoding is detected, the system default encoding is used, and
                        ' the same encoding is used for the rewrite below.
                        If 编码 Is Nothing Then 编码 = System.Text.Encoding.Default
                        Me.LB_查杀_状况.Text = "正在查杀的木马文件" + 路径目录
                        文件内容 = My.Computer.FileSystem.ReadAllText(路径目录, 编码)
                        木马文件 = 0
                        ' A file is rewritten only when the trojan text is set, replacing is
                        ' checked, the text occurs in the file and the replacement text is not
                        ' empty; it is then overwritten, not appended to.
                        If Me.TB_查杀_木马内容.Text.Trim() <> "" And Me.CB_查杀_替换木马.Checked = True Then
                            If InStr(文件内容, Me.TB_查杀_木马内容.Text) <> 0 Then
                                If Me.CB_查杀_替换木马.Checked = True And 第二网址.ToString() <> "" Then
                                    文件内容 = 文件内容.Replace(Me.TB_查杀_木马内容.Text, Me.TB_查杀_替换内容.Text)
                                    My.Computer.FileSystem.WriteAllText(路径目录, 文件内容, False, 编码)
                                    木马文件 = 1
                                End If
                            End If
                        End If
                        替换木马后面加上的内容 = "木马文件"
                        ' The keyword check runs only for files that were not rewritten. Only
                        ' keyword hits get the "木马文件" prefix, and rewritten files are listed with
                        ' the bare path.
                        If 木马文件 = 0 And Me.CB_查杀_查找木马.Checked = True Then
                            If EncodingDetection.SystemHelpers.FindFirstMatchingKeyword(文件内容, 特征码).ToString() <> "" Then
                                木马文件 = 1
                            Else
                                替换木马后面加上的内容 = ""
                            End If
                        Else
                            替换木马后面加上的内容 = ""
                        End If
                        If 木马文件 > 0 Then
                            Me.LB_查杀_结果.Items.Add(替换木马后面加上的内容 + 路径目录)
                            _trojansFound = _trojansFound + 1
                            Me.LB_查杀_发现木马.Visible = True
                            Me.LB_查杀_发现木马.Text = "发现木马" & _trojansFound & "个"
                        End If
                        Me.PB_查杀_进度.Value = Me._filesScanned
                        Me.LB_查杀_等待查杀.Text = "共" & Me.LB_查杀_代查杀文件.Items.Count & "需要查杀，已查杀" & Me._filesScanned & "个"
                        ' The front item is removed only after the file is handled, so the path
                        ' read at the start of this pass is the one removed.
                        Me.Invoke(Sub() Me.LB_查杀_代查杀文件.Items.Remove(Me.LB_查杀_代查杀文件.Items(0)))
                    Else
                        ' Files that are too large or have an htm/txt-like extension are listed as
                        ' skipped and still leave the queue, but the progress bar is not moved for
                        ' them.
                        Me.LB_查杀_结果.Items.Add("不是查杀的文件类型" + 路径目录)
                        Me.Invoke(Sub() Me.LB_查杀_代查杀文件.Items.Remove(Me.LB_查杀_代查杀文件.Items(0)))
                    End If
                Catch ex As Exception
                    ' A file that cannot be read leaves the queue, and the scan goes on.
                    Me.Invoke(Sub() Me.LB_查杀_代查杀文件.Items.Remove(Me.LB_查杀_代查杀文件.Items(0)))
                End Try
                Thread.Sleep(500)
            Loop
            ' These steps run once the queue is empty, leaving the button ready for a new scan.
            Me.LB_查杀_状况.Text = "共查杀到" & _trojansFound & "个木马文件！您可自行在要木马的目录中查找被我改的文件！"
            Me.PB_查杀_查杀放大镜.Visible = False
            Me.BT_查杀_开始查杀.Text = "开始查杀"
            Me.Invoke(Sub() Me.LB_查杀_代查杀文件.Items.Clear())
            '停止线程: the directory walk first, as this thread's own Abort ends it here
            _scanDirectoryThread.Abort()
            _fileScanThread.Abort()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnResultItemOpen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_查杀_查看内容右键.Click
        Try
            Dim 路径地址 As String
            ' Result entries are either a bare path or "木马文件" plus a path. An entry containing "→"
            ' keeps only the part after the first arrow; for example, "x→C:\web\a.asp" gives
            ' "C:\web\a.asp".
            Dim 路径 As String = Me.LB_查杀_结果.SelectedItem.ToString()
            If 路径.LastIndexOf("→") > 0 Then
                Dim 路径Array() As String = 路径.Split("→") : 路径 = 路径Array(1)
            End If
            路径地址 = 路径.Replace("木马文件", "")
            Dim 表单查看内容 As New 查看内容()
            表单查看内容.路径地址 = 路径地址
            表单查看内容.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnOpenContainingFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_查杀_打开目录右键.Click
        Try
            Dim 路径地址 As String
            Dim 路径 As String = Me.LB_查杀_结果.SelectedItem.ToString()
            If 路径.LastIndexOf("→") > 0 Then
                Dim 路径Array() As String = 路径.Split("→") : 路径 = 路径Array(1)
            End If
            路径地址 = 路径.Replace("木马文件", "")
            ' The path is cut after its last backslash, so "C:\web\a.asp" opens "C:\web\".
            System.Diagnostics.Process.Start(Mid(路径地址, 1, InStrRev(路径地址, "\")))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnScanTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer开始查杀木马.Tick
        Try
            ' Each tick checks the queue, and the timer turns itself off once it has started the
            ' scan thread, so at most one scan thread is started per enabling.
            If Me.LB_查杀_代查杀文件.Items.Count > 0 Then
                _fileScanThread = New Thread(AddressOf 开始查杀)
                _fileScanThread.Start()
                Me.Timer开始查杀木马.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnFormLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnReservedEventTwo(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnOpenLinkClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Nothing is opened while the stored path is empty.
            If _openedLogPath <> "" Then System.Diagnostics.Process.Start(_openedLogPath)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnCopyMenuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_复制.Click
        Try
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnSaveSkinSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_软件皮肤.SelectedIndexChanged
        Try
            ' The setting holds the selected index, for example "SkinFile=2;StripType=7", and the
            ' same string is both saved to MySkin.ini and assigned to SkinFile.
            Dim skinSetting As String = "SkinFile=" + ComboBox_软件皮肤.SelectedIndex.ToString + ";StripType=7"
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\MySkin.ini", skinSetting, False)
            SkinEngine1.SkinFile = skinSetting
        Catch ex As Exception

        End Try
    End Sub
#Region "服务启动、停止"
    '启动IIS
    Private Sub OnStartIisClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button启动IIS.Click
        Try
            Dim myService As New ServiceProcess.ServiceController
            myService.ServiceName = "iisadmin"
            ' A service that can pause and continue is stopped first. Stop does not wait for the
            ' service to finish stopping, so a fixed 2-second pause comes before Start.
            If myService.CanPauseAndContinue = True Then
                myService.Stop()
                Threading.Thread.Sleep(2000)
            End If
            myService.Start()
            EncodingDetection.SystemHelpers.UpdateIisStatus()
        Catch ex As Exception

        End Try
    End Sub
    '停止IIS
    Private Sub OnStopServiceClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button停止IIS.Click
        Try
            Dim myService As New ServiceProcess.ServiceController
            myService.ServiceName = "iisadmin"
            myService.Stop()
            EncodingDetection.SystemHelpers.UpdateIisStatus()
        Catch ex As Exception

        End Try
    End Sub

#End Region
    ''计划任务
    Private Sub OnScheduleTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_每分.Tick
        Try
            ' The match holds for the whole set minute, so every tick that falls in that minute
            ' repeats the action.
            If IisRestartEnabled = True And Now.Hour = IisRestartHour And Now.Minute = IisRestartMinute Then
                OnRestartIisClick(Nothing, Nothing)
            End If
            If ServerRestartEnabled = True And Now.Hour = ServerRestartHour And Now.Minute = ServerRestartMinute Then
                EncodingDetection.SystemHelpers.RunCommand("开始运行计划任务扫描")
            End If
        Catch ex As Exception

        End Try
    End Sub

    '防止ASP加密的木马运行 
    Private Sub OnApplyAspProtection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_防止ASP加密的木马运行.Click
        Try
            Dim str防止ASP加密的木马运行INI路径 As String = Application.StartupPath + "\data\config\防木马.ini"

            ' Both branches store the checkbox state in the INI file under section Data, key
            ' 阻止加密木马, and pass a message to RunCommand; only the checked branch passes the
            ' start-up program path plus a second message.
            If CheckBox_防止ASP加密的木马运行.Checked = True Then
                EncodingDetection.SystemHelpers.RunCommand("设置程序开机自动运行启动" + Application.StartupPath + "\set\剑儿主程序.exe")
                EncodingDetection.SystemHelpers.RunCommand("开 始 设 置 注 册 表 令 程 序 开 机 自 动 运 行 启 动 ...")
                WriteINI("Data", "阻止加密木马", CheckBox_防止ASP加密的木马运行.Checked, str防止ASP加密的木马运行INI路径)
                MsgBox("成功设置防止ASP加密的木马运行")
            Else
                EncodingDetection.SystemHelpers.RunCommand("未设置程序自动开机自动运行启动：" + Application.StartupPath + "\set\剑儿主程序.exe")
                WriteINI("Data", "阻止加密木马", CheckBox_防止ASP加密的木马运行.Checked, str防止ASP加密的木马运行INI路径)
                MsgBox("已取消防止ASP加密的木马运行")
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
