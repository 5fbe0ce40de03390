Imports 剑儿服务器木马监控器

Public Class FolderTests
    Private Shared Sub AddFolder(ByVal main As Form1, ByVal folder As String)
        App.ChooseFolder(main, folder)
        App.Click(main.Button添加目录)
    End Sub

    Private Shared Function Folders(ByVal main As Form1) As String()
        Return App.Run(Function() main.ListBox监控目录.Items.Cast(Of String)().ToArray())
    End Function

    <Fact>
    Public Sub WatchedFoldersAreAddedOnceRemovedClearedAndSaved()
        Dim main As Form1 = App.Main
        Dim ini As String = CStr(App.Field(main, "ServerIniPath"))
        Dim a As String = App.NewFolder(), b As String = App.NewFolder()
        App.Click(main.Button清空目录)
        AddFolder(main, a)
        AddFolder(main, b)
        App.Shown()
        AddFolder(main, a)
        Assert.Contains("{3762}", App.Shown())
        Assert.Equal({a, b}, Folders(main))

        App.Run(Sub() main.ListBox监控目录.SelectedIndex = 0)
        App.Click(main.Button删除选中)
        Assert.Equal({b}, Folders(main))
        Assert.Equal(b & "|", main.GetINI("监控目录", "ML", "", ini))

        App.Click(main.Button清空目录)
        Assert.Empty(Folders(main))
        Assert.Equal("", main.GetINI("监控目录", "ML", "x", ini))
        Assert.False(main.Button停止监控.Enabled)
        Assert.True(main.Button开始监控.Enabled)

        App.Tick(main.CheckBox包含子目录, True)
        Assert.Equal("{4402}", main.GetINI("{4364}", "{4392}", "", ini))
    End Sub
End Class
