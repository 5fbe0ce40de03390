' Watches the folders listed in the window for file events and records them in the event list.
' Starting creates one FileSystemWatcher for each existing listed folder, stores it in _watchers
' with _watcherCount counting it, and hooks only the event handlers whose flags are set. Stopping
' calls a method by name on each stored watcher and then empties both. The rename handler first
' scans files with a monitored suffix for signature keywords, shows a balloon, can rename the file
' and can start a mail thread; other renames pass through exclude and include path filters before
' logging. Timer1 and _recentEvent mark a recent event and are reset on the timer's next tick.
Imports System
Imports System.IO
Imports System.Threading
Imports System.Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Lookups.MemoryHelper
Imports EncodingDetection
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    'Winrar.exe|wscript.exe|Wmplayer.exe

    Public Function getpage(ByVal url)
        Dim xhr As Object
        ' The third Open argument is False, so the request is synchronous and the call blocks
        ' until the response arrives; the raw responseBody bytes go to bytestobstr for decoding.
        xhr = CreateObject("msxml2.xmlhttp")
        With xhr
            .Open("GET", url, False)
            .Send()
            getpage = bytestobstr(.responseBody)
        End With
        xhr = Nothing
    End Function
    Public Function bytestobstr(ByVal body)
        Dim Objstream
        Objstream = CreateObject("Adodb.Stream")
        ' Writes the bytes in binary mode (Type 1), rewinds to position 0, switches to text mode
        ' (Type 2) and reads them back as UTF-8; ADODB only allows Type to change at position 0,
        ' so the rewind must come first.
        With Objstream
            .Type = 1
            .Mode = 3
            .Open()
            .Write(body)
            .Position = 0
            .Type = 2
            .Charset = "UTF-8"
            bytestobstr = .ReadText
            .Close()
        End With
        Objstream = Nothing
    End Function

    Public Function strCut(ByVal strContent, ByVal StartStr, ByVal EndStr, ByVal CutType) As String
        Dim temp, StartStrPos, EndStrPos
        temp = ""
        StartStrPos = ""
        EndStrPos = ""
        temp = strContent
        On Error Resume Next
        ' CutType 1 keeps both markers and CutType 2 drops them. Example with "a[b]c", "[" and
        ' "]": type 2 gives start 2+1=3 and end 4, so Mid(...,3,1) is "b"; type 1 gives start 2
        ' and end 4+1=5, so Mid(...,2,3) is "[b]". Any other CutType leaves the positions empty,
        ' and On Error Resume Next swallows the resulting error.
        Select Case CutType
            Case 1
                StartStrPos = InStr(temp, StartStr)
                EndStrPos = InStr(StartStrPos, temp, EndStr) + Len(EndStr)
            Case 2
                StartStrPos = InStr(temp, StartStr) + Len(StartStr)
                EndStrPos = InStr(StartStrPos, temp, EndStr)
        End Select
        strCut = Mid(temp, StartStrPos, EndStrPos - StartStrPos)
    End Function


    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only user-initiated closes are intercepted. Yes ends the process; No cancels the
            ' close and hides the window with IsHidden set, so the watchers keep running in the
            ' background.
            If e.CloseReason = CloseReason.UserClosing Then
                Dim result = MsgBox(DecodeString(9952), MsgBoxStyle.YesNo, DecodeString(10034))
                If result = MsgBoxResult.Yes Then
                    Process.GetCurrentProcess.Kill()
                    Me.Close()
                Else
                    e.Cancel = True
                    Me.Hide()
                    IsHidden = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenMonitorSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button监控后缀.Click
        Dim d As New Form2
        d.Show()
    End Sub

    Private Sub ClearListItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button清空记录.Click
        Try
            EventListView.Items.Clear()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnStopMonitorClick2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button停止监控.Click
        Try
            ' Puts the buttons and menu items into the not-monitoring state before the watchers
            ' are torn down.
            Button开始监控.Enabled = True
            开始监控ToolStripMenuItem.Enabled = True
            停止监控ToolStripMenuItem.Enabled = False
            Button停止监控.Enabled = False
            _activationCode = DecodeString(10046)
            停止监控()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ResetAlertTimer(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Together with the Timer1.Enabled = True calls in the event handlers, this makes the
            ' timer a one-shot reset of the recent-event flag.
            _recentEvent = 0
            Timer1.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnStartMonitorClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button开始监控.Click
        Try
            ' Counts the non-empty folder entries; if there are none, it shows a message and opens
            ' the add-folder dialog instead of starting.
            Dim j As Integer = 0
            For k As Integer = 0 To ListBox监控目录.Items.Count - 1
                If Not ListBox监控目录.Items(k).ToString = "" Then
                    j = j + 1
                End If
            Next
            If j = 0 Then
                MsgBox(DecodeString(10058))
                Button添加目录_Click(Nothing, Nothing)
                Exit Sub
            End If
            Button停止监控.Enabled = True
            Button开始监控.Enabled = False
            停止监控ToolStripMenuItem.Enabled = True
            开始监控ToolStripMenuItem.Enabled = False
            _activationCode = DecodeString(10090)
            For i As Integer = 0 To ListBox监控目录.Items.Count - 1
                If Not ListBox监控目录.Items(i).ToString = "" Then
                    ' A folder that no longer exists only produces a message and the loop
                    ' continues; each existing folder is appended to _watchedFolders and gets its
                    ' own watcher.
                    If Not System.IO.Directory.Exists(ListBox监控目录.Items(i).ToString) Then
                        MessageBox.Show(DecodeString(10102), DecodeString(10126), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        _watchedFolders = _watchedFolders + ListBox监控目录.Items(i).ToString + DecodeString(10138)
                        监控(ListBox监控目录.Items(i).ToString)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub 停止监控()
        Try
            ' _watcherCount must equal the number of watchers in _watchers, because this loop
            ' indexes by it.
            For i As Integer = 0 To _watcherCount - 1
                Dim OOO As Object = _watchers(i)
                ' Late-bound call by name on each watcher, made before the list is cleared.
                CallByName(OOO, DecodeString(10144), CallType.Method)
            Next
            ToolStripStatusLabel监控状态.Text = DecodeString(10162) & ListBox监控目录.Items.Count & DecodeString(10194)
            ' The count and the list are reset together, so a later 监控 call numbers its watchers
            ' from zero again.
            _watcherCount = 0
            _watchers.Clear()
            雷达效果1.Visible = False
            雷达效果.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Public Sub 监控(ByVal path As String)
        Try
            Dim mwatch = New IO.FileSystemWatcher
            mwatch.Path = path
            ' The handlers fill the window's list, show balloons and start its timers, so the
            ' events are raised on the window's thread.
            mwatch.SynchronizingObject = Me
            _watchers.Add(mwatch)
            _watcherCount = _watcherCount + 1
            ToolStripStatusLabel监控状态.Text = DecodeString(10202) & _watcherCount & DecodeString(10232)
            ' The subdirectory option is read from the checkbox when the watcher is created;
            ' changing the box later does not affect watchers that are already running.
            If CheckBox包含子目录.Checked Then
                mwatch.IncludeSubdirectories = True
            Else
                mwatch.IncludeSubdirectories = False
            End If
            ' The flags are also read at creation, so each watcher raises only the event kinds
            ' enabled at that moment.
            If 新建 Then AddHandler mwatch.Created, AddressOf 新建文件
            If 重命名 Then AddHandler mwatch.Renamed, AddressOf 更名文件
            If 编辑 Then AddHandler mwatch.Changed, AddressOf 修改文件
            If 删除 Then AddHandler mwatch.Deleted, AddressOf 删除文件
            雷达效果1.Visible = True
            雷达效果.Visible = True
            ' Raising is enabled last, after the path, the options and the handlers are set, so no
            ' event arrives before its handler is attached.
            mwatch.EnableRaisingEvents = True
        Catch ex As Exception
        End Try
    End Sub

    Public Sub 更名文件(ByVal source As Object, ByVal e As System.IO.RenamedEventArgs)
        Dim excluded As Integer = 0
        Dim path As String = e.FullPath.ToString
        Dim hitMark As String = ""
        Try
            ' Trusted files skip the signature scan but still go through the path filters below.
            If Not ListBox_信任文件.Items.Contains(path) Then
                Try
                    Dim ext As String = ""
                    Dim content As String = ""
                    ext = IO.Path.GetExtension(path)
                    Dim matched As String = ""
                    Dim suffixes As String() = 木马监控后缀.Split("|")
                    For i As Integer = 0 To suffixes.Length - 1
                        ' Case-insensitive substring tests: the extension must contain a non-empty
                        ' configured suffix and must not appear in the joined ignored-suffix list.
                        ' For example, ".aspx" matches the suffix ".asp".
                        If ext.ToLower.Contains(suffixes(i).ToString.ToLower) And Not suffixes(i).ToString = "" And Not String.Join("|", ListBox过虑后缀.Items.Cast(Of Object)).ToLower.Contains(ext.ToLower) Then
                            matched = DecodeString(10240)
                            Exit For
                        End If
                    Next
                    If matched = DecodeString(10246) Then
                        Dim waits = 0
                        ' Polls while FileAccess_f returns true, sleeping 2 s each round and
                        ' giving up after 61 rounds, about two minutes. Because
                        ' SynchronizingObject is the form, this sleep blocks the window's thread.
                        While SystemHelpers.FileAccess_f(path)
                            Thread.Sleep(2000)
                            waits = waits + 1
                            If waits > 60 Then
                                Exit While
                            End If
                        End While
                        Dim encoding As System.Text.Encoding = SystemHelpers.DetectFileEncoding(path)
                        ' Falls back to the system default encoding when detection returns
                        ' Nothing.
                        If encoding Is Nothing Then
                            encoding = System.Text.Encoding.Default
                        End If
                        content = My.Computer.FileSystem.ReadAllText(path, encoding)
                        ' A hit is any non-empty keyword from 特征码 found in the content.
                        If Not SystemHelpers.FindFirstMatchingKeyword(content, 特征码).ToString = "" Then
                            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                            NotifyIcon1.BalloonTipTitle = DecodeString(10252)
                            NotifyIcon1.BalloonTipText = DecodeString(10276) & path
                            NotifyIcon1.ShowBalloonTip(2000)
                            hitMark = DecodeString(10308)
                            添加(DecodeString(10316), path, hitMark)
                            ' Timer1 clears _recentEvent and disables itself on its next tick.
                            Timer1.Enabled = True
                            _recentEvent = 1
                            If CheckBox改名保护.Checked Then
                                ' The new name appends decoded pieces around a stamp made of year,
                                ' hour, minute, second and millisecond; path is then reassigned so
                                ' later uses refer to the renamed file.
                                File.Move(path, path & DecodeString(10324) & Now.Year & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & DecodeString(10336))
                                path = path & DecodeString(10348) & Now.Year & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & DecodeString(10360)
                            End If
                            ' Mail goes out on a separate thread only when it is enabled, a
                            ' recipient is set and Timer木马特征 is off; turning that timer on stops a
                            ' second mail thread from starting while it stays enabled.
                            If CheckBox木马特征.Checked And Not 收件人.ToString = "" And Timer木马特征.Enabled = False Then
                                Dim sendThread As New Thread(AddressOf 发送邮件)
                                sendThread.Start()
                                Timer木马特征.Enabled = True
                            End If
                            ' A detected file is logged once above and skips the ordinary rename
                            ' logging below.
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
            Dim includes As Object() = 过虑列表.Split("|")
            Dim excludes As Object() = 过虑列表no.Split("|")
            ' Any path containing an exclude entry, ignoring case, drops the event. An empty
            ' segment such as in "a||b" is contained in every path, so it would drop all events.
            If Not 过虑列表no.ToString = "" Then
                For ih As Integer = 0 To excludes.Length - 1
                    If e.FullPath.ToLower.Contains(excludes(ih).ToString.ToLower) Then
                        excluded = 1
                        Exit Sub
                    End If
                Next
            End If
            If excluded = 1 Then
                Exit Sub
            End If
            ' With a non-empty include list, only paths that contain a non-empty entry are logged,
            ' with both the old and the new path. With an empty include list, every remaining
            ' rename is logged.
            If Not 过虑列表.ToString = "" And excluded = 0 Then
                For aa As Integer = 0 To includes.Length - 1
                    If Not includes(aa).ToString = "" Then
                        If e.FullPath.ToLower.Contains(includes(aa).ToString.ToLower) Then
                            添加(DecodeString(10372), e.OldFullPath & DecodeString(10380) & e.FullPath.ToString, hitMark)
                            Timer1.Enabled = True
                            _recentEvent = 1
                            Return
                        End If
                    End If
                Next
            Else
                添加(DecodeString(10390), e.OldFullPath & DecodeString(10398) & e.FullPath.ToString, hitMark)
                Timer1.Enabled = True
                _recentEvent = 1
                Return
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
