' Tracks file events for watched folders: each event becomes a row in a list view, may be inserted
' into the [ASC] database table, and may raise a tray balloon. Settings live in an INI file
' through the GetINI and WriteINI wrappers around the Win32 private-profile calls. The constructor
' seeds every field before InitializeComponent runs. 添加 is the single sink for events. The click
' handlers add folders to watch, toggle options stored in the INI, and open the selected event's
' file or folder.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports JMail
Imports System.ComponentModel 'For Win32
Imports System.ServiceProcess
Imports System.Management
Imports System.Runtime.Serialization.Formatters.Binary
Imports Lookups
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Field order matters here: fields that are later concatenated into other fields must already
    ''' be set before the line that concatenates them.
    ''' </summary>
    Public Sub New()
        _eventCounter = 0
        _watchedFolders = ""
        NetworkCardNumber = ""
        _currentPath = ""
        _watchers = New ArrayList
        _watcherCount = 0
        SmtpUrl = ""
        smtpPort = 25
        mailuser = ""
        maipass = ""
        收件人 = ""
        邮件状态 = ""
        邮件每隔 = ""
        邮件时 = ""
        邮件分 = ""
        邮件方式 = ""
        _activationCode = ""
        注册 = MemoryHelper.DecodeString(2966)
        特征码 = ""
        特征码大小 = ""
        特征码地址 = ""
        _shellScript = MemoryHelper.DecodeString(2974)
        木马监控后缀 = ""
        密key = ""
        BaseTitle = ""
        _mailSentCount = 0
        _ignoreList = MemoryHelper.DecodeString(2984)
        _lastScanPath = ""
        过期 = ""
        自定义病毒库str = ""
        日志添加 = True
        日志删除 = True
        日志更名 = True
        日志改变 = True
        日志特征码 = True
        IisRestartEnabled = False
        ServerRestartEnabled = False
        ShowErrorDetails = True
        ' _shellScript and _ignoreList are assigned above, so the key is built from their final
        ' values. Swapping these lines would fold Nothing into the key.
        _desKey = _shellScript & MemoryHelper.DecodeString(2992) & _ignoreList
        _updateUrl = ""
        _kernelDllPath = MemoryHelper.DecodeString(3002)
        _processName = MemoryHelper.DecodeString(3012)
        UpdateUrl = ""
        ServerStatus = ""
        ' Built from _processName and _kernelDllPath, which must already be assigned above this
        ' line.
        HttpUrl = MemoryHelper.DecodeString(3024) & _processName & _kernelDllPath & MemoryHelper.DecodeString(3036)
        _changeCount = 0
        _configDirectory = ""
        _openedLogPath = ""
        _acceptedQqText = ""
        TrayRestoreMarker = ""
        _reportedEventCount = 0
        ' VB array bounds are inclusive, so a machine with 4 processors gets indices 0 to 3, one
        ' slot per processor. Every slot starts as Nothing until something fills it.
        _cpuCounters = New PerformanceCounter(Environment.ProcessorCount - 1) {}
        ' GetObject runs outside any Try, so if the moniker cannot be bound the exception leaves
        ' the constructor and the form is not created.
        _wmi = GetObject(MemoryHelper.DecodeString(3048))
        _cpuSampleIndex = 0
        _shutdownHour = 0
        _trojansFound = 0
        _filesScanned = 0

        InitializeComponent() '初始化相关数据
    End Sub
    ''' <summary>
    ''' DES uses an 8-byte block, so the IV is exactly 8 bytes. It is Shared, so every instance
    ''' decrypts with the same IV.
    ''' </summary>
    Shared DesIV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

    ''' <summary>
    ''' Decodes the Base64 input and runs it through a DES decryptor, using the default CBC mode and
    ''' PKCS7 padding, with the UTF-8 bytes of decryptKey as the key. DES needs an 8-byte key, so a
    ''' key whose UTF-8 form has any other length throws. On any failure (bad Base64, bad key
    ''' length, bad padding) the caller gets the input string back unchanged, not an exception.
    ''' </summary>
    Public Function DecryptDES(ByVal decryptString As String, ByVal decryptKey As String) As String
        Try
            Dim bRgbKey() As Byte = System.Text.Encoding.UTF8.GetBytes(decryptKey)
            Dim bRgbIV() As Byte = DesIV
            Dim bInput() As Byte = Convert.FromBase64String(decryptString)
            Dim dCSP As New DESCryptoServiceProvider()
            Dim mStream As New MemoryStream()
            Dim cStream As New CryptoStream(mStream, dCSP.CreateDecryptor(bRgbKey, bRgbIV), CryptoStreamMode.Write)
            cStream.Write(bInput, 0, bInput.Length)
            cStream.FlushFinalBlock()
            Return System.Text.Encoding.UTF8.GetString(mStream.ToArray())
        Catch
            Return (decryptString)
        End Try
    End Function

    '窗口改变
    Public Sub 窗口改变()
        ' The threshold is in pixels of form width: a form 908 wide gets a 500-wide path column,
        ' and one 907 wide gets 375.
        If Me.Width > 907 Then
            ColumnHeader2.Width = 500
        Else
            ColumnHeader2.Width = 375

        End If

    End Sub

    ''' <summary>
    ''' LSet pads the empty string to 256 spaces, giving the API a writable buffer. The API writes
    ''' the value followed by a null character. For example, the value "abc" leaves "abc" plus
    ''' Chr(0) at the start, InStr returns 4, and Left keeps 3 characters.
    ''' </summary>
    Public Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim strTemp As String = ""
        strTemp = LSet(strTemp, 256)
        GetPrivateProfileStringA(Section, AppName, lpDefault, strTemp, Len(strTemp), FileName)
        Return Strings.Left(strTemp, InStr(strTemp, Chr(0)) - 1)
    End Function

    ''' <summary>
    ''' Passes straight through to the API and returns its result. The INI key is created or
    ''' overwritten with lpDefault as its value.
    ''' </summary>
    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        Return WritePrivateProfileStringA(Section, AppName, lpDefault, FileName)
    End Function

    '添加
    Public Sub 添加(ByVal action As String, ByVal eventPath As String, ByVal 木马特征 As String)
        ' Maps the action name to a code from 1 to 4, building a list row from the action, the
        ' path (prefixed by a marker when a signature was found), the user and the time. The row
        ' goes into the database only if the logging flag for its kind is on.
        Try
            Dim typeFlag As String
            Dim newItem As New ListViewItem
            Dim actionCode As String '字符串变量
            Dim filePath As String
            Dim eventTime As String
            Select Case action
                Case "Created"
                    actionCode = 1
                Case "Deleted"
                    actionCode = 2
                Case "Changed"
                    actionCode = 3
                Case "Renamed"
                    actionCode = 4
                Case Else
                    ' Unknown actions get the same code 4 as Renamed.
                    actionCode = 4
            End Select

            With newItem
                .Text = action

                If 木马特征.ToString <> "" Then
                    .SubItems.Add("【木马特征】" & eventPath)
                    typeFlag = 1
                Else
                    .SubItems.Add(eventPath)
                    typeFlag = 0
                End If

                ' Doubling single quotes lets the path sit inside a SQL string literal: C:\a'b
                ' becomes C:\a''b. The list row still shows the unescaped path.
                filePath = Replace(eventPath, "'", "''")
                ' Now is turned into text with the current culture's date format before it goes
                ' into the statement.
                eventTime = Now
                .SubItems.Add(Environment.UserName)
                .SubItems.Add(Now)


            End With
            ' Signature hits are governed only by 日志特征码. The ElseIf branch handles ordinary
            ' events, each checked against its own per-action flag.
            If 木马特征.ToString <> "" And 日志特征码 = True Then '特征码
                ' Rows are written for an event with a path, the first one since startup too.
                If filePath <> "" Then
                    accessdb.执行数据库("insert into [ASC] (Action,Type,Path,time,time2)  select '" & actionCode & "','" & typeFlag & "','" & filePath & "','" & eventTime & MemoryHelper.DecodeString(3226))

                End If

            ElseIf 木马特征.ToString = "" Then
                If action = "Created" And 日志添加 = True Then
                    If filePath <> "" Then
                        accessdb.执行数据库("insert into [ASC] (Action,Type,Path,time,time2)  select '" & actionCode & "','" & typeFlag & "','" & filePath & "','" & eventTime & MemoryHelper.DecodeString(3340))


                    End If
                End If

                If action = "Deleted" And 日志删除 = True Then
                    If filePath <> "" Then
                        accessdb.执行数据库("insert into [ASC] (Action,Type,Path,time,time2)  select '" & actionCode & "','" & typeFlag & "','" & filePath & "','" & eventTime & MemoryHelper.DecodeString(3454))


                    End If
                End If


                If action = "Changed" And 日志改变 = True Then
                    If filePath <> "" Then
                        accessdb.执行数据库("insert into [ASC] (Action,Type,Path,time,time2)  select '" & actionCode & "','" & typeFlag & "','" & filePath & "','" & eventTime & MemoryHelper.DecodeString(3568))


                    End If
                End If

                ' Only the exact text "Renamed" reaches this insert. Any other unrecognized action
                ' gets code 4 above but matches no branch, so nothing is written for it.
                If action = "Renamed" And 日志更名 = True Then
                    If filePath <> "" Then
                        accessdb.执行数据库("insert into [ASC] (Action,Type,Path,time,time2)  select '" & actionCode & "','" & typeFlag & "','" & filePath & "','" & eventTime & MemoryHelper.DecodeString(3682))


                    End If
                End If
            End If


            If 木马特征.ToString <> "" Then

                newItem.BackColor = Color.Red
            End If

            ' If a database call above throws, control jumps to the Catch and this row is never
            ' added.
            EventListView.Items.Add(newItem)



            ' Recorded for every event, including ones that were not logged.
            _currentPath = eventPath

            ' Balloons appear only while the form is hidden. The 1000 is the display time in
            ' milliseconds.
            If IsHidden = True Then
                NotifyIcon1.BalloonTipTitle = "发现事件"
                NotifyIcon1.BalloonTipText = "事件：" & action & "" & vbNewLine & "路径：" & eventPath
                NotifyIcon1.ShowBalloonTip(1000)
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button添加目录_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button添加目录.Click
        Try
            Dim existing As String = ""
            ' The match is exact and case-sensitive after trimming, so the same folder typed with
            ' different letter case counts as new.
            If folderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If folderBrowserDialog1.SelectedPath.Trim() <> "" Then
                    For i As Integer = 0 To ListBox监控目录.Items.Count - 1
                        If ListBox监控目录.Items(i).ToString() = folderBrowserDialog1.SelectedPath.Trim() Then
                            existing = MemoryHelper.DecodeString(3752)
                            MsgBox(MemoryHelper.DecodeString(3762))
                        End If
                    Next
                    If existing = "" Then
                        Dim folder As String = folderBrowserDialog1.SelectedPath.Trim()
                        ListBox监控目录.Items.Add(folder)
                        监控(folder)
                        ' The whole accumulated folder list is rewritten to the INI each time, not
                        ' just the new folder.
                        _watchedFolders = _watchedFolders & folder & MemoryHelper.DecodeString(3786)
                        WriteINI(MemoryHelper.DecodeString(3792), MemoryHelper.DecodeString(3814), _watchedFolders, ServerIniPath)
                        ' The folder is already being watched after 监控, so Start is disabled and
                        ' Stop is enabled.
                        Button开始监控.Enabled = False
                        Button停止监控.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unchecking writes an empty string to the registry value instead of deleting it. The INI flag
    ''' is updated in both branches.
    ''' </summary>
    Private Sub CheckBox开机运行_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox开机运行.Click
        Try
            If CheckBox开机运行.Checked Then
                My.Computer.Registry.SetValue(MemoryHelper.DecodeString(3822), MemoryHelper.DecodeString(3954), Application.ExecutablePath)
                WriteINI(MemoryHelper.DecodeString(3978), MemoryHelper.DecodeString(4000), MemoryHelper.DecodeString(4012), ServerIniPath)
            Else
                My.Computer.Registry.SetValue(MemoryHelper.DecodeString(4024), MemoryHelper.DecodeString(4156), "")
                WriteINI(MemoryHelper.DecodeString(4180), MemoryHelper.DecodeString(4202), MemoryHelper.DecodeString(4214), ServerIniPath)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes rows from the list view only; rows already inserted into [ASC] are kept.
    ''' </summary>
    Private Sub 删除选中ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 删除选中ToolStripMenuItem.Click
        Try
            For Each selectedItem As ListViewItem In EventListView.SelectedItems
                EventListView.Items.Remove(selectedItem)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 打开目录ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 打开目录ToolStripMenuItem.Click
        Try
            ' Column 1 holds the path. With nothing selected, SelectedItems(0) throws and the
            ' handler silently does nothing.
            Dim itemPath As String = EventListView.SelectedItems(0).SubItems(1).Text
            If itemPath.LastIndexOf(MemoryHelper.DecodeString(4228)) > 0 Then
                ' For paths containing the marker, only the text after the first arrow is kept.
                Dim parts As String() = itemPath.Split("→"c)
                itemPath = parts(1)
            End If
            Dim cleanPath As String = itemPath.Replace(MemoryHelper.DecodeString(4234), "")
            ' Keeps the text up to and including the last occurrence of the separator. If there is
            ' none, InStrRev returns 0 and Mid yields an empty string.
            Process.Start(MemoryHelper.DecodeString(4254), Mid(cleanPath, 1, InStrRev(cleanPath, MemoryHelper.DecodeString(4282))))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 查看内容ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 查看内容ToolStripMenuItem.Click
        Try
            Dim itemPath As String = EventListView.SelectedItems(0).SubItems(1).Text
            If itemPath.LastIndexOf(MemoryHelper.DecodeString(4288)) > 0 Then
                Dim parts As String() = itemPath.Split("→"c)
                itemPath = parts(1)
            End If
            Dim cleanPath As String = itemPath.Replace(MemoryHelper.DecodeString(4294), "")
            ' Uses the same path cleanup as the open-folder handler, then shows the path in a
            ' modal 查看内容 dialog.
            Dim viewer As New 查看内容()
            viewer.路径地址 = cleanPath
            viewer.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripStatusLabel1.Click
        Try
            Process.Start(MemoryHelper.DecodeString(4314))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores one of two INI values, depending on the checkbox state after the click.
    ''' </summary>
    Private Sub CheckBox包含子目录_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox包含子目录.Click
        Try
            If CheckBox包含子目录.Checked Then
                WriteINI(MemoryHelper.DecodeString(4364), MemoryHelper.DecodeString(4392), MemoryHelper.DecodeString(4402), ServerIniPath)
            Else
                WriteINI(MemoryHelper.DecodeString(4414), MemoryHelper.DecodeString(4442), MemoryHelper.DecodeString(4452), ServerIniPath)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckBox木马特征_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox木马特征.Click
        Try
            ' When both state fields match, a decrypted message is shown and the option is refused
            ' before any INI write.
            If 注册 = MemoryHelper.DecodeString(4466) And 过期 = MemoryHelper.DecodeString(4474) Then
                MsgBox(DecryptDES(MemoryHelper.DecodeString(4482), _desKey))
                CheckBox木马特征.Checked = False
                Exit Sub
            End If
            If CheckBox木马特征.Checked Then
                ' Turning the option on needs a mail recipient. With one set, only the INI is
                ' updated.
                If 收件人.ToString <> "" Then
                    WriteINI(MemoryHelper.DecodeString(4614), MemoryHelper.DecodeString(4642), MemoryHelper.DecodeString(4664), ServerIniPath)
                Else
                    If MsgBox(MemoryHelper.DecodeString(4676), MsgBoxStyle.YesNo, MemoryHelper.DecodeString(4714)) = MsgBoxResult.Yes Then
                        Dim mailForm As New Emai()
                        mailForm.Show()
                    Else
                        CheckBox木马特征.Checked = False
                        WriteINI(MemoryHelper.DecodeString(4732), MemoryHelper.DecodeString(4760), MemoryHelper.DecodeString(4782), ServerIniPath)
                    End If
                    ' Both answers end with the box unchecked. Only the No answer writes the INI,
                    ' so the Yes answer just opens the mail form.
                    CheckBox木马特征.Checked = False
                End If
            Else
                WriteINI(MemoryHelper.DecodeString(4796), MemoryHelper.DecodeString(4824), MemoryHelper.DecodeString(4846), ServerIniPath)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
