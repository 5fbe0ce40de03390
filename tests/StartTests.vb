Imports 剑儿服务器木马监控器

Public Class StartTests
    <Fact>
    Public Sub StartShowsTheSplashThenAMainWindowThatRestoresSettingsAndStaysUnlicensed()
        Dim main As Form1 = App.Main
        Dim watched As String = App.NewFolder()
        Dim ini As String = IO.Path.Combine(App.Folder, "server.ini")
        ' The watched folder list ends with "|", and protect=Enabled should tick CheckBox改名保护.
        IO.File.WriteAllText(ini, "[监控目录]" & vbCrLf & "ML=" & watched & "|" & vbCrLf & "[setup]" & vbCrLf & "protect=Enabled" & vbCrLf & "[{4364}]" & vbCrLf & "{4392}={4402}" & vbCrLf)
        ' In log.ini, ".log" is the filter and a=0 for 日志删除, which loads as False.
        IO.File.WriteAllText(IO.Path.Combine(App.Folder, "log.ini"), "[过虑]" & vbCrLf & "a=.log" & vbCrLf & "[日志删除]" & vbCrLf & "a=0" & vbCrLf)
        ' The mail ini turns sending on with a 45-minute interval.
        IO.File.WriteAllText(IO.Path.Combine(App.Folder, "Docunment/服务器邮箱设置.ini"), "[发送信息]" & vbCrLf & "收件人=ops.admin@example.com" & vbCrLf & "邮件状态=1" & vbCrLf & "邮件每隔=45" & vbCrLf & "邮件方式=1" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(App.Folder, "MySkin.ini"), "SkinFile=3;StripType=7")
        Try
            Dim application As New 剑儿服务器木马监控器.My.MyApplication()
            ' The protected startup overrides are invoked directly, so the splash and main form
            ' are created without running the application loop.
            App.Invoke(application, "OnCreateSplashScreen")
            Assert.IsType(Of 启动窗口)(application.SplashScreen)
            App.Invoke(application, "OnCreateMainForm")
            ' MainForm is not public on WindowsFormsApplicationBase, so it is read by reflection.
            ' It must be the same instance as App.Main.
            Assert.Same(main, App.Run(Function() GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(application)))

            Dim form As Form1 = App.Show(Function()
                                             Dim made As New Form1()
                                             App.Quiet(made)
                                             Return made
                                         End Function)
            ' The trailing "|" adds no empty second entry, so only the one folder is listed.
            Assert.Equal({watched}, App.Run(Function() form.ListBox监控目录.Items.Cast(Of String)().ToArray()))
            Assert.True(form.CheckBox改名保护.Checked)
            Assert.True(form.CheckBox包含子目录.Checked)
            Assert.False(form.CheckBox木马特征.Checked)
            Assert.Equal(".log", form.过虑列表no)
            Assert.False(form.日志删除)
            Assert.False(form.删除)
            Assert.True(form.日志添加)
            Assert.True(form.Timer_每分.Enabled)
            Assert.Equal("ops.admin@example.com", form.收件人)
            Assert.True(form.Timer发送邮件.Enabled)
            ' The 45 minutes become 45 × 60 × 1000 = 2,700,000 ms.
            Assert.Equal(45 * 60 * 1000, form.Timer发送邮件.Interval)
            Assert.Equal("SkinFile=3;StripType=7", form.SkinEngine1.SkinFile)
            ' The licence agent refuses: the check keeps polling and the window stays unlicensed.
            Assert.Equal("", form.getpage("http://localhost:521/check.asp?id="))
            ' The pause lets the licence check poll several times. The window must still exist
            ' afterwards, and 注册 must keep its value.
            Threading.Thread.Sleep(4000)
            Assert.False(form.IsDisposed)
            Assert.Equal("{2966}", form.注册)
            App.Run(Sub() form.Dispose())
        Finally
            ' Every file written for this test is removed or put back to its shipped copy.
            IO.File.Delete(ini)
            App.RestoreShipped("log.ini")
            App.RestoreShipped("Docunment/服务器邮箱设置.ini")
            IO.File.Delete(IO.Path.Combine(App.Folder, "MySkin.ini"))
        End Try
    End Sub

    <Fact>
    Public Sub AVersionCheckDownloadThatIsCutOffLeavesNoFileToStart()
        ' The server stops halfway through the first chunk of the updater.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim server As New Threading.Thread(Sub()
                                               Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                                                   client.GetStream().Read(New Byte(4095) {}, 0, 4096)
                                                   ' The chunk header 186a0 is hexadecimal for 100,000
                                                   ' bytes, but only 4,096 are sent before the
                                                   ' connection closes. The download is therefore cut
                                                   ' off mid-chunk.
                                                   Dim reply As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Transfer-Encoding: chunked" & vbCrLf & vbCrLf & "186a0" & vbCrLf & New String("x"c, 4096))
                                                   client.GetStream().Write(reply, 0, reply.Length)
                                               End Using
                                           End Sub)
        server.Start()
        Dim main As Form1 = App.Main
        Dim updater As String = IO.Path.Combine(App.NewFolder(), "一键更新.exe")
        Try
            App.Run(Sub() Form1.DownloadFile("http://localhost:" & DirectCast(listener.LocalEndpoint, Net.IPEndPoint).Port & "/", updater, main.ProgressBar1))
            ' A download that breaks off must leave no partial updater at the target path.
            Assert.False(IO.File.Exists(updater))
        Finally
            listener.Stop()
        End Try
    End Sub
End Class
