Imports Microsoft.Win32
Imports 剑儿服务器木马监控器

Public Class ToolsTests
    ''' <summary>
    ''' These three paths are under HKEY_LOCAL_MACHINE. The SYN setting writes to the first, and the
    ''' remote desktop port is written to both of the others.
    ''' </summary>
    Private Const Tcpip As String = "SYSTEM\CurrentControlSet\Services\Tcpip\Parameters"
    Private Const RdpTcp As String = "SYSTEM\CurrentControlSet\Control\Terminal Server\WinStations\RDP-Tcp"
    Private Const Tds As String = "SYSTEM\CurrentControlSet\Control\Terminal Server\Wds\rdpwd\Tds\tcp"

    Private Shared Function Config(ByVal main As Form1, ByVal file As String, ByVal key As String) As String
        ' Config reads one key from the [Data] section of a file under data/config, with "" when
        ' it is absent.
        Return main.GetINI("Data", key, "", IO.Path.Combine(App.Folder, "data/config", file))
    End Function

    Private Shared Sub SelectToolsTab(ByVal main As Form1)
        App.Run(Sub()
                    ' Selecting another tab first makes the change to index 3 always raise the
                    ' selection event, even when the tools tab is already selected. The tab's
                    ' settings reload on that event.
                    main.TabControl1.SelectedIndex = 0
                    main.TabControl1.SelectedIndex = 3
                End Sub)
    End Sub

    <Fact>
    Public Sub ToolsTabLoadsItsSettingsShowsMemoryAndTheDiskSerialAndSavesEachSwitch()
        Dim main As Form1 = App.Main
        Try
            ' A missing settings file is made with a bare [Data]; on the next visit the rest still loads.
            IO.File.Delete(IO.Path.Combine(App.Folder, "data/config/iisautorestart.ini"))
            SelectToolsTab(main)
            App.Run(Sub() main.CheckBox_关闭WscriptShell.Checked = True)
            SelectToolsTab(main)
            Assert.False(main.CheckBox_关闭WscriptShell.Checked)
            Assert.False(main.CheckBox_其它安全工具_定时重启iis.Checked)
            ' The memory label is filled after the tab loads, so the test waits for its prefix.
            Assert.True(App.WaitFor(Function() App.Run(Function() main.Label内存管理.Text).StartsWith("内存管理 使用情况:")))
            ' The rest of the label has the form "<n>MB-<n>MB".
            Assert.Matches("^\d+MB-\d+MB$", main.Label内存管理.Text.Substring("内存管理 使用情况:".Length))
            ' The disk serial shows as two groups of four upper-case hex digits joined by "-".
            Assert.True(Text.RegularExpressions.Regex.IsMatch(main.ToolStripStatusLabel硬盘号.Text, "^[0-9A-F]{4}-[0-9A-F]{4}$"), main.ToolStripStatusLabel硬盘号.Text)

            App.Run(Sub()
                        main.ComboBox_其它安全工具_定时重启iis时.Text = "03"
                        main.ComboBox_其它安全工具_定时重启iis分.Text = "15"
                        main.ComboBox其它安全工具_定时重启服务器时.Text = "04"
                        main.ComboBox其它安全工具_定时重启服务器分.Text = "30"
                    End Sub)
            ' Each tick saves straight away to its own file; the hours and minutes are saved as
            ' the combo-box text.
            App.Tick(main.CheckBox_其它安全工具_定时重启iis, True)
            App.Tick(main.CheckBox其它安全工具_定时重启系统, True)
            App.Tick(main.CheckBox_关闭WscriptShell, True)
            App.Tick(main.CheckBox_关闭shellapplication, True)
            App.Tick(main.CheckBox_防止ASP加密的木马运行, True)
            Assert.Equal({"True", "03", "15"}, {Config(main, "iisautorestart.ini", "enable"), Config(main, "iisautorestart.ini", "hour"), Config(main, "iisautorestart.ini", "minute")})
            Assert.Equal({"True", "04", "30"}, {Config(main, "TimingRestart.ini", "enable"), Config(main, "TimingRestart.ini", "hour"), Config(main, "TimingRestart.ini", "minute")})
            Assert.Equal({"True", "True"}, {Config(main, "WscriptShell.ini", "enable"), Config(main, "WscriptShell.ini", "enableShellApplication")})
            Assert.Equal("True", Config(main, "防木马.ini", "阻止加密木马"))
            ' Unticking WscriptShell writes False only to enable, leaving enableShellApplication
            ' in the same file as it was.
            App.Tick(main.CheckBox_关闭WscriptShell, False)
            Assert.Equal({"False", "True"}, {Config(main, "WscriptShell.ini", "enable"), Config(main, "WscriptShell.ini", "enableShellApplication")})

            App.Run(Sub()
                        main.CheckBox_其它安全工具_定时重启iis.Checked = False
                        main.CheckBox_关闭shellapplication.Checked = False
                        main.ComboBox_其它安全工具_定时重启iis时.Text = ""
                    End Sub)
            ' The reload brings back the saved values, so these direct property changes were not
            ' written to the files.
            SelectToolsTab(main)
            Assert.True(main.CheckBox_其它安全工具_定时重启iis.Checked)
            Assert.Equal("03", main.ComboBox_其它安全工具_定时重启iis时.Text)
            Assert.True(main.CheckBox_关闭shellapplication.Checked)
            Assert.True(main.CheckBox_防止ASP加密的木马运行.Checked)

            App.Run(Sub() main.ComboBox_软件皮肤.SelectedIndex = 2)
            ' Choosing skin index 2 both writes MySkin.ini and applies the same string to the skin
            ' engine.
            Assert.Equal("SkinFile=2;StripType=7", IO.File.ReadAllText(IO.Path.Combine(App.Folder, "MySkin.ini")))
            Assert.Equal("SkinFile=2;StripType=7", main.SkinEngine1.SkinFile)

            ' The switches' commands run in cmd.exe; one with much output still ends.
            Assert.True(Task.Run(Sub() EncodingDetection.SystemHelpers.RunCommand("seq 1 200000")).Wait(30000))
        Finally
            ' The four config files are put back to their shipped copies, and the schedule flag is
            ' cleared so no IIS restart fires later.
            For Each file As String In {"iisautorestart.ini", "TimingRestart.ini", "WscriptShell.ini", "防木马.ini"}
                App.RestoreShipped("data/config/" & file)
            Next
            IO.File.Delete(IO.Path.Combine(App.Folder, "MySkin.ini"))
            App.SetField(main, "IisRestartEnabled", False)
        End Try
    End Sub

    <Fact>
    Public Sub IisButtonsAndTheMinuteScheduleFollowTheServiceManager()
        Dim main As Form1 = App.Main
        Dim iis As New ServiceProcess.ServiceController() With {.ServiceName = "iisadmin"}
        Dim web As New ServiceProcess.ServiceController() With {.ServiceName = "w3svc"}
        ' iisadmin is started if needed, so the stop button has a running service to stop.
        If iis.Status = ServiceProcess.ServiceControllerStatus.Stopped Then iis.Start()
        App.Click(main.Button停止IIS)
        ' Stopping through the button also leaves w3svc stopped, and the buttons switch so only
        ' start is enabled.
        Assert.Equal(ServiceProcess.ServiceControllerStatus.Stopped, web.Status)
        Assert.Equal("已被停止", main.Label_其它安全工具_IIS状态.Text)
        Assert.True(main.Button启动IIS.Enabled)
        Assert.False(main.Button停止IIS.Enabled)

        App.Click(main.Button启动IIS)
        Assert.Equal(ServiceProcess.ServiceControllerStatus.Running, iis.Status)

        iis.Stop()
        ' The private schedule fields are set to the current hour and minute, so the tick finds a
        ' match and restarts the stopped iisadmin. The flag is cleared right after so the timer
        ' cannot act again.
        App.SetField(main, "IisRestartEnabled", True)
        App.SetField(main, "IisRestartHour", CStr(Now.Hour))
        App.SetField(main, "IisRestartMinute", CStr(Now.Minute))
        App.Invoke(main, "OnScheduleTimerTick", Nothing, EventArgs.Empty)
        App.SetField(main, "IisRestartEnabled", False)
        Assert.Equal(ServiceProcess.ServiceControllerStatus.Running, iis.Status)
    End Sub

    <Fact>
    Public Sub SynFloodAndRemoteDesktopPortAreSetInTheRegistry()
        Dim main As Form1 = App.Main
        Dim setPort = Sub(port As Integer)
                          For Each path As String In {RdpTcp, Tds}
                              Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(path, True)
                                  ' PortNumber is written as a DWORD to both remote desktop keys
                                  ' so each run starts from 3389.
                                  key.SetValue("PortNumber", port, RegistryValueKind.DWord)
                              End Using
                          Next
                      End Sub
        setPort(3389)
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(Tcpip, True)
            ' Any SynAttackProtect value is removed, so the value checked later can only come from
            ' the tick.
            If key.GetValue("SynAttackProtect") IsNot Nothing Then key.DeleteValue("SynAttackProtect")
        End Using
        Try
            ' Without the key the setting is neither applied nor saved, and the user is told.
            Registry.LocalMachine.DeleteSubKeyTree(Tcpip)
            App.Shown()
            App.Tick(main.CheckBox防止SYN洪水攻击, True)
            Assert.StartsWith("设置失败", App.Shown())
            Assert.Equal("False", Config(main, "SynResist.ini", "enable"))
            Registry.LocalMachine.CreateSubKey(Tcpip).Close()

            App.Tick(main.CheckBox防止SYN洪水攻击, True)
            Assert.Equal("注册表防止SYN洪水攻击已经被拨正！", App.Shown())
            ' Once the key exists, the tick writes SynAttackProtect = 1 and saves enable = True.
            Assert.Equal(1, Registry.LocalMachine.OpenSubKey(Tcpip).GetValue("SynAttackProtect"))
            Assert.Equal("True", Config(main, "SynResist.ini", "enable"))

            SelectToolsTab(main)
            Assert.Equal("3389", main.TextBox_其它安全工具_3389端口.Text)
            ' The spaces around 3390 are trimmed, and the port goes to both keys.
            App.Run(Sub() main.TextBox_其它安全工具_3389端口.Text = " 3390 ")
            App.Click(main.Button_其它安全工具_确定修改3389)
            Assert.Equal(3390, Registry.LocalMachine.OpenSubKey(RdpTcp).GetValue("PortNumber"))
            Assert.Equal(3390, Registry.LocalMachine.OpenSubKey(Tds).GetValue("PortNumber"))
            ' An empty box changes nothing and shows no message.
            App.Run(Sub() main.TextBox_其它安全工具_3389端口.Text = "")
            App.Click(main.Button_其它安全工具_确定修改3389)
            Assert.Equal(3390, Registry.LocalMachine.OpenSubKey(RdpTcp).GetValue("PortNumber"))
            App.Shown()
            ' 65536 is one past the top of the allowed 1–65535 range, so it is refused and neither
            ' key changes.
            App.Run(Sub() main.TextBox_其它安全工具_3389端口.Text = "65536")
            App.Click(main.Button_其它安全工具_确定修改3389)
            Assert.Equal("请输入1-65535之间的端口号！", App.Shown())
            Assert.Equal(3390, Registry.LocalMachine.OpenSubKey(Tds).GetValue("PortNumber"))
        Finally
            ' The Tcpip key is recreated even if a step failed, then the ini and port 3389 are put
            ' back.
            Registry.LocalMachine.CreateSubKey(Tcpip).Close()
            App.RestoreShipped("data/config/SynResist.ini")
            setPort(3389)
        End Try
    End Sub
End Class
