Imports System.Net
Imports System.Net.Sockets
Imports 剑儿服务器木马监控器

Public Class DataTests
    ''' <summary>A one-message SMTP server on 127.0.0.1; the task gives what the client sent.</summary>
    Private Shared Function Receive(ByRef port As Integer) As Task(Of String)
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        port = DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        Return Task.Run(Function()
                            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                                Dim reader As New IO.StreamReader(stream, Text.Encoding.ASCII)
                                Dim writer As New IO.StreamWriter(stream, Text.Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                                Dim received As New Text.StringBuilder()
                                writer.WriteLine("220 test")
                                Do
                                    Dim line As String = reader.ReadLine()
                                    If line Is Nothing Then Exit Do
                                    received.Append(line & vbCrLf)
                                    If line.StartsWith("DATA") Then
                                        writer.WriteLine("354 go")
                                        Do
                                            line = reader.ReadLine()
                                            received.Append(line & vbCrLf)
                                        Loop Until line = "."
                                        writer.WriteLine("250 ok")
                                    ElseIf line.StartsWith("QUIT") Then
                                        writer.WriteLine("221 bye")
                                        Exit Do
                                    Else
                                        writer.WriteLine("250 ok")
                                    End If
                                Loop
                                listener.Stop()
                                Return received.ToString()
                            End Using
                        End Function)
    End Function

    <Fact>
    Public Sub ReportMailSendsTheEventListAsAnHtmlTable()
        Dim main As Form1 = App.Main
        Dim port As Integer
        Dim received As Task(Of String) = Receive(port)
        App.Run(Sub()
                    main.EventListView.Items.Clear()
                    main.添加("(新建文件)", "/srv/www/upload/a.asp", "")
                    main.SmtpUrl = "127.0.0.1:" & port
                    main.mailuser = "monitor.bot@example.com"
                    main.收件人 = "ops.admin@example.com"
                    main.发送邮件()
                End Sub)
        Assert.True(received.Wait(20000))
        Dim message As String = received.Result
        Assert.Contains("RCPT TO:<ops.admin@example.com>", message)
        ' The body comes quoted-printable in GB2312, JMail's charset here.
        Dim body As String = message.Substring(message.IndexOf(vbCrLf & vbCrLf) + 4).Replace("=" & vbCrLf, "")
        Dim bytes As New List(Of Byte)
        Dim i As Integer = 0
        Do While i < body.Length
            If body(i) = "="c Then
                bytes.Add(Convert.ToByte(body.Substring(i + 1, 2), 16))
                i += 3
            Else
                bytes.Add(CByte(AscW(body(i))))
                i += 1
            End If
        Loop
        Dim html As String = Text.Encoding.GetEncoding("GB2312").GetString(bytes.ToArray())
        Assert.Contains("<td>(新建文件)</td><td>/srv/www/upload/a.asp</td>", html)
        Assert.StartsWith("邮件统计:", main.MailCountLabel.Text)
        App.Run(Sub() main.EventListView.Items.Clear())
    End Sub

    <Fact>
    Public Sub TrustedFilesAreListedDeletedAndTheMainListRefreshedOnClose()
        Dim main As Form1 = App.Main
        accessdb.执行数据库("delete from 信任文件")
        App.Run(Sub()
                    main.EventListView.Items.Clear()
                    main.添加("(新建文件)", "/srv/www/a.asp", "")
                    main.添加("(新建文件)", "/srv/www/b.asp", "")
                    main.添加("(新建文件)", "/srv/www/c.asp", "")
                End Sub)
        For row As Integer = 0 To 2
            App.Run(Sub()
                        main.EventListView.SelectedItems.Clear()
                        main.EventListView.Items(row).Selected = True
                    End Sub)
            App.Click(main.添加信任ToolStripMenuItem)
        Next
        Assert.Equal(3, accessdb.读取数据库("select * from 信任文件 where 类别='信任文件'").Rows.Count)

        Dim dialog As 信任文件 = App.Show(Function() New 信任文件())
        Assert.Equal({"/srv/www/a.asp", "/srv/www/b.asp", "/srv/www/c.asp"}, App.Run(Function() dialog.ListView_信任文件.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray()))
        App.Run(Sub()
                    dialog.ListView_信任文件.Items(0).Selected = True
                    dialog.ListView_信任文件.Items(1).Selected = True
                End Sub)
        App.Click(dialog.删除该信任ToolStripMenuItem)
        Assert.Equal(1, App.Run(Function() dialog.ListView_信任文件.Items.Count))
        App.Run(Sub() dialog.Close())
        Assert.Equal({"/srv/www/c.asp"}, App.Run(Function() main.ListBox_信任文件.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray()))
        accessdb.执行数据库("delete from 信任文件")
        App.Run(Sub()
                    main.ListBox_信任文件.Items.Clear()
                    main.EventListView.Items.Clear()
                End Sub)
    End Sub

    Private Shared Sub Log(ByVal kind As String, ByVal path As String, ByVal time As Date)
        accessdb.执行数据库("insert into 操作日志表 (操作类型,路径,操作用户,时间) values ('" & kind & "','" & path & "','admin','" & time.ToString("yyyy-MM-dd HH:mm:ss") & "')")
    End Sub

    Private Shared Function Logged() As String()
        Return accessdb.读取数据库("select 操作类型,路径 from 操作日志表 order by ID").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)) & " " & CStr(r(1))).ToArray()
    End Function

    <Fact>
    Public Sub LogCentreListsLogsAndTheDeleteDialogRemovesChosenKindsBeforeTheDay()
        Dim main As Form1 = App.Main
        accessdb.执行数据库("delete from 操作日志表")
        Log("新建文件", "/srv/old-new.asp", Now.AddDays(-10))
        Log("删除文件", "/srv/old-gone.asp", Now.AddDays(-10))
        Log("新建文件", "/srv/recent.asp", Now.AddDays(-1))
        Dim logFile As String = IO.Path.Combine(App.Folder, "Data/Log/2026-1-1.txt")
        IO.File.WriteAllText(logFile, "x")
        App.Run(Sub() main.TabControl1.SelectedIndex = 0)
        App.Run(Sub() main.TabControl1.SelectedIndex = 1)
        Assert.Contains("2026-1-1.txt", App.Run(Function() main.ListBox日志列表.Items.Cast(Of String)().ToArray()))
        Assert.Equal({"/srv/recent.asp", "/srv/old-new.asp", "/srv/old-gone.asp"}, App.Run(Function() main.LogListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray()))
        ' The query's SQL is hidden and fails here; the rows listed stay.
        App.Click(main.Button_日志查看_确定)
        Assert.Equal(3, App.Run(Function() main.LogListView.Items.Count))

        Dim dialog As 删除日志 = App.Show(Function() New 删除日志())
        App.Shown()
        App.Click(dialog.Button确定删除)
        App.Run(Sub()
                    dialog.DateTimePicker1.Checked = True
                    dialog.DateTimePicker1.Value = Now
                End Sub)
        App.Click(dialog.Button确定删除)
        App.Run(Sub() dialog.DateTimePicker1.Value = Now.AddDays(-3))
        App.Click(dialog.Button确定删除)
        Assert.Equal("请选择时间！|请选择当天之前的数据！|请选择需要删除的选项！", App.Shown())
        App.Run(Sub() dialog.CheckBox新建文件.Checked = True)
        App.Click(dialog.Button确定删除)
        Assert.True(App.WaitFor(Function() dialog.IsDisposed))
        Assert.Equal({"删除文件 /srv/old-gone.asp", "新建文件 /srv/recent.asp"}, Logged())

        ' The log list's menu: view a row's file, remove rows, restore a row into the trusted files.
        App.Run(Sub() main.TabControl1.SelectedIndex = 0)
        App.Run(Sub() main.TabControl1.SelectedIndex = 1)
        Dim file As String = IO.Path.Combine(App.NewFolder(), "seen.asp")
        IO.File.WriteAllText(file, "seen")
        Dim seen As String = Nothing
        App.Inspect = Sub(form) If TypeOf form Is 查看内容 Then seen = DirectCast(form, 查看内容).TextBox路径.Text
        App.Run(Sub()
                    main.LogListView.Items(0).SubItems(2).Text = file
                    main.LogListView.Items(0).Selected = True
                End Sub)
        App.Click(main.ToolStripMenuItem8)
        App.Inspect = Nothing
        Assert.Equal(file, seen)
        App.Click(main.添加信任ToolStripMenuItem1)
        Assert.Equal(1, App.Run(Function() main.LogListView.Items.Count))
        Assert.Equal(1, accessdb.读取数据库("select * from 信任文件 where 文件名='" & file & "'").Rows.Count)
        App.Run(Sub() main.LogListView.Items(0).Selected = True)
        App.Click(main.ToolStripMenuItem6)
        Assert.Equal(0, App.Run(Function() main.LogListView.Items.Count))
        IO.File.Delete(logFile)
        accessdb.执行数据库("delete from 信任文件")
        App.Run(Sub() main.ListBox_信任文件.Items.Clear())
    End Sub

    <Fact>
    Public Sub CustomSignaturesAreCheckedSavedHandedToTheMonitorAndCleared()
        Dim main As Form1 = App.Main
        Dim file As String = IO.Path.Combine(App.Folder, "病毒库/自定义病毒库.txt")
        Try
            Dim library As 自定义病毒库 = App.Show(Function() New 自定义病毒库())
            App.Run(Sub() library.TextBox病毒库.Text = "eval(request|exec")
            App.Shown()
            App.Click(library.Button确定保存)
            App.Run(Sub() library.TextBox病毒库.Text = "eval(request|" & New String("x"c, 31))
            App.Click(library.Button确定保存)
            Assert.Equal("你的特征码长度[exec]小于5个字符,无效.|你的特征码长度[" & New String("x"c, 31) & "]大于最大30个字符,无效.", App.Shown())
            Assert.Equal("", IO.File.ReadAllText(file))

            App.Run(Sub() library.TextBox病毒库.Text = "eval(request|execute(")
            App.Click(library.Button确定保存)
            Assert.Equal("你的自定义病毒库已经更新!", App.Shown())
            Assert.Equal("eval(request|execute(", IO.File.ReadAllText(file))
            Assert.Equal("eval(request|execute(", main.自定义病毒库str)
            Assert.True(library.IsDisposed)

            library = App.Show(Function() New 自定义病毒库())
            Assert.Equal("eval(request|execute(", library.TextBox病毒库.Text)
            App.Click(library.Button清空特征码)
            Assert.Equal("", IO.File.ReadAllText(file))
            Assert.Equal("", main.自定义病毒库str)
            App.Run(Sub() library.Close())
        Finally
            App.RestoreShipped("病毒库/自定义病毒库.txt")
        End Try
    End Sub
End Class
