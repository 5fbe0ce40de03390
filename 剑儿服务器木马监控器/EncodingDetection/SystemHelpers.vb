' Gathers helpers for a monitoring window and fills Form1's controls directly. Process records and
' the trusted-file list are read as DataTables through accessdb.读取数据库, with queries assembled from
' strings returned by MemoryHelper.DecodeString. It reads system facts from the system volume, the
' registry, the IIS service and WMI, and it can run shell commands and download text or files. The
' text helpers split keyword lists and detect file encodings, and DetectFileEncoding relies on
' IsValidUtf8. The folder ACL methods each read a DirectorySecurity, change it, and write it back.
' The module keeps no shared state of its own.
Imports 剑儿服务器木马监控器
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports Lookups


Namespace Global.EncodingDetection
Module SystemHelpers


    ''' <summary>
    ''' Builds a query suffix from the filters, runs it, and rebuilds LogListView from the result.
    ''' Any exception is swallowed, so a failure after the Clear call leaves the list empty or
    ''' partly filled.
    ''' </summary>
    Public Sub PopulateListView(ByVal 筛选关键字 As String, ByVal 筛选模式 As String, ByVal 排序关键字 As String, ByVal WHERE_条件 As String)
        Try
            Dim 所有进程SQL As String = ""
            Dim 筛选模式SQL As String = MemoryHelper.DecodeString(38702)
            Dim 筛选黑白序号 As String = ""

            If Not 筛选关键字 = "" Then
                所有进程SQL += " where 进程名称 like '%" + 筛选关键字.Replace("'", "''") + "%'"
            End If

            If Not 筛选模式 = "" Then

                ' Maps the mode label to its stored number, so "可疑" becomes 2. An unknown label
                ' leaves the number empty.
                Select Case 筛选模式
                    Case "信任"
                        筛选黑白序号 = 1
                    Case "可疑"
                        筛选黑白序号 = 2
                    Case "危险"
                        筛选黑白序号 = 3
                    Case "白名单"
                        筛选黑白序号 = 4
                End Select

                所有进程SQL += " and 所属模式=" + 筛选黑白序号
                筛选模式SQL = MemoryHelper.DecodeString(38828)

            End If

            If 排序关键字 = "按修改时间排序" Then
                所有进程SQL += 筛选模式SQL + " ORDER BY 进程Id ASC"
            End If

            If Not WHERE_条件 = "" Then
                所有进程SQL = 所有进程SQL + 筛选模式SQL + MemoryHelper.DecodeString(38864) + WHERE_条件 + MemoryHelper.DecodeString(38892)
            End If

            Dim 数据表 As DataTable = accessdb.读取数据库(MemoryHelper.DecodeString(38900) + 所有进程SQL)

            Form1.LogListView.Items.Clear()

            If 数据表.Rows.Count > 0 Then

                For Each 数据行 As DataRow In 数据表.Rows

                    Dim lvi2 As New ListViewItem
                    Dim 所属模式 As String = ""

                    With lvi2
                        .Text = 数据行("进程Id")

                        ' Turns the stored mode number back into the label used by the filter, so
                        ' "3" shows as "危险". Any other value leaves the column blank.
                        Select Case 数据行("所属模式")
                            Case "1"
                                所属模式 = "信任"
                            Case "2"
                                所属模式 = "可疑"
                            Case "3"
                                所属模式 = "危险"
                            Case "4"
                                所属模式 = "白名单"
                        End Select

                        .SubItems.Add(所属模式)
                        .SubItems.Add(数据行("发行者"))
                        ' The user column always shows the current Windows user, not a value
                        ' stored in the row.
                        .SubItems.Add(Environment.UserName)
                        .SubItems.Add(数据行("进程信息"))
                    End With

                    ' Rows whose CPU priority column equals "高" are painted red.
                    If 数据行("CPU优先级") = "高" Then
                        lvi2.BackColor = Color.Red
                    End If

                    Form1.LogListView.Items.Add(lvi2)

                Next

            End If

        Catch ex As Exception

        End Try

    End Sub


#Region "信任文件表数据 - 绑定"
    ''' <summary>
    ''' Clears ListBox_信任文件 and adds the 文件列表 column of every returned row. Errors are swallowed.
    ''' </summary>
    Public Sub LoadTrustedFiles()

        Try
            Dim 数据表 As DataTable = accessdb.读取数据库(MemoryHelper.DecodeString(39086))
            Form1.ListBox_信任文件.Items.Clear()

            If 数据表.Rows.Count > 0 Then

                For Each 数据行 As DataRow In 数据表.Rows
                    Form1.ListBox_信任文件.Items.Add(数据行("文件列表"))
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region

    Private Declare Ansi Function GetVolumeInformationA Lib "kernel32" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    '获取硬盘序列号: the system drive's volume serial, shown as XXXX-XXXX
    Public Sub 获取硬盘序列号()
        Dim serial, maxLength, flags As Integer
        ' Empty buffers with zero sizes request only the numeric outputs. The root is formed from
        ' SystemDrive, for example "C:\".
        GetVolumeInformationA(Environment.GetEnvironmentVariable("SystemDrive") & "\", "", 0, serial, maxLength, flags, "", 0)
        ' Pads to eight hex digits before splitting, so serial &H1A2B3C shows as "001A-2B3C".
        Dim text As String = Hex(serial).PadLeft(8, "0"c)
        Form1.ToolStripStatusLabel硬盘号.Text = text.Substring(0, 4) & "-" & text.Substring(4)
    End Sub

    '读取Windows远程3389端口
    Public Sub 读取windows远程3389端口()
        Dim RegKey As RegistryKey
        RegKey = Registry.LocalMachine
        ' The key is opened writable, which needs write rights on HKLM. If the key or the value is
        ' missing, the next lines throw and nothing catches it.
        Dim findsubRegKey As RegistryKey = RegKey.OpenSubKey("SYSTEM\CurrentControlSet\Control\Terminal Server\WinStations\RDP-Tcp", True)
        Dim obj As Object = findsubRegKey.GetValue("PortNumber")
        Form1.TextBox_其它安全工具_3389端口.Text = obj.ToString()
    End Sub

    'CMD命令运行 - 过程
    Public Sub RunCommand(ByVal cmd As String)
        ' Starts a hidden cmd.exe, feeds it the command followed by "exit", and blocks until the
        ' shell ends.
        Dim p As New Process()
        p.StartInfo.FileName = "cmd.exe"
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardInput = True
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True
        p.StartInfo.CreateNoWindow = True
        p.Start()
        ' The output is read away as it comes, or a full pipe would hold the shell up.
        p.BeginOutputReadLine()
        ' No output handlers are attached, so the lines read from both streams are dropped.
        p.BeginErrorReadLine()
        p.StandardInput.AutoFlush = True
        p.StandardInput.WriteLine(cmd)
        ' Without "exit", the shell would keep waiting for input and WaitForExit would never
        ' return.
        p.StandardInput.WriteLine("exit")
        p.WaitForExit()
        p.Close()
    End Sub

    'IIS状态
    Public Sub UpdateIisStatus()
        ' Reads the w3svc service state and sets the label and the three buttons to match it. A
        ' missing service throws when Status is read.
        Dim sc As New ServiceProcess.ServiceController
        sc.ServiceName = "w3svc"

        Dim status As Integer = 0
        status = sc.Status

        ' The cases use ServiceControllerStatus values: 1 Stopped, 2 StartPending, 3 StopPending,
        ' 4 Running, 7 Paused. ContinuePending and PausePending leave the UI unchanged.
        Select Case status
            Case 1
                Form1.Label_其它安全工具_IIS状态.Text = "已被停止"

                Form1.Button启动IIS.Enabled = True
                Form1.Button停止IIS.Enabled = False
                Form1.Button重启IIS.Enabled = False

            Case 4
                Form1.Label_其它安全工具_IIS状态.Text = "正在运行中"
                Form1.Button启动IIS.Enabled = False
                Form1.Button停止IIS.Enabled = True
                Form1.Button重启IIS.Enabled = True

            Case 3
                Form1.Label_其它安全工具_IIS状态.Text = "正在停止中"
                Form1.Button启动IIS.Enabled = True
                Form1.Button停止IIS.Enabled = False
                Form1.Button重启IIS.Enabled = False

            Case 2
                Form1.Label_其它安全工具_IIS状态.Text = "正在启动中"
                Form1.Button启动IIS.Enabled = False
                Form1.Button停止IIS.Enabled = True
                Form1.Button重启IIS.Enabled = True

            Case 7
                Form1.Label_其它安全工具_IIS状态.Text = "已经暂停"
                Form1.Button启动IIS.Enabled = True
                Form1.Button停止IIS.Enabled = True
                Form1.Button重启IIS.Enabled = True
        End Select

    End Sub

#Region "字符串变换函数代码段"
    ''' <summary>
    ''' Reverses the string and raises each character code by one. For example, "ab" is read as 'b'
    ''' then 'a' and becomes "cb".
    ''' </summary>
    Public Function ShiftCharCodes(ByVal str As String) As String
        Dim s As Integer
        Dim changout, changout1 As String
        Dim i As Integer
        changout = ""
        For i = Len(str) To 1 Step -1 '分析原码；从后向前，取第一位『右边』
            s = Asc(Mid(str, i, 1)) '取得ASCII码
            s = s + 1 'asc码加上1，偏移
            changout = changout & Chr(s) '转码后加入加密后的字符串
        Next
        changout1 = changout
        Return changout1
    End Function
#End Region

#Region "获取容量大小"
    ''' <summary>
    ''' Queries WMI through a decoded moniker and method name and returns the size of the first item
    ''' divided by 1024. The Double result is converted to Integer when it is returned.
    ''' </summary>
    Public Function GetTotalKilobytes() As Integer
        Try
            Dim 计算机名 As String = MemoryHelper.DecodeString(39468)
            Dim wmi As Object = GetObject(MemoryHelper.DecodeString(39474) + 计算机名 + MemoryHelper.DecodeString(39566))
            Dim search As Object = CallByName(wmi, MemoryHelper.DecodeString(39592), CallType.Method, MemoryHelper.DecodeString(39614))
            Dim info As Object

            For Each info In search
                Return info.size / 1024
            Next

            Return ""
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Follows the same WMI pattern but returns the first item's free space in megabytes.
    ''' Exceptions are swallowed, so a failure returns the Integer default.
    ''' </summary>
    Public Function GetTotalMegabytes() As Integer
        Try
            Dim 计算机名 As String = MemoryHelper.DecodeString(39728)
            Dim wmi As Object = GetObject(MemoryHelper.DecodeString(39734) + 计算机名 + MemoryHelper.DecodeString(39826))
            Dim search As Object = CallByName(wmi, MemoryHelper.DecodeString(39852), CallType.Method, MemoryHelper.DecodeString(39874))
            Dim info As Object

            For Each info In search
                Return info.FreeSpace / 1024 / 1024
            Next

            Return ""
        Catch ex As Exception

        End Try
    End Function
#End Region


    '获取网页源代码
    Public Function DownloadText(ByVal url As String) As String
        ' Downloads the whole response as a string in one blocking call, and any network error
        ' reaches the caller.
        Dim wc As New WebClient
        Dim html As String = wc.DownloadString(url)
        Return html
    End Function

    ''' <summary>
    ''' Case-insensitive substring test against a "|"-separated list. "Index.ASP" with "php|asp" is
    ''' True. An empty segment, such as a trailing "|", matches any input because IndexOf("")
    ''' returns 0.
    ''' </summary>
    Public Function ContainsAnyKeyword(ByVal in_str As String, ByVal condition_str_wra As String) As Boolean
        Dim out_str As Boolean = False
        '转成小写
        Dim split_str_arry() As String = condition_str_wra.ToLower().Split("|")
        Dim split_str As String
        in_str = in_str.ToLower()
        For Each split_str In split_str_arry
            If in_str.IndexOf(split_str) > -1 Then
                out_str = True
                Exit For
            End If
        Next
        Return out_str
    End Function

    ''' <summary>
    ''' Returns the first matching keyword in lower case, or "" when none matches. A match on an
    ''' empty segment also returns "", so "" does not always mean no match.
    ''' </summary>
    Public Function FindFirstMatchingKeyword(ByVal in_str As String, ByVal condition_str_wra As String) As String
        Dim out_str As String = ""
        '转成小写
        Dim split_str_arry() As String = condition_str_wra.ToLower().Split("|")
        Dim split_str As String
        in_str = in_str.ToLower()
        For Each split_str In split_str_arry
            If in_str.IndexOf(split_str) > -1 Then
                out_str = split_str
                Exit For
            End If
        Next
        Return out_str
    End Function

#Region "下载文件"
    '下载文件
    Public Sub DownloadFileWithProgress(ByVal url As String, ByVal timepath As String, ByVal bb As ToolStripProgressBar, ByVal bbb As ToolStripLabel)
        ' Streams the response to timepath and updates the progress bar and label after each
        ' chunk. Application.DoEvents keeps the form responsive during this synchronous loop.
        Dim target As Stream
        Dim req As HttpWebRequest = DirectCast(HttpWebRequest.Create(url), HttpWebRequest)
        Dim rep As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
        Dim total As Long = rep.ContentLength

        ' Without a reported length (-1), Maximum keeps its value and Value stays within it.
        If total > 0 Then bb.Maximum = CInt(total)
        bbb.Text = "开始下载：" & CInt(total / 1024) & "KB"
        Dim fileStream As Stream = rep.GetResponseStream()
        target = New FileStream(timepath, FileMode.Create)
        Dim read As Long = 0

        ' The upper bound is 1024, so the buffer holds 1025 bytes.
        Dim buffer As Byte() = New Byte(1024) {}
        Dim readLen As Integer = fileStream.Read(buffer, 0, buffer.Length)

        While readLen > 0
            read = CLng(readLen) + read
            Application.DoEvents()

            target.Write(buffer, 0, readLen)
            ' Value is kept within Maximum, which covers servers that send more bytes than they
            ' report.
            If read <= bb.Maximum Then bb.Value = CInt(read)
            bbb.Text = "已下载：" & CInt(read / 1024) & "/" & CInt(total / 1024) & "KB"

            readLen = fileStream.Read(buffer, 0, buffer.Length)
        End While
        target.Close()
        fileStream.Close()
    End Sub
#End Region

#Region "判断文件读写"
    '判断文件读写
    Public Function FileAccess_f(ByVal myFilePath As String) As Boolean
        ' Returns True only when the file exists and cannot be opened for exclusive read, for
        ' example because another process holds it. It returns False when the open succeeds or the
        ' file does not exist.
        Dim myBool As Boolean = True
        If File.Exists(myFilePath) Then
            Dim myFileStream As FileStream = Nothing
            Try
                myFileStream = New FileStream(myFilePath, FileMode.Open, FileAccess.Read, FileShare.None)
                myBool = False
            Catch
            Finally
                If myFileStream IsNot Nothing Then
                    myFileStream.Close()
                End If
            End Try
            Return myBool
        Else
            Return False
        End If
    End Function
#End Region

    '获取文件编码类型
    Public Function DetectFileEncoding(ByVal FILE_NAME As String) As System.Text.Encoding
        ' Reads the whole file into ss, then checks for UTF-8 without a BOM before testing BOMs. A
        ' file with a UTF-8 BOM and valid content is already caught by IsValidUtf8, since EF BB BF
        ' is itself valid UTF-8.
        Dim r As FileStream = New FileStream(FILE_NAME, FileMode.Open, FileAccess.Read)
        Dim ss As Byte()
        Dim i As Integer
        Using r
            ss = New Byte(r.Length - 1) {}
            i = r.Read(ss, 0, ss.Length)
            If IsValidUtf8(r) Then
                Return System.Text.Encoding.UTF8
            End If
        End Using

        If (ss.Length >= 3 AndAlso ss(0) = &HEF AndAlso ss(1) = &HBB AndAlso ss(2) = &HBF) Then
            Return System.Text.Encoding.UTF8
        ElseIf (ss.Length >= 2 AndAlso (ss(0) = &HFF AndAlso ss(1) = &HFE)) Then
            ' FF FE followed by two zero bytes is taken as UTF-32 little-endian rather than
            ' UTF-16.
            If (ss.Length >= 4 AndAlso ss(2) = 0 AndAlso ss(3) = 0) Then
                Return System.Text.Encoding.UTF32
            Else
                Return System.Text.Encoding.Unicode
            End If
        ElseIf (ss.Length >= 2 AndAlso ss(0) = &HFE AndAlso ss(1) = &HFF) Then
            Return System.Text.Encoding.BigEndianUnicode
        ElseIf (ss.Length >= 4 AndAlso ss(0) = 0 AndAlso ss(1) = 0 AndAlso ss(2) = &HFE AndAlso ss(3) = &HFF) Then
            Return System.Text.Encoding.GetEncoding(MemoryHelper.DecodeString(40056))
        Else
            ' Files with no BOM that contain only ASCII land here, because IsValidUtf8 rejects
            ' pure-ASCII content.
            Return System.Text.Encoding.Default
        End If
    End Function

    '判断UTF-8
    Public Function IsValidUtf8(ByVal data As FileStream) As Boolean
        ' Rewinds first, since the caller has just read the stream to its end.
        data.Seek(0L, SeekOrigin.Begin)

        Dim allTextsAreASCIIChars As Boolean = True
        Dim curByte As Byte
        Dim charByteCounter As Byte
        Dim i As Integer
        Dim dataLength As Long = data.Length
        charByteCounter = 0

        For i = 0 To dataLength - 1

            curByte = data.ReadByte()
            If (curByte And &H80) <> 0 Then
                allTextsAreASCIIChars = False
            End If

            ' At a lead byte, counts the leading 1 bits to find how many continuation bytes
            ' follow. For &HE4 (1110 0100) the shifts give &HC8, &H90 and &H20, so the count is 3
            ' and minus one leaves 2. Each Byte shift drops its top bit, so the loop always ends.
            If charByteCounter = 0 Then
                If curByte >= &H80 Then

                    Do
                        curByte = curByte << 1
                        charByteCounter += 1
                    Loop While (curByte And &H80) <> 0

                    charByteCounter -= 1

                    ' A lead byte of the form 10xxxxxx counts to zero and is rejected as a stray
                    ' continuation byte.
                    If charByteCounter = 0 Then
                        Return False
                    End If
                End If
            Else
                ' Every continuation byte must match 10xxxxxx.
                If (curByte And &HC0) <> &H80 Then
                    Return False
                End If
                charByteCounter -= 1
            End If

        Next i

        ' A sequence cut off at end of file makes the data invalid.
        If charByteCounter > 0 Then
            Return False
        End If

        ' Pure ASCII returns False so that callers fall back to the default encoding.
        If allTextsAreASCIIChars Then
            Return False
        End If

        Return True
    End Function

#Region "取指定目录的访问用户"

    ''' <summary>
    ''' Lists the identity of every explicit and inherited rule on the folder, skipping CREATOR
    ''' OWNER and NT AUTHORITY\SYSTEM. An identity with several rules appears several times, and a
    ''' missing folder gives an empty list.
    ''' </summary>
    Public Function GetAccessPrincipals(ByVal strPath As String) As List(Of String)
        Dim AllFiles As New List(Of String)
        Dim dir As New DirectoryInfo(strPath)
        If dir.Exists Then
            Dim FileAccess As DirectorySecurity = Directory.GetAccessControl(strPath, AccessControlSections.All)
            For Each oAccessRule As FileSystemAccessRule In FileAccess.GetAccessRules(True, True, GetType(System.Security.Principal.NTAccount))
                If oAccessRule.IdentityReference.Value <> "CREATOR OWNER" AndAlso oAccessRule.IdentityReference.Value <> "NT AUTHORITY\SYSTEM" Then
                    AllFiles.Add(oAccessRule.IdentityReference.Value)
                End If
            Next
        End If
        Return AllFiles
    End Function
#End Region

#Region "设置文件访问权限"

    Public Sub GrantFullControl(ByVal strFolderPath As String, ByVal IdentityReference As String)
        Dim directoryInfo As DirectoryInfo = New DirectoryInfo(strFolderPath)
        Dim filesystemaccessrule As FileSystemAccessRule
        Dim filesystemaccessrule_Deny As FileSystemAccessRule
        If directoryInfo.Exists Then
            ' The granted rule uses the account qualified by the machine name, while the rules
            ' used for removal carry the bare name.
            Dim ntAccount As System.Security.Principal.NTAccount = New System.Security.Principal.NTAccount(Environment.MachineName, IdentityReference)
            Dim directorySecurity As DirectorySecurity = directoryInfo.GetAccessControl
            filesystemaccessrule = New FileSystemAccessRule(IdentityReference, FileSystemRights.FullControl, AccessControlType.Allow)
            filesystemaccessrule_Deny = New FileSystemAccessRule(IdentityReference, FileSystemRights.FullControl, AccessControlType.Deny)
            Dim Common_Inherit As InheritanceFlags = InheritanceFlags.ObjectInherit Or InheritanceFlags.ContainerInherit
            ' InheritOnly with NoPropagateInherit makes the grant apply to the folder's immediate
            ' children but not to the folder itself or deeper levels.
            Dim Common_propagation As PropagationFlags = PropagationFlags.InheritOnly Or PropagationFlags.NoPropagateInherit
            Dim filesystemaccessrule_Grant As FileSystemAccessRule = directorySecurity.AccessRuleFactory(ntAccount, 983551, False, Common_Inherit, Common_propagation, AccessControlType.Allow)
            ' Removes every explicit Allow rule and every explicit Deny rule for this identity,
            ' whatever rights they hold, then grants full control. Inherited rules stay.
            directorySecurity.RemoveAccessRuleAll(filesystemaccessrule)
            directorySecurity.RemoveAccessRuleAll(filesystemaccessrule_Deny)
            directorySecurity.AddAccessRule(filesystemaccessrule_Grant)
            directoryInfo.SetAccessControl(directorySecurity)
        End If
    End Sub

    '操作整个文件夹（无，读取，写入，修改，删除）
    Public Sub SetDirectoryPermission(ByVal ACC_path As String, ByVal ACC_user As String, ByVal ACC_level_ As String)
        Dim directoryInfo As New DirectoryInfo(ACC_path)
        ' A read-only folder is made normal first.
        If (directoryInfo.Attributes And FileAttributes.ReadOnly) <> 0 Then
            ' Setting Normal also clears every other attribute on the folder.
            directoryInfo.Attributes = FileAttributes.Normal
        End If
        Dim directorySecurity As DirectorySecurity = directoryInfo.GetAccessControl()
        Select Case ACC_level_
            Case "无"
                ' No access: full control is denied.
                directorySecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(ACC_user, FileSystemRights.FullControl, InheritanceFlags.ContainerInherit, PropagationFlags.InheritOnly, AccessControlType.Deny))
                directoryInfo.SetAccessControl(directorySecurity)
            Case "读取"
                ' The read, write and modify rules have no inheritance flags, so they apply only
                ' to this folder.
                directorySecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(ACC_user, FileSystemRights.Read, AccessControlType.Allow))
                directoryInfo.SetAccessControl(directorySecurity)
            Case "写入"
                directorySecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(ACC_user, FileSystemRights.Write, AccessControlType.Allow))
                directoryInfo.SetAccessControl(directorySecurity)
            Case "修改"
                directorySecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(ACC_user, FileSystemRights.Modify, AccessControlType.Allow))
                directoryInfo.SetAccessControl(directorySecurity)
            Case "删除"
                ' Removes all explicit Allow rules for the user, whatever rights they grant.
                directorySecurity.RemoveAccessRuleAll(New System.Security.AccessControl.FileSystemAccessRule(ACC_user, FileSystemRights.FullControl, AccessControlType.Allow))
                directoryInfo.SetAccessControl(directorySecurity)
            Case Else
                ' Any other level writes the ACL back unchanged.
                directoryInfo.SetAccessControl(directorySecurity)
        End Select
    End Sub

    '文件访问权限设置
    Public Sub ApplyFolderAccessRule(ByVal ACC_path As String, ByVal ACC_user As String, ByVal ACC_level As String)
        Dim filesystemaccessrule As FileSystemAccessRule
        Dim filesystemaccessrule_deny As FileSystemAccessRule
        Dim filesystemaccessright As FileSystemRights
        ' Matches the level name case-insensitively. An unknown name leaves the rights at zero.
        If UCase(ACC_level) = "READEXTENDEDATTRIBUTES" Then
            filesystemaccessright = FileSystemRights.ReadExtendedAttributes
        ElseIf UCase(ACC_level) = "CHANGEPERMISSIONS" Then
            filesystemaccessright = FileSystemRights.ChangePermissions
        ElseIf UCase(ACC_level) = "FULLCONTROL" Then
            filesystemaccessright = FileSystemRights.FullControl
        ElseIf UCase(ACC_level) = "DELETE" Then
            filesystemaccessright = FileSystemRights.Delete
        End If
        filesystemaccessrule = New FileSystemAccessRule(ACC_user, filesystemaccessright, InheritanceFlags.None, PropagationFlags.NoPropagateInherit, AccessControlType.Allow)
        Dim dirInfo As System.IO.DirectoryInfo = New DirectoryInfo(ACC_path)
        Dim acl As System.Security.AccessControl.DirectorySecurity = dirInfo.GetAccessControl()
        Dim inherit_flag As Boolean = True
        ' Set replaces the user's existing Allow rules with one that applies to this folder only.
        acl.ModifyAccessRule(AccessControlModification.Set, filesystemaccessrule, inherit_flag)
        Dim inherit As InheritanceFlags

        inherit = InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit
        ' Despite its name, this is an Allow rule. It is inherit-only and covers subfolders and
        ' files below the folder.
        filesystemaccessrule_deny = New FileSystemAccessRule(ACC_user, filesystemaccessright, inherit, PropagationFlags.InheritOnly, AccessControlType.Allow)
        inherit_flag = True
        acl.ModifyAccessRule(AccessControlModification.Add, filesystemaccessrule_deny, inherit_flag)
        dirInfo.SetAccessControl(acl)
        ' The success box is shown whatever button the user presses, and its result is not used.
        MessageBox.Show("修改访问权限成功", MemoryHelper.DecodeString(40296), MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
    End Sub
#End Region


End Module
End Namespace
