' Handles file create, change and delete notifications for the monitored folders, and removes a
' monitored folder on request. Create and change events first scan the file. If its extension
' matches 木马监控后缀 and the file is neither trusted nor suffix-filtered, its text is read with a
' detected encoding and searched for the 特征码 keywords. A hit raises a tray balloon, is passed to
' 添加, and may rename the file and start a mail thread. Otherwise all three handlers apply the
' exclude list 过虑列表no, then the include list 过虑列表, before calling 添加; each such call enables
' Timer1 and sets _recentEvent, which 修改文件 reads.
Imports System.Management
Imports System.security
Imports System.Threading
Imports System.text
Imports System.ServiceProcess

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the three handlers, which set it to 1 after calling 添加; only 修改文件 reads it, and
    ''' that handler is also the only place in this file that sets it back to 0.
    ''' </summary>
    Dim _recentEvent As Integer

    Sub 新建文件(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Try
            Dim excluded As Integer = 0
            Dim path As String = e.FullPath
            Dim hitMark, zj As String
            hitMark = ""
            zj = ""
            For i As Integer = 0 To ListBox_信任文件.Items.Count - 1
                zj = zj & (ListBox_信任文件.Items(i) & "|")
            Next
            Dim qq As Object = zj
            ' Exact string match, so a trusted path skips only the content scan; it still passes
            ' through the path filters below and can still reach 添加.
            If ListBox_信任文件.Items.Contains(path) = False Then
                Try
                    Dim ext, content As String
                    ext = ""
                    content = ""
                    ext = System.IO.Path.GetExtension(path)
                    Dim matched As String = ""
                    Dim suffixes() As String
                    suffixes = 木马监控后缀.Split("|")
                    For itl As Integer = 0 To suffixes.Length - 1
                        ' Both tests are substring checks. With ext ".aspx" and suffixes
                        ' "asp|php", "asp" is found and the file is scanned, unless the joined
                        ' ListBox过虑后缀 text contains ".aspx". A filter entry ".aspx" also excludes
                        ' ".asp", because ".aspx" contains ".asp". Empty entries from a trailing
                        ' "|" are ignored.
                        Dim c = ext.ToLower.Contains(suffixes(itl).ToLower) And suffixes(itl) <> "" And String.Join("|", ListBox过虑后缀.Items.Cast(Of Object)).ToLower.Contains(ext.ToLower) = False
                        If c Then
                            matched = "ok"
                            Exit For
                        End If
                    Next
                    If matched = "ok" Then
                        Dim waits As Integer = 0
                        ' The loop sleeps 1 second while FileAccess_f returns True and gives up
                        ' after the 61st sleep, so the read can start up to about a minute late
                        ' and then proceeds regardless.
                        Do While EncodingDetection.SystemHelpers.FileAccess_f(path)
                            System.Threading.Thread.Sleep(1000)
                            waits = waits + 1
                            If waits > 60 Then
                                Exit Do
                            End If
                        Loop
                        Dim encoding As System.Text.Encoding
                        encoding = EncodingDetection.SystemHelpers.DetectFileEncoding(path)
                        ' If no encoding is detected, the system default code page is used, so
                        ' ReadAllText always receives an encoding.
                        If encoding Is Nothing Then
                            encoding = System.Text.Encoding.Default
                        End If
                        content = My.Computer.FileSystem.ReadAllText(path, encoding) '注意编码格式
                        ' A non-empty return means at least one keyword from 特征码 was found in the
                        ' text.
                        If EncodingDetection.SystemHelpers.FindFirstMatchingKeyword(content, 特征码) <> "" Then
                            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                            NotifyIcon1.BalloonTipTitle = "ASP木马"
                            NotifyIcon1.BalloonTipText = "检测到文件:" + path
                            NotifyIcon1.ShowBalloonTip(1000)
                            hitMark = "检测到ASP木马#drop"
                            添加("(asp木马)", path, hitMark)
                            Timer1.Enabled = True
                            _recentEvent = 1
                            If CheckBox改名保护.Checked = True Then
                                ' The new name appends the year, hour, minute, second and
                                ' millisecond, joined with no padding or separators, followed by
                                ' "..改名保护". The file's extension then becomes ".改名保护".
                                System.IO.File.Move(path, path & "." & Now.Year & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & "." & ".改名保护")
                                ' Keep path on the renamed file for the code that follows.
                                path = path & "." & Now.Year & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & "." & ".改名保护"

                            End If
                            ' Mail is started only when no mail timer is running. Enabling
                            ' Timer木马特征 here means later detections send no mail while it stays
                            ' enabled.
                            If CheckBox木马特征.Checked = True And 收件人.ToString <> "" And Timer木马特征.Enabled = False Then
                                Dim process As New Threading.Thread(AddressOf 发送邮件)
                                process.Start()
                                Timer木马特征.Enabled = True
                            End If
                            ' A detected file skips the path filters entirely, so it is handled
                            ' once, with the "(asp木马)" label.
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Control reaches this point when the path is trusted, has no monitored suffix, or
            ' holds no keyword. It also gets here when the scan threw, including a rename that
            ' failed after 添加 was already called. hitMark is still empty here.
            Dim includes = 过虑列表.Split("|"c)
            Dim excludes = 过虑列表no.Split("|"c)
            If 过虑列表no.ToString <> "" Then
                For i As Integer = 0 To excludes.Length - 1
                    ' Case-insensitive substring test; any non-empty exclude entry found in the
                    ' path ends the handler without calling 添加. Exclusion is checked before
                    ' inclusion, so it wins. With includes "wwwroot" and excludes "logs",
                    ' "C:\wwwroot\logs\a.txt" is dropped.
                    Dim c = e.FullPath.ToLower.Contains(excludes(i).ToLower) And excludes(i) <> ""
                    If c = True Then
                        excluded = 1
                        Exit Sub
                    End If
                Next
            End If

            If excluded = 1 Then Exit Sub

            ' With a non-empty include list, only paths containing an entry reach 添加, labelled
            ' "(剑儿木马)". With an empty list, every remaining path is recorded as a plain new file.
            If 过虑列表.ToString <> "" And excluded = 0 Then
                For i As Integer = 0 To includes.Length - 1
                    If includes(i) <> "" Then
                        If e.FullPath.ToLower.Contains(includes(i).ToLower) = True Then
                            ' Paths containing these two names, in any case, are never logged here.
                            If e.FullPath.ToLower.Contains("regedit.exe") = True Or e.FullPath.ToLower.Contains("d0.exe") = True Then
                            Else
                                添加("(剑儿木马)", e.FullPath, hitMark)
                                Timer1.Enabled = True
                                _recentEvent = 1
                                Exit Sub
                            End If
                        End If
                    End If
                Next
            Else
                添加("(新建文件)", e.FullPath, hitMark)
                ' Same bookkeeping as every other 添加 call, so 修改文件 skips the next change events.
                Timer1.Enabled = True
                _recentEvent = 1
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handler for changed files. It follows the same scan and filter rules as 新建文件, gated by _recentEvent.
    ''' </summary>
    Sub 修改文件(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim path As String = e.FullPath
        Try
            ' Every second Changed event resets _recentEvent to 0, and the scan below runs only while _recentEvent is
            ' 0. Any logged create, change or delete sets _recentEvent to 1, so the change events right
            ' after a logged event are skipped.
            _changeCount = _changeCount + 1
            If _changeCount > 1 Then
                _changeCount = 0
                _recentEvent = 0
            End If
            Dim excluded As Integer = 0
            ' Both the content scan and the path filters run only in this state; otherwise the
            ' event is ignored.
            If _recentEvent = 0 Then

                Dim hitMark As String
                hitMark = ""
                If ListBox_信任文件.Items.Contains(path) = False Then
                    Try
                        Dim ext, content As String
                        ext = ""
                        content = ""
                        ext = System.IO.Path.GetExtension(path)
                        Dim matched As String = ""
                        Dim suffixes() As String
                        suffixes = 木马监控后缀.Split("|")
                        For itl As Integer = 0 To suffixes.Length - 1
                            Dim c = ext.ToLower.Contains(suffixes(itl).ToLower) And suffixes(itl) <> "" And String.Join("|", ListBox过虑后缀.Items.Cast(Of Object)).ToLower.Contains(ext.ToLower) = False
                            If c Then
                                matched = "ok"
                                Exit For
                            End If
                        Next
                        If matched = "ok" Then
                            Dim waits As Integer = 0
                            Do While EncodingDetection.SystemHelpers.FileAccess_f(path)
                                ' This handler polls every 2 seconds, so with the same 61-try
                                ' limit it can wait about two minutes.
                                System.Threading.Thread.Sleep(2000)
                                waits = waits + 1
                                If waits > 60 Then
                                    Exit Do
                                End If
                            Loop
                            Dim encoding As System.Text.Encoding
                            encoding = EncodingDetection.SystemHelpers.DetectFileEncoding(path)
                            If encoding Is Nothing Then
                                encoding = System.Text.Encoding.Default
                            End If
                            content = My.Computer.FileSystem.ReadAllText(path, encoding)
                            ' Same hit handling as in 新建文件: balloon, 添加, optional rename,
                            ' throttled mail, then exit.
                            If EncodingDetection.SystemHelpers.FindFirstMatchingKeyword(content, 特征码) <> "" Then
                                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                                NotifyIcon1.BalloonTipTitle = "ASP木马"
                                NotifyIcon1.BalloonTipText = "检测到文件:" + path
                                NotifyIcon1.ShowBalloonTip(2000)
                                hitMark = "检测到ASP木马#drop"
                                添加("(asp木马)", path, hitMark)
                                Timer1.Enabled = True
                                _recentEvent = 1
                                If CheckBox改名保护.Checked = True Then
                                    System.IO.File.Move(path, path & "." & Now.Year & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & "." & ".改名保护")
                                    path = path & "." & Now.Year & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & "." & ".改名保护"

                                End If
                                If CheckBox木马特征.Checked = True And 收件人.ToString <> "" And Timer木马特征.Enabled = False Then
                                    Dim process As New Threading.Thread(AddressOf 发送邮件)
                                    process.Start()
                                    Timer木马特征.Enabled = True
                                End If
                                Exit Sub
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ' Change events follow the same filter order as creation: exclude first, then
                ' include.
                Dim includes = 过虑列表.Split("|"c)
                Dim excludes = 过虑列表no.Split("|"c)
                If 过虑列表no.ToString <> "" Then
                    For i As Integer = 0 To excludes.Length - 1
                        Dim c = e.FullPath.ToLower.Contains(excludes(i).ToLower) And excludes(i) <> ""
                        If c = True Then
                            excluded = 1
                            Exit Sub
                        End If
                    Next
                End If
                If excluded = 1 Then Exit Sub
                ' Unlike 新建文件, this include branch exempts no file names. hitMark is always empty
                ' here, because a keyword hit exits above.
                If 过虑列表.ToString <> "" Then
                    For i As Integer = 0 To includes.Length - 1

                        If includes(i) <> "" Then
                            If e.FullPath.ToLower.Contains(includes(i).ToLower) = True Then
                                添加("(剑儿木马)", path, hitMark)
                                Timer1.Enabled = True
                                _recentEvent = 1
                                Exit Sub
                            End If
                        End If

                    Next
                Else
                    添加("(修改文件)", path, hitMark)
                    Timer1.Enabled = True
                    _recentEvent = 1
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Deleted files get no trust or content check; only the two path filters decide. The same
    ''' label is used whether an include entry matched or the include list is empty.
    ''' </summary>
    Sub 删除文件(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Try
            Dim includes = 过虑列表.Split("|"c)
            Dim excludes = 过虑列表no.Split("|"c)
            Dim excluded As Integer = 0
            If 过虑列表no.ToString <> "" Then
                For i As Integer = 0 To excludes.Length - 1
                    Dim c = e.FullPath.ToLower.Contains(excludes(i).ToLower) And excludes(i) <> ""
                    If c = True Then
                        excluded = 1
                        Exit Sub
                    End If
                Next
            End If
            If excluded = 1 Then Exit Sub
            If 过虑列表.ToString <> "" Then
                For i As Integer = 0 To includes.Length - 1
                    If includes(i) <> "" Then
                        If e.FullPath.ToLower.Contains(includes(i).ToLower) = True Then
                            添加("(删除文件)", e.FullPath, "")
                            Timer1.Enabled = True
                            _recentEvent = 1
                            Exit Sub
                        End If
                    End If
                Next
            Else
                添加("(删除文件)", e.FullPath, "")
                Timer1.Enabled = True
                _recentEvent = 1
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Removal matches watchers by their path property against the list box text, so every watcher
    ''' on that exact folder string is disposed.
    ''' </summary>
    Private Sub RemoveSelectedWatch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button删除选中.Click
        Try
            Dim selected, folder As String
            selected = ListBox监控目录.Text
            ' Stops every watcher in _watchers whose path equals the selected folder. Members
            ' are bound at run time.
            For i As Integer = 0 To _watcherCount - 1
                Dim watcher As Object = _watchers(i)
                If watcher.path = selected Then
                    watcher.Dispose()
                End If
            Next
            ' When nothing is selected, SelectedIndex is -1 and RemoveAt throws. The Catch absorbs
            ' it, so the list and the INI are left as they were.
            ListBox监控目录.Items.RemoveAt(ListBox监控目录.SelectedIndex)
            _watchedFolders = ""
            ' Rebuilds the stored folder list from the remaining items; folders "C:\a" and "D:\b"
            ' give "C:\a|D:\b|", with a trailing separator.
            For i As Integer = 0 To (ListBox监控目录.Items.Count - 1)
                folder = ListBox监控目录.Items(i).ToString
                _watchedFolders = _watchedFolders + folder + "|"
            Next

            ' The "N" key under 监控目录 is cleared before "ML" is rewritten with the rebuilt list.
            WriteINI("监控目录", "N", "", ServerIniPath)

            WriteINI("监控目录", "ML", _watchedFolders, ServerIniPath)
            ' With no folders left, the buttons return to the not-monitoring state: start is
            ' enabled, and stop, remove-selected and clear are disabled.
            If _watchedFolders = "" Then
                Button停止监控.Enabled = False
                Button开始监控.Enabled = True
                Button删除选中.Enabled = False
                Button清空目录.Enabled = False
            End If
        Catch ex As Exception

        End Try


    End Sub
End Class
