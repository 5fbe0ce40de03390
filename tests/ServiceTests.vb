Imports System.ServiceProcess
Imports 剑儿服务器监控器服务程序

Public Class ServiceTests
    ''' <summary>The monitor processes started from the program folder (under Mono a managed
    ''' program's process is named after the runtime, so its command line tells).</summary>
    Private Shared Function Monitors() As Process()
        ' Processes are matched by their command line rather than by name. /proc/<pid>/cmdline
        ' holds the program's arguments, so the full path of the monitor exe picks out copies
        ' started from the program folder.
        Dim exe As String = IO.Path.Combine(App.Folder, "剑儿服务器木马监控器.exe")
        Return Process.GetProcesses().Where(Function(p)
                                                Try
                                                    Return IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(exe)
                                                Catch
                                                    Return False
                                                End Try
                                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub WatchdogStartsTheMonitorFromItsFolderOnlyWhenAutoIsTrue()
        Dim ini As String = IO.Path.Combine(App.Folder, "server.ini")
        ' Timer2 runs from OnStart only, so only these calls check.
        Dim service As New Service1()
        ' Monitors left over from earlier runs are killed so each count starts at zero.
        For Each monitor As Process In Monitors()
            monitor.Kill()
        Next
        Try
            ' Nothing means no server.ini at all. "false" and "yes" show that only a value reading
            ' as True starts the monitor.
            For Each setting As String In {Nothing, "false", "yes"}
                IO.File.Delete(ini)
                If setting IsNot Nothing Then IO.File.WriteAllText(ini, "[Automatic]" & vbCrLf & "auto=" & setting & vbCrLf)
                service.CheckAutomaticStart()
                ' The pause gives a wrongly started process time to show up before the list is
                ' checked as empty.
                Threading.Thread.Sleep(1000)
                Assert.Empty(Monitors())
            Next
            ' The section and key differ in case from the loop's, so the lookup of [Automatic] and
            ' auto ignores case.
            IO.File.WriteAllText(ini, "[automatic]" & vbCrLf & "AUTO=True" & vbCrLf)
            service.CheckAutomaticStart()
            Assert.True(App.WaitFor(Function() Monitors().Length = 1, 10))
            ' A second look after a pause shows one call starts exactly one monitor, not a copy
            ' per check.
            Threading.Thread.Sleep(1000)
            Assert.Single(Monitors())
        Finally
            ' Any started monitor is killed and the ini removed, so later tests see no running
            ' monitor.
            For Each monitor As Process In Monitors()
                monitor.Kill()
            Next
            IO.File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub InstallUtilRunsTheInstallerOfAnAutomaticLocalSystemService()
        Dim installer As New ProjectInstaller()
        Dim account As ServiceProcessInstaller = installer.Installers.OfType(Of ServiceProcessInstaller)().Single()
        Dim service As ServiceInstaller = account.Installers.OfType(Of ServiceInstaller)().Single()
        Assert.Equal(ServiceAccount.LocalSystem, account.Account)
        Assert.Equal(ServiceStartMode.Automatic, service.StartType)
        Assert.Equal("剑儿服务器监控器", service.ServiceName)

        For Each args As String In {"", "/u "}
            ' installutil runs under mono from the program folder, first to install and then with
            ' /u to uninstall. Standard output is read to the end before WaitForExit, so a full
            ' pipe cannot block the child.
            Dim run As New ProcessStartInfo("mono", "/usr/lib/mono/4.5/installutil.exe " & args & "剑儿服务器监控器服务程序.exe") With {
                .WorkingDirectory = App.Folder, .UseShellExecute = False, .RedirectStandardOutput = True}
            Using installUtil As Process = Process.Start(run)
                Dim output As String = installUtil.StandardOutput.ReadToEnd()
                installUtil.WaitForExit()
                Assert.Equal(0, installUtil.ExitCode)
                ' Each mode's output must name its last installer step: OnCommitted for install
                ' and OnAfterUninstall for uninstall.
                Assert.Contains(If(args = "", "OnCommitted", "OnAfterUninstall"), output)
            End Using
        Next
    End Sub
End Class
