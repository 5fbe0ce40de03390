Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports EncodingDetection
Imports 剑儿服务器木马监控器

Public Class ScanTests
    ''' <summary>
    ''' Scan runs one full manual scan through the UI and returns the result list as an array. The
    ''' setup block runs on the UI thread through App.Run, so every control is set before the folder
    ''' is chosen, added and started. Both the find and the replace boxes are ticked, so the
    ''' returned list can mix signature hits with replaced files.
    ''' </summary>
    Private Shared Function Scan(ByVal main As Form1, ByVal folder As String, ByVal find As String, ByVal replaceWith As String) As String()
        App.Run(Sub()
                    main.LB_查杀_目录.Items.Clear()
                    main.TB_查杀_木马内容.Text = find
                    main.TB_查杀_替换内容.Text = replaceWith
                    main.CB_查杀_替换木马.Checked = True
                    main.CB_查杀_查找木马.Checked = True
                    ' The signature is fixed at eval(request for every call, so which files are
                    ' hits depends only on the folder contents and the file-types box.
                    main.特征码 = "eval(request"
                End Sub)
        App.ChooseFolder(main, folder)
        App.Click(main.BT_查杀_添加目录)
        App.Click(main.BT_查杀_开始查杀)
        ' Right after the click, the start button's caption has switched to 停止查杀, which shows the
        ' scan thread is running. The caption switching back to 开始查杀 is what marks the end of the
        ' scan.
        Assert.Equal("停止查杀", main.BT_查杀_开始查杀.Text)
        Assert.True(App.WaitFor(Function() App.Run(Function() main.BT_查杀_开始查杀.Text) = "开始查杀", 60))
        ' The list is read on the UI thread and turned into an array, so what is returned stays
        ' fixed after the scan ends.
        Return App.Run(Function() main.LB_查杀_结果.Items.Cast(Of String)().ToArray())
    End Function

    <Fact>
    Public Sub ManualScanListsSignatureHitsOfTheGivenTypesAndReplacesText()
        Dim main As Form1 = App.Main
        Dim folder As String = App.NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        File.WriteAllText(Path.Combine(folder, "a.asp"), "<%eval(request(""x""))%>")
        File.WriteAllText(Path.Combine(folder, "b.asp"), "clean")
        ' c.php holds no signature and b.asp holds only "clean", so neither is listed by a scan
        ' that finds nothing to replace.
        File.WriteAllText(Path.Combine(folder, "c.php"), "x")
        ' f.dll holds the signature but its type is not in the types box, so it must never appear.
        File.WriteAllText(Path.Combine(folder, "f.dll"), "eval(request")
        ' Upper-case text here is still listed as a hit, so signature matching ignores case.
        File.WriteAllText(Path.Combine(folder, "sub", "d.php"), "EVAL(Request")
        File.WriteAllText(Path.Combine(folder, "e.htm"), "eval(request")
        ' This file is 12 + 1048064 = 1048076 bytes and starts with the signature, yet it is
        ' listed under 不是查杀的文件类型 with e.htm rather than as a hit.
        File.WriteAllText(Path.Combine(folder, "big.asp"), "eval(request" & New String("x"c, 1048064))
        ' Stopped before the scan thread starts, the run scans nothing.
        App.Run(Sub() main.LB_查杀_结果.Items.Clear())
        App.ChooseFolder(main, folder)
        App.Click(main.BT_查杀_添加目录)
        App.Click(main.BT_查杀_开始查杀)
        ' The second click lands while the caption reads 停止查杀, so it stops the run it just
        ' started.
        App.Click(main.BT_查杀_开始查杀)
        ' The pause gives a scan thread time to report anything, so the empty list below shows
        ' nothing was scanned.
        Threading.Thread.Sleep(3000)
        Assert.Equal("开始查杀", main.BT_查杀_开始查杀.Text)
        Assert.Empty(App.Run(Function() main.LB_查杀_结果.Items.Cast(Of String)().ToArray()))
        ' A queued file that cannot be read is passed over and the scan goes on.
        Process.Start("ln", "-s " & Path.Combine(folder, "missing") & " " & Path.Combine(folder, "0dead.asp")).WaitForExit()
        ' The types box stays as shipped; the .dll beside them is not queued.
        Dim results As String() = Scan(main, folder, "", "")
        ' The four entries are the two hits plus the two type messages; the dangling link, b.asp,
        ' c.php and f.dll add nothing.
        Assert.Equal(4, results.Length)
        Assert.Contains("木马文件" & Path.Combine(folder, "a.asp"), results)
        Assert.Contains("木马文件" & Path.Combine(folder, "sub", "d.php"), results)
        Assert.Contains("不是查杀的文件类型" & Path.Combine(folder, "big.asp"), results)
        Assert.Contains("不是查杀的文件类型" & Path.Combine(folder, "e.htm"), results)
        ' The counter counts only the 木马文件 entries, not the type messages.
        Assert.Equal("发现木马2个", main.LB_查杀_发现木马.Text)
        ' A hit's menu views the file itself.
        Dim seen As String = Nothing
        ' The hook captures the text of any 查看内容 dialog opened by the menu item. It is cleared
        ' right after, so later dialogs are not captured.
        App.Inspect = Sub(dialog) If TypeOf dialog Is 查看内容 Then seen = DirectCast(dialog, 查看内容).TextBox内容.Text
        App.Run(Sub() main.LB_查杀_结果.SelectedItem = "木马文件" & Path.Combine(folder, "a.asp"))
        App.Click(main.TSM_查杀_查看内容右键)
        App.Inspect = Nothing
        Assert.Equal("<%eval(request(""x""))%>", seen)

        ' Replacing rewrites the files holding the text; an empty replacement leaves them.
        results = Scan(main, folder, "clean", "")
        Assert.Equal("clean", File.ReadAllText(Path.Combine(folder, "b.asp")))
        results = Scan(main, folder, "clean", "fixed")
        Assert.Equal("fixed", File.ReadAllText(Path.Combine(folder, "b.asp")))
        ' A replaced file is listed by its path alone.
        Assert.Equal({Path.Combine(folder, "b.asp"), "不是查杀的文件类型" & Path.Combine(folder, "big.asp"), "不是查杀的文件类型" & Path.Combine(folder, "e.htm"), "木马文件" & Path.Combine(folder, "a.asp"), "木马文件" & Path.Combine(folder, "sub", "d.php")}, results.OrderBy(Function(r) r, StringComparer.Ordinal).ToArray())
    End Sub

    <Fact>
    Public Sub ViewerShowsTheFileInItsDetectedEncoding()
        Dim folder As String = App.NewFolder()
        Dim file As String = Path.Combine(folder, "page.asp")
        ' The file is UTF-16 little-endian with a byte order mark, so the viewer only shows the
        ' text right if it detects that encoding.
        IO.File.WriteAllText(file, "木马 page", New UnicodeEncoding(False, True))
        ' 路径地址 is set in the initializer, before the form is shown, which is when the viewer reads
        ' it.
        Dim viewer As 查看内容 = App.Show(Function() New 查看内容() With {.路径地址 = file})
        Assert.Equal(file, viewer.TextBox路径.Text)
        Assert.Equal("木马 page", viewer.TextBox内容.Text)
        App.Click(viewer.Button打开文件目录)
        App.Run(Sub() viewer.Close())
    End Sub

    <Fact>
    Public Sub EncodingIsFoundFromTheBomOrFromValidUtf8()
        Dim folder As String = App.NewFolder()
        Dim detect = Function(bytes As Byte()) As Encoding
                         ' Each byte array goes to its own GUID-named file, so no case can read
                         ' another case's file.
                         Dim file As String = Path.Combine(folder, Guid.NewGuid().ToString())
                         IO.File.WriteAllBytes(file, bytes)
                         Return SystemHelpers.DetectFileEncoding(file)
                     End Function
        ' A UTF-8 byte order mark wins; the byte after it does not matter.
        Assert.Equal(Encoding.UTF8, detect({&HEF, &HBB, &HBF, &H61}))
        ' Without a mark, a valid multi-byte UTF-8 sequence is enough to pick UTF-8.
        Assert.Equal(Encoding.UTF8, detect(Encoding.UTF8.GetBytes("中文")))
        ' FF FE followed by a non-zero byte is UTF-16 little-endian, while FF FE 00 00 below is
        ' UTF-32. The third and fourth bytes must therefore be checked before settling on UTF-16.
        Assert.Equal(Encoding.Unicode, detect({&HFF, &HFE, &H61, 0}))
        Assert.Equal(Encoding.UTF32, detect({&HFF, &HFE, 0, 0}))
        Assert.Equal(Encoding.BigEndianUnicode, detect({&HFE, &HFF, 0, &H61}))
        ' Pure ASCII is valid UTF-8 too, yet it falls back to Encoding.Default. So only multi-byte
        ' content selects UTF-8 without a mark.
        Assert.Equal(Encoding.Default, detect(Encoding.ASCII.GetBytes("plain")))
        ' E4 B8 starts a three-byte sequence that ends too early, so it is not valid UTF-8 and
        ' falls back.
        Assert.Equal(Encoding.Default, detect({&HE4, &HB8}))
        ' An empty file has no mark and no sequences, so it also falls back to Encoding.Default.
        Assert.Equal(Encoding.Default, detect({}))
    End Sub

    <Fact>
    Public Sub KeywordsDecodingAndFileLocksFollowTheirRules()
        Dim main As Form1 = App.Main
        ' The keyword list is split on "|" and tried in order, ignoring case. "exec" is absent,
        ' and "Eval(" matches before "x", which would also match. The keyword comes back as
        ' "eval(" in lower case.
        Assert.Equal("eval(", SystemHelpers.FindFirstMatchingKeyword("<% EVAL(x) %>", "exec|Eval(|x"))
        ' When no keyword matches, the result is an empty string rather than Nothing.
        Assert.Equal("", SystemHelpers.FindFirstMatchingKeyword("clean", "exec|eval("))
        Assert.Equal("ab", main.Decode2("cb"))

        Dim des As New DESCryptoServiceProvider()
        Dim key As Byte() = Encoding.UTF8.GetBytes("k3y-4des")
        Dim iv As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim plain As Byte() = Encoding.UTF8.GetBytes("邮件服务")
        ' The text is encrypted here with an 8-byte key and this IV, so the round trip succeeds
        ' only if DecryptDES uses the same IV and key bytes.
        Dim secret As String = Convert.ToBase64String(des.CreateEncryptor(key, iv).TransformFinalBlock(plain, 0, plain.Length))
        Assert.Equal("邮件服务", main.DecryptDES(secret, "k3y-4des"))
        ' A key too short for DES makes decryption fail, and the input comes back unchanged
        ' instead of an exception.
        Assert.Equal(secret, main.DecryptDES(secret, "short"))
        ' Input that is not Base64 also comes back unchanged.
        Assert.Equal("-试用版", main.DecryptDES("-试用版", "k3y-4des"))

        Dim file As String = Path.Combine(App.NewFolder(), "locked.asp")
        ' FileAccess_f is False for a missing file and for an unlocked one. It is True only while
        ' another stream holds the file with FileShare.None.
        Assert.False(SystemHelpers.FileAccess_f(file))
        IO.File.WriteAllText(file, "x")
        Assert.False(SystemHelpers.FileAccess_f(file))
        Using New FileStream(file, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Assert.True(SystemHelpers.FileAccess_f(file))
        End Using
    End Sub
End Class
