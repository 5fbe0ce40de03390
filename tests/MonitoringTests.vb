Imports System.IO
Imports 剑儿服务器木马监控器

Public Class MonitoringTests
    Private Shared Function Rows(ByVal main As Form1) As String()
        Return App.Run(Function() main.EventListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray())
    End Function

    Private Shared Function Listed(ByVal main As Form1, ByVal row As String) As Boolean
        Return App.WaitFor(Function() Rows(main).Contains(row))
    End Function

    Private Shared Sub Watch(ByVal main As Form1, ByVal folder As String)
        App.Click(main.Button清空目录)
        App.ChooseFolder(main, folder)
        App.Click(main.Button添加目录)
    End Sub

    <Fact>
    Public Sub LiveMonitoringListsCreatedChangedRenamedAndDeletedFiles()
        Dim main As Form1 = App.Main
        Dim folder As String = App.NewFolder()
        App.Run(Sub() main.木马监控后缀 = "")
        Watch(main, folder)
        Assert.False(main.Button开始监控.Enabled)

        Dim file As String = Path.Combine(folder, "page.txt")
        IO.File.WriteAllText(file, "one")
        Assert.True(Listed(main, "(新建文件) " & file))
        For i As Integer = 1 To 4
            IO.File.AppendAllText(file, "more")
            Threading.Thread.Sleep(300)
        Next
        Assert.True(Listed(main, "(修改文件) " & file))
        IO.File.Delete(file)
        Assert.True(Listed(main, "(删除文件) " & file))
        Assert.Contains(Environment.UserName, App.Run(Function() main.EventListView.Items(0).SubItems(2).Text))
        ' Mono's watcher reports a rename as a delete and a create; the handler gets what Windows sends.
        App.Run(Sub() main.更名文件(Nothing, New RenamedEventArgs(WatcherChangeTypes.Renamed, folder, "new.txt", "page.txt")))
        Assert.True(Listed(main, "{10390} " & file & "{10398}" & Path.Combine(folder, "new.txt")))

        App.Click(main.Button停止监控)
        Assert.True(main.Button开始监控.Enabled)
        Assert.False(main.Button停止监控.Enabled)
        App.Click(main.Button开始监控)
        Assert.False(main.Button开始监控.Enabled)
        App.Click(main.Button清空记录)
        Assert.Empty(Rows(main))
    End Sub

    <Fact>
    Public Sub ASignatureHitIsListedRedAndRenamedAwayWhenProtected()
        Dim main As Form1 = App.Main
        Dim folder As String = App.NewFolder()
        App.Run(Sub()
                    main.木马监控后缀 = ".asp"
                    main.特征码 = "eval(request"
                End Sub)
        App.Tick(main.CheckBox改名保护, True)
        ' With trojan mail on, a hit holds further mail back until Timer木马特征 ticks.
        App.Run(Sub()
                    main.CheckBox木马特征.Checked = True
                    main.收件人 = "ops.admin@example.com"
                    main.Timer木马特征.Interval = 2000
                End Sub)
        Watch(main, folder)
        Dim file As String = Path.Combine(folder, "shell.aspx")
        IO.File.WriteAllText(file, "<%eval(request(""a""))%>")
        Assert.True(Listed(main, "(asp木马) 【木马特征】" & file))
        Assert.Equal(Color.Red, App.Run(Function() main.EventListView.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "(asp木马)").BackColor))
        Assert.True(App.WaitFor(Function() Not IO.File.Exists(file)))
        Assert.NotEmpty(Directory.GetFiles(folder, "shell.aspx.*..改名保护"))
        Assert.True(App.WaitFor(Function() main.Timer木马特征.Enabled))
        Assert.True(App.WaitFor(Function() Not main.Timer木马特征.Enabled))
        App.Tick(main.CheckBox改名保护, False)
        App.Click(main.Button停止监控)
        App.Run(Sub()
                    main.CheckBox木马特征.Checked = False
                    main.收件人 = ""
                    main.Timer木马特征.Interval = 600000
                End Sub)
    End Sub

    <Fact>
    Public Sub IncludeAndExcludeListsAndTheSuffixDecideWhatIsListedAndScanned()
        Dim main As Form1 = App.Main
        Dim folder As String = App.NewFolder()
        Dim created = Sub(name As String) App.Run(Sub() main.新建文件(Nothing, New FileSystemEventArgs(WatcherChangeTypes.Created, folder, name)))
        IO.File.WriteAllText(Path.Combine(folder, "a.asp"), "clean")
        IO.File.WriteAllText(Path.Combine(folder, "b.ASPX"), "x EVAL(request y")
        IO.File.WriteAllText(Path.Combine(folder, "c.html"), "eval(request")
        IO.File.WriteAllText(Path.Combine(folder, "d.asa"), "eval(request")
        App.Run(Sub()
                    main.EventListView.Items.Clear()
                    main.木马监控后缀 = "|.asp|.asa"
                    main.特征码 = "eval(request"
                    main.过虑列表 = "web|Regedit.exe"
                    main.过虑列表no = ".log"
                    main.ListBox过虑后缀.Items.Add(".ASA")
                End Sub)
        created("a.asp")
        created("b.ASPX")
        created("c.html")
        ' An extension in the excluded-suffix list is not scanned, whichever event brings it.
        created("d.asa")
        App.Run(Sub()
                    main.修改文件(Nothing, New FileSystemEventArgs(WatcherChangeTypes.Changed, folder, "d.asa"))
                    main.修改文件(Nothing, New FileSystemEventArgs(WatcherChangeTypes.Changed, folder, "d.asa"))
                    main.更名文件(Nothing, New RenamedEventArgs(WatcherChangeTypes.Renamed, folder, "d.asa", "old.asa"))
                    main.ListBox过虑后缀.Items.Clear()
                End Sub)
        created("web.log")
        created("web.txt")
        created("Regedit.exe")
        App.Run(Sub() main.删除文件(Nothing, New FileSystemEventArgs(WatcherChangeTypes.Deleted, folder, "old.log")))
        App.Run(Sub() main.删除文件(Nothing, New FileSystemEventArgs(WatcherChangeTypes.Deleted, folder, "web.old")))
        ' Only the include list lets a path through, the exclude list wins, and only the
        ' monitored suffix (matched inside the extension, in any case) is scanned.
        Assert.Equal({"(asp木马) 【木马特征】" & Path.Combine(folder, "b.ASPX"),
                      "(剑儿木马) " & Path.Combine(folder, "web.txt"),
                      "(删除文件) " & Path.Combine(folder, "web.old")}, Rows(main))

        App.Run(Sub()
                    main.EventListView.Items.Clear()
                    main.过虑列表 = ""
                    main.过虑列表no = ""
                    main.ListBox_信任文件.Items.Add(Path.Combine(folder, "b.ASPX"))
                End Sub)
        created("b.ASPX")
        created("c.html")
        App.Run(Sub() main.ListBox_信任文件.Items.Clear())
        Assert.Equal({"(新建文件) " & Path.Combine(folder, "b.ASPX"), "(新建文件) " & Path.Combine(folder, "c.html")}, Rows(main))
    End Sub

    <Fact>
    Public Sub AddListsTheEventWithUserAndTimeAndMarksSignatureHits()
        Dim main As Form1 = App.Main
        App.Run(Sub()
                    main.EventListView.Items.Clear()
                    main.添加("Created", "/srv/a.asp", "")
                    main.添加("Renamed", "/srv/b.asp", "hit")
                End Sub)
        Dim items As ListViewItem() = App.Run(Function() main.EventListView.Items.Cast(Of ListViewItem)().ToArray())
        Assert.Equal({"Created", "/srv/a.asp", Environment.UserName}, items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(3).Select(Function(s) s.Text))
        Assert.True(Date.Parse(items(0).SubItems(3).Text) > Now.AddMinutes(-1))
        Assert.NotEqual(Color.Red, items(0).BackColor)
        Assert.Equal("【木马特征】/srv/b.asp", items(1).SubItems(1).Text)
        Assert.Equal(Color.Red, items(1).BackColor)
        Assert.Equal("/srv/b.asp", App.Field(main, "_currentPath"))
        App.Run(Sub() main.EventListView.Items.Clear())
    End Sub

    <Fact>
    Public Sub StrCutKeepsTheMarkersForTypeOneAndDropsThemForTypeTwo()
        Dim main As Form1 = App.Main
        Assert.Equal("<b>c</b>", main.strCut("a<b>c</b>d", "<b>", "</b>", 1))
        Assert.Equal("c", main.strCut("a<b>c</b>d", "<b>", "</b>", 2))
    End Sub

    <Fact>
    Public Sub EventListMenuRemovesRowsViewsTheFileAndTrustsIt()
        Dim main As Form1 = App.Main
        Dim file As String = Path.Combine(App.NewFolder(), "view.asp")
        IO.File.WriteAllText(file, "内容 text")
        App.Run(Sub()
                    main.EventListView.Items.Clear()
                    main.添加("(新建文件)", file, "")
                    main.添加("(删除文件)", file & ".old", "")
                    main.EventListView.Items(1).Selected = True
                End Sub)
        App.Click(main.删除选中ToolStripMenuItem)
        Assert.Equal({"(新建文件) " & file}, Rows(main))

        Dim seen As String = Nothing
        App.Inspect = Sub(dialog) If TypeOf dialog Is 查看内容 Then seen = DirectCast(dialog, 查看内容).TextBox内容.Text
        App.Run(Sub() main.EventListView.Items(0).Selected = True)
        App.Click(main.查看内容ToolStripMenuItem)
        App.Inspect = Nothing
        Assert.Equal("内容 text", seen)

        App.Shown()
        App.Click(main.添加信任ToolStripMenuItem)
        Assert.Contains(file, App.Run(Function() main.ListBox_信任文件.Items.Cast(Of String)().ToArray()))
        Assert.Equal("添加信任成功！", App.Shown())
        App.Click(main.添加信任ToolStripMenuItem)
        Assert.Equal("已在信任列表里！", App.Shown())
        accessdb.执行数据库("delete from 信任文件")
    End Sub
End Class
