Imports System.Management
Imports Microsoft.Win32
Imports System.IO
Imports System.Threading
Imports System.ServiceProcess.ServiceController
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Diagnostics
Imports System.Resources

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polls a status page until it carries the marker title, then reads the text strCut returns
    ''' for each tag pair and uses it to set the update state, the licence state, the window title,
    ''' the notices, the mail settings and the signature list.
    ''' </summary>
    Public Sub 版本检测()
        Try
            '开始检测最新版本
            HttpUrl = "check.asp?id="
            Dim pageStr As String
            ' The marker title is the only exit from this loop, and each pass waits 3000 ms, so a
            ' page that never holds it keeps the loop running.
            Do While True
                ' Navigation is skipped while NetworkCardNumber is empty, but getpage below is
                ' still called each pass.
                If Not NetworkCardNumber = "" Then
                    WebBrowser1.Navigate("http://localhost:521/" + HttpUrl + "/" + NetworkCardNumber + "/")
                End If
                System.Threading.Thread.Sleep(3000)
                pageStr = ""
                pageStr = getpage("http://localhost:521/" + HttpUrl + "/" + NetworkCardNumber + "")
                If pageStr.Contains("<title>开始检测最新版本</title>") Then Exit Do
            Loop
            If Not pageStr.Contains("http://") Then
                If ShowErrorDetails = True Then
                    MsgBox(DecryptDES(":您的IP未授权给:", Decode2("52108,40877,57692,24738,46800,29336,19228,54321")) + "," + DecryptDES("或者发布代码出错,请到,代理库修改", Decode2("20090,20275,21017,24224,41609,38463,55332,55059,47868,36805,26085,27809")) + "," + DecryptDES("下check.asp", Decode2("39177,21487,26381,23578,20195,29702,24211")))
                    System.Diagnostics.Process.GetCurrentProcess.Kill()
                    Me.Close()
                End If
            End If
            ServerStatus = strCut(pageStr, "<urlj>", "</urlj>", 2)
            ' LastIndexOf must be above 0, so the card number has to appear after the first
            ' character: for "x123" with "123" it returns 1 and passes, for "123" alone it returns
            ' 0 and the download is skipped.
            If ServerStatus.LastIndexOf(NetworkCardNumber) > 0 Then '判断后台是否配置为 根目录下.不在根目录的慎用
                UpdateUrl = strCut(pageStr, "<url>", "</url>", 2) '版本更新上传地址
                If Not UpdateUrl = "" Then
                    DownloadFile(UpdateUrl, "一键更新.exe", ProgressBar1) '下载最新版本
                End If
                ' The relative name resolves against the current directory, not StartupPath, and
                ' any copy found there is started even if nothing was downloaded on this call.
                If System.IO.File.Exists("一键更新.exe") Then
                    System.Diagnostics.Process.Start("一键更新.exe") '执行更新器解压新版本文件
                End If
            End If
            Dim zt As String = strCut(pageStr, "<zt>", "</zt>", 2)
            ' An empty zt stops the program only when ShowErrorDetails is True; otherwise the
            ' later zt checks simply skip the update step.
            If zt.ToString = "" Then
                If ShowErrorDetails = True Then
                    Timer暂停软件.Enabled = True
                    Timer暂停软件.Interval = 10000
                    MsgBox(DecryptDES("***:您的程序无法更新,原因:未找到服务器更新开关***", _desKey)) '加密数据:更新开关,您的程序无法更新,原因:未找到服务器更新开关
                    System.Diagnostics.Process.GetCurrentProcess.Kill()
                    Me.Close()
                End If
            End If 'zt==文件==non 停止更新==停止从服务器下载最新版本更新
            Dim ey As String
            ey = strCut(pageStr, "<chk>", "</chk>", 2)
            Dim ew As String = strCut(pageStr, "<userzm>", "</userzm>", 2)
            Dim zz1 As String = strCut(pageStr, "<zdygb>", "</zdygb>", 2) '自定义公告
            Dim zzz As String = strCut(pageStr, "<mrmwgd>", "</mrmwgd>", 2)
            Dim strxml As String = strCut(pageStr, "<syzjk>", "</syzjk>", 2)
            If Not zz1 = "" Then
                软件公告.ForeColor = Color.Red
                软件公告.Text = zz1
            End If
            Dim zzzz As String = strCut(pageStr, "<vt>", "</vt>", 2)
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\Config.ini") Then
                Dim lineUrl As String = strCut(pageStr, "<ln>", "</ln>", 2)
                DownloadFile(lineUrl, "Config.ini", ProgressBar1) '检测线路是否存在,重新配置线路
            End If
            Dim vbp As String = strCut(pageStr, "<vbp>", "</vbp>", 2) '下载防止参数变脸木马
            ' Empty pieces are skipped, so "a||b" adds only a and b; items are appended on each
            ' call and never cleared here.
            Dim arr As String() = vbp.Split("|")
            For i As Integer = 0 To arr.Length - 1
                If Not arr(i) = "" Then
                    ListBox过虑后缀.Items.Add(arr(i))
                End If
            Next
            Dim zzz6 As String = strCut(pageStr, "<mrmwgg3>", "</mrmwgg3>", 2)
            Dim zzz7 As String = strCut(pageStr, "<mrmwgq3>", "</mrmwgq3>", 2)
            过期 = strCut(pageStr, "<gq>", "</gq>", 2)
            ' A value of "9" ends the process right after the message.
            If zzz7 = "9" Then
                Timer暂停软件.Enabled = True
                Timer暂停软件.Interval = 10000
                System.Diagnostics.Process.Start("http://www.vendor-site.example")
                MsgBox(DecryptDES("此版本已停止服务,请到shop.vendor-site.example购买新版本", _desKey))
                System.Diagnostics.Process.GetCurrentProcess.Kill()
                Me.Close()
                OnStopMonitorClick2(Nothing, Nothing)
            End If
            ' An empty value leaves the earlier 注册 unchanged.
            If Not zzz7.ToString = "" Then
                注册 = zzz7
            End If
            ' The base title is captured only once, so later calls rebuild the title from it
            ' instead of adding suffixes again.
            If BaseTitle.ToString = "" Then
                BaseTitle = Me.Text
            End If
            ' "1" gives the trial title and "5" the expired-trial title; any other value, empty
            ' included, takes the last branch. Either of the last two branches warns when 过期 is
            ' "0".
            If 注册 = "1" Then
                Me.Text = BaseTitle + DecryptDES("-试用版", _desKey)
            ElseIf 注册 = "5" Then
                If 过期 = "0" Then
                    Timer暂停软件.Enabled = True
                    Timer暂停软件.Interval = 10000
                    MsgBox(DecryptDES("***:此版本已过期,请下载新版本续费使用", _desKey)) '***:此版本已过期,请下载新版本续费使用
                End If
                Me.Text = BaseTitle & " " & DecryptDES("-试用版(过期)", _desKey)
            Else
                If 过期 = "0" Then
                    Timer暂停软件.Enabled = True
                    Timer暂停软件.Interval = 10000
                    MsgBox(DecryptDES("***:此版本已过期,请下载新版本继续使用", _desKey)) '***:此版本已过期,请下载新版本继续使用
                End If
                Me.Text = BaseTitle & " 用户ID" & DecryptDES(":", _desKey) & " " & DecryptDES(" 到期时间", _desKey) & zzz6 & DecryptDES(" (过期)", _desKey)
            End If
            ' When both values are empty, the two protection checkboxes are cleared and monitoring
            ' is stopped.
            If 注册 = "" And 过期 = "" Then
                CheckBox改名保护.Checked = False
                CheckBox木马特征.Checked = False '异常免特征码功能
                OnStopMonitorClick2(Nothing, Nothing)
            End If

            ' This notice is set after the earlier one, so it replaces it when both are present.
            If Not zzz = "" Then
                软件公告.ForeColor = Color.Red
                软件公告.Text = zzz
            End If
            ' Server mail settings fill in only when all three fields are still empty, so values
            ' set earlier are kept.
            If SmtpUrl.ToString = "" And smtpPort.ToString = "" And mailuser.ToString = "" Then
                SmtpUrl = DecryptDES(strCut(pageStr, "<urls>", "</urls>", 2), _desKey) '邮件服务
                smtpPort = DecryptDES(strCut(pageStr, "<urlp>", "</urlp>", 2), _desKey) '端口号
                mailuser = DecryptDES(strCut(pageStr, "<urlu>", "</urlu>", 2), _desKey) '发件人邮箱
                maipass = DecryptDES(strCut(pageStr, "<urlv>", "</urlv>", 2), _desKey) '密码

            End If
            密key = strCut(pageStr, "<digm>", "</digm>", 2) '获取后台动态密钥key
            Dim ss As String = strCut(pageStr, "<regedit1>", "</regedit1>", 2)
            Dim ss2 As String = strCut(pageStr, "<regedit2>", "</regedit2>", 2)
            Dim ss3 As String = strCut(pageStr, "<regedit3>", "</regedit3>", 2)
            Dim ss4 As String = strCut(pageStr, "<regedit4>", "</regedit4>", 2)
            Dim ss5 As String = strCut(pageStr, "<regedit5>", "</regedit5>", 2)
            Dim clientzm As String = strCut(pageStr, "<clientzm>", "</clientzm>", 2)
            Dim clientzmlj As String = strCut(pageStr, "<clientzmlj>", "</clientzmlj>", 2)

            特征码大小 = strCut(pageStr, "<txmdx>", "</txmdx>", 2) '获取后台设置
            特征码地址 = strCut(pageStr, "<txmdz>", "</txmdz>", 2) '获取后台设置
            木马监控后缀 = strCut(pageStr, "<sjhz>", "</sjhz>", 2) '木马监控后缀
            ' The update runs only when the server version is non-empty, differs from 版本.Text, and
            ' the vt list does not hold this card number.
            If Not zt = "" Then '如果有获取到后台版本号开始检测是否有需要更新到最新版本了
                If Not zt = 版本.Text And zzzz.Contains(NetworkCardNumber) = False Then
                    Dim resources As ResourceManager
                    resources = EmbeddedResources.ResourceManager
                    ' The embedded updater bytes are written out with FileMode.Create, which
                    ' replaces any existing file of that name.
                    Dim abytes As Byte() = resources.GetObject("软件一键更新器") '读取一个资源文件软件的一键更新器
                    Dim fs As New FileStream(Application.StartupPath & "\软件升级更新器.exe", FileMode.Create)
                    Dim binaryWriter1 As New BinaryWriter(fs)
                    binaryWriter1.Write(abytes)
                    fs.Close()
                    Dim BBBB As Object = Application.StartupPath & "\软件升级更新器.exe"
                    Dim FileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(BBBB) '软件一键更新器
                    If System.IO.File.Exists(Application.StartupPath & "\软件升级更新器.exe") Then '检测软件的一键更新器是否存在
                        Try
                            Dim iniPath As String = Application.StartupPath & "\Config.ini"
                            ' Three server values are stored in Config.ini under the IP section
                            ' before the updater starts.
                            Call WriteINI("IP", "IP地址", ey, iniPath)
                            Call WriteINI("IP", "IP地址2", ew, iniPath)
                            Call WriteINI("IP", "IP地址3", strxml, iniPath)
                            System.Diagnostics.Process.Start(Application.StartupPath & "\软件升级更新器.exe") '执行远程更新文件解压
                            ' Kill ends the process at once, so the Close after it does not run.
                            System.Diagnostics.Process.GetCurrentProcess.Kill()
                            Me.Close()
                        Catch ex As Exception

                        End Try
                    Else
                        MsgBox(DecryptDES("***:软件更新服务\软件升级程序没有找到,请检查代理中是否有这个软件升级更新器,您的本地是否有这个程序,请到discuz后台面板内论坛管理下载代理!", _desKey))
                        Me.Close()

                    End If
                    ' This is reached only when the updater file is missing or the inner block
                    ' threw; the process still ends here either way.
                    Me.Text = "剑儿服务器木马监控器 v1.58 QQ:100000001"
                    System.Diagnostics.Process.GetCurrentProcess.Kill()
                    Me.Close() '关闭本体,让一键更新器工作
                End If

                ' For each non-empty key path, a missing key under its hive calls 下载, where
                ' answering No ends the process; the Finally block closes that hive's root key
                ' whether or not the lookup throws.
                If Not ss = "" Then '检查是否被强制授权
                    Try
                        If My.Computer.Registry.LocalMachine.OpenSubKey(ss) Is Nothing = True Then
                            下载(clientzm, clientzmlj)
                        End If
                    Finally
                        My.Computer.Registry.LocalMachine.Close()  '获取是否被授权 XP系统
                    End Try  '检测Regedit注册表监控,被授权了就不会再执行下边的杀掉软件程序了
                End If
                ' Same check as above, against the CurrentConfig hive.
                If Not ss2 = "" Then

                    Try
                        If My.Computer.Registry.CurrentConfig.OpenSubKey(ss2) Is Nothing = True Then
                            下载(clientzm, clientzmlj)
                        End If
                    Finally
                        My.Computer.Registry.CurrentConfig.Close()  '获取是否被授权 win7 64位系统
                    End Try  '检测Regedit注册表监控,被授权了就不会再执行下边的杀掉软件程序了
                End If
                ' Same check, against the CurrentUser hive.
                If Not ss3 = "" Then

                    Try
                        If My.Computer.Registry.CurrentUser.OpenSubKey(ss3) Is Nothing = True Then
                            下载(clientzm, clientzmlj)
                        End If
                    Finally
                        My.Computer.Registry.CurrentUser.Close()  '检测当前系统属性
                    End Try  '检测Regedit注册表监控,被授权了就不会再执行下边的杀掉软件程序了
                End If
                ' Same check, against the ClassesRoot hive.
                If Not ss4 = "" Then

                    Try
                        If My.Computer.Registry.ClassesRoot.OpenSubKey(ss4) Is Nothing = True Then
                            下载(clientzm, clientzmlj)
                        End If
                    Finally
                        My.Computer.Registry.ClassesRoot.Close()  '检测当前系统属性
                    End Try  '检测Regedit注册表监控,被授权了就不会再执行下边的杀掉软件程序了
                End If
                ' Same check, against the Users hive.
                If Not ss5 = "" Then

                    Try
                        If My.Computer.Registry.Users.OpenSubKey(ss5) Is Nothing = True Then
                            下载(clientzm, clientzmlj)
                        End If
                    Finally
                        My.Computer.Registry.Users.Close()  '获取当前用户权限状态win10以上所有系统
                    End Try  '检测Regedit注册表监控,被授权了就不会再执行下边的杀掉软件程序了
                End If
            End If
            ' The browser loads the status page again once parsing is done.
            WebBrowser1.Navigate("http://localhost:521/" + HttpUrl + "/" + NetworkCardNumber + "")
            ' The signature text is downloaded and decrypted with a key that is itself first
            ' decrypted from 密key; the result is joined to the custom list with ",", so both
            ' addresses must be non-empty.
            If Not 特征码地址.ToString = "" Then
                If Not 密key.ToString = "" Then

                    特征码 = DecryptDES(EncodingDetection.SystemHelpers.DownloadText(特征码地址), DecryptDES(密key, _desKey)) & ",," & 自定义病毒库str

                End If
            End If
        Catch ex As Exception
            ' Any exception in the whole routine ends the process only when ShowErrorDetails is
            ' True; otherwise the values parsed before the failure stay as they are.
            If ShowErrorDetails = True Then
                MsgBox(DecryptDES("***:访问服务器版本库出错,您的客户端是否浏览器禁用了Javascrip脚本或启用了ActXll插件?", Decode2("26381,38382,56715,21153,22120,21153,39764,22686,31243,25968,25454,20986,38169,20320,30340,23458,25143,31471,26159,21542,28014,35272,22120,31105,29992,20102,65374,65374,65374,65374,65374,65374,35273,26412,23567,35282,12288,27873,24565,24247,25925,31086,40418,30340,40110,39764,30524,66000,65374,65374,65374,65374,65374,65374,26159,37027,65374,65374,65374,65374,65374,65374")) + "," + DecryptDES("或者发布代码出错,请到,代理库修改", Decode2("20090,20275,21017,24224,41609,38463,55332,55059,47868,36805,26085,27809")) + "," + DecryptDES("下check.asp", Decode2("39177,21487,26381,23578,20195,29702,24211")))
                System.Diagnostics.Process.GetCurrentProcess.Kill()
                Me.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows the first argument as the prompt; No ends the process, and Yes returns without doing
    ''' anything else.
    ''' </summary>
    Public Sub 下载(ByVal 注册表公告 As String, ByVal 地址 As String)

        If MsgBox(注册表公告, MsgBoxStyle.YesNo, "建议您下载勾选所有注册表权限后") = MsgBoxResult.No Then
            System.Diagnostics.Process.GetCurrentProcess.Kill()
        Else


        End If

    End Sub

End Class
