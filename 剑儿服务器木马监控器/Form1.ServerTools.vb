' Form1 handlers for a server security panel that change Windows registry values, save settings to
' INI files under data\config, add trusted files to a database table and open related dialogs.
' Each handler runs alone from one control event and reads its input straight from the form's
' controls. The handlers share no state among themselves, apart from the ShellApplication and
' WscriptShell settings, which both write into WscriptShell.ini. Most handlers catch every
' exception and discard it, so a failure leaves no trace in the UI.
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "其它安全工具"
#Region "有关防止SYN洪水攻击选项"
    ''' <summary>
    ''' Runs on Click, after the box has toggled, so Checked is the new state. An exception
    ''' anywhere, such as opening the key without write access, skips the INI write and is shown.
    ''' </summary>
    Private Sub ApplySynFloodSetting(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox防止SYN洪水攻击.Click
        Dim iniPath As String
        Try
            iniPath = Application.StartupPath & "\data\config\SynResist.ini"
            If CheckBox防止SYN洪水攻击.Checked = True Then
                Dim localmachine1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
                ' If the Parameters key cannot be opened, tcpipKey is Nothing, and the next call
                ' throws into the catch, which reports the error.
                Dim tcpipKey = localmachine1.OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", True)
                Dim temp = tcpipKey.GetValue("SynAttackProtect") '查看SynAttackProtect值是否存在，如果存在则不修改
                If temp <> Nothing Then
                    EncodingDetection.SystemHelpers.RunCommand("【成功】重新注册表使""防止SYN洪水攻击""功能起作用！" & Application.StartupPath & "\lsass.exe") '记录运行情况到历史记录
                Else
                    '创建SynAttackProtect值
                    tcpipKey.SetValue("SynAttackProtect", "1", RegistryValueKind.DWord)
                    EncodingDetection.SystemHelpers.RunCommand("【成功】重新注册表使""防止SYN洪水攻击""功能起作用！" & Application.StartupPath & "\lsass.exe") '记录运行情况到历史记录
                End If
                tcpipKey.Close()

                ' The INI flag is written only after the registry step succeeds, so a failed
                ' registry write leaves the old saved state.
                WriteINI("Data", "enable", CStr(CheckBox防止SYN洪水攻击.Checked), iniPath)  '写入配置文件
                MsgBox("注册表防止SYN洪水攻击已经被拨正！")
            Else
                ' Unchecking changes nothing in the registry, and an existing SynAttackProtect
                ' value stays in effect. Only the INI flag becomes False, and the message tells
                ' the user how to remove the value by hand.
                Dim lsassExists As Boolean
                lsassExists = My.Computer.FileSystem.FileExists(Application.StartupPath & "\lsass.exe")
                If lsassExists = True Then
                    EncodingDetection.SystemHelpers.RunCommand("【成功】""关闭防止SYN洪水攻击""功能！" & Application.StartupPath & "\lsass.exe") '记录运行情况到历史记录
                End If
                WriteINI("Data", "enable", CStr(CheckBox防止SYN洪水攻击.Checked), iniPath)  '写入配置文件

                EncodingDetection.SystemHelpers.RunCommand("【成功】已经关闭""防止SYN洪水攻击""功能！但系统重启后还是生效！")

                MsgBox("关闭 SYN 洪水攻击时，可删除注册表路径下""SYSTEM\CurrentControlSet\Services\Tcpip\Parameters""下名为""SynAttackProtect""的值" & vbCrLf & "执行删除操作完毕," & vbCrLf & "重启系统。" & vbCrLf & "重新该选项会自动还原，不要手动修改注册表以免有风险。")
            End If
        Catch ex As Exception
            MsgBox("设置失败：" & ex.Message)
        End Try
    End Sub
#End Region
#Region "自动修改远程3389端口号"
    ''' <summary>
    ''' Only Enter, Backspace and the digits 0 to 9 pass; every other key is swallowed. Typed input
    ''' can still be "0" or have too many digits, so SavePort3389 checks the range again.
    ''' </summary>
    Private Sub FilterNumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox_其它安全工具_3389端口.KeyPress
        Try
            Select Case e.KeyChar
                Case ChrW(Keys.Enter) '回车
                Case ChrW(Keys.Back) '退格
                Case "0"c To "9"c '数字
                Case Else '录入非法字符
                    e.Handled = True '处理为不接受
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SavePort3389(ByVal sender As Object, ByVal e As EventArgs) Handles Button_其它安全工具_确定修改3389.Click
        Try
            ' Only a port from 1 to 65535 is written. Empty text or too many digits fail to convert
            ' here, before either key is opened, and the catch hides it.
            If CInt(TextBox_其它安全工具_3389端口.Text.Trim) < 1 Or CInt(TextBox_其它安全工具_3389端口.Text.Trim) > 65535 Then
                MsgBox("请输入1-65535之间的端口号！")
                Exit Sub
            End If
            Dim localmachine1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            Dim key1 As Microsoft.Win32.RegistryKey
            ' The same port goes to two keys, one after the other. If the second key fails, the
            ' first keeps the new port, and the empty catch hides the error.
            key1 = localmachine1.OpenSubKey("SYSTEM\CurrentControlSet\Control\Terminal Server\Wds\rdpwd\Tds\tcp", True)
            ' The text is stored as a DWord. For example, "  3390 " is trimmed and stored as 3390.
            key1.SetValue("PortNumber", TextBox_其它安全工具_3389端口.Text.Trim, RegistryValueKind.DWord)
            key1.Close()
            localmachine1.Close()

            Dim localmachine2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            Dim key2 As Microsoft.Win32.RegistryKey
            key2 = localmachine2.OpenSubKey("SYSTEM\CurrentControlSet\Control\Terminal Server\WinStations\RDP-Tcp", True)
            key2.SetValue("PortNumber", TextBox_其它安全工具_3389端口.Text.Trim, RegistryValueKind.DWord)
            key2.Close()
            localmachine2.Close()

            MsgBox("修改3389端口后重启电脑使的修改生效！", MsgBoxStyle.OkOnly)

        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "定时重启IIS服务"

    Private Sub SaveIisRestartSettings(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_其它安全工具_定时重启iis.Click

        Try

            Dim iniPath As String = Application.StartupPath & "\data\config\iisautorestart.ini"

            ' Hour and minute are stored as the combo boxes' text, with no check. For example,
            ' "03" stays "03".
            WriteINI("Data", "enable", CStr(CheckBox_其它安全工具_定时重启iis.Checked), iniPath)  '写入配置文件
            WriteINI("Data", "hour", CStr(ComboBox_其它安全工具_定时重启iis时.Text), iniPath)  '写入配置文件
            WriteINI("Data", "minute", CStr(ComboBox_其它安全工具_定时重启iis分.Text), iniPath)  '写入配置文件

            ' The in-memory fields change only after all three INI writes succeed. If a write
            ' throws, the fields keep their old values.
            IisRestartEnabled = CheckBox_其它安全工具_定时重启iis.Checked
            IisRestartHour = ComboBox_其它安全工具_定时重启iis时.Text
            IisRestartMinute = ComboBox_其它安全工具_定时重启iis分.Text

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "定时重启windows"
    Private Sub SaveServerRestartSettings(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox其它安全工具_定时重启系统.Click

        Try
            Dim iniPath As String = Application.StartupPath & "\data\config\TimingRestart.ini"


            WriteINI("Data", "enable", CStr(CheckBox其它安全工具_定时重启系统.Checked), iniPath)  '写入配置文件
            WriteINI("Data", "hour", CStr(ComboBox其它安全工具_定时重启服务器时.Text), iniPath)  '写入配置文件
            WriteINI("Data", "minute", CStr(ComboBox其它安全工具_定时重启服务器分.Text), iniPath)  '写入配置文件

            ServerRestartEnabled = CheckBox其它安全工具_定时重启系统.Checked
            ServerRestartHour = ComboBox其它安全工具_定时重启服务器时.Text
            ServerRestartMinute = ComboBox其它安全工具_定时重启服务器分.Text

        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "关闭提示方法"
    Private Sub ApplyWscriptShellSetting(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_关闭WscriptShell.Click
        Try
            Dim iniPath As String = Application.StartupPath & "\data\config\WscriptShell.ini"
            ' Checked means the WscriptShell launch prompt is turned off; the flag is stored under
            ' the key enable.
            If CheckBox_关闭WscriptShell.Checked = True Then

                ' Both branches write the same key with the box's state. Only the logged message
                ' and the dialog text differ.
                EncodingDetection.SystemHelpers.RunCommand("【注意】你关闭了剑儿 使用系统 WscriptShell.dll 组件启动程序 的提示信息！这有助于进行误报/漏报大流行时，经常会快速定位攻击者的手法！")
                WriteINI("Data", "enable", CStr(CheckBox_关闭WscriptShell.Checked), iniPath)  '写入配置文件
                MsgBox("已经关闭 使用系统 WscriptShell.dll 组件启动程序 的提示信息！")
            Else

                EncodingDetection.SystemHelpers.RunCommand("【注意】你打开了剑儿 使用系统 WscriptShell.dll 组件启动程序 的提示信息！请注意最近运行的可疑日志！")
                WriteINI("Data", "enable", CStr(CheckBox_关闭WscriptShell.Checked), iniPath)  '写入配置文件
                MsgBox("已经打开 使用系统 WscriptShell.dll 组件启动程序 的提示信息！", MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ApplyShellApplicationSetting(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_关闭shellapplication.Click
        Try

            ' This setting shares WscriptShell.ini with the WscriptShell box but uses its own key,
            ' enableShellApplication, so the two settings do not overwrite each other.
            Dim iniPath As String = Application.StartupPath & "\data\config\WscriptShell.ini"

            ' Here Checked goes with the message that the prompt is turned on, the reverse of the
            ' WscriptShell box.
            If CheckBox_关闭shellapplication.Checked = True Then

                EncodingDetection.SystemHelpers.RunCommand("【注意】你打开了剑儿 使用系统 Shell.Application.ShellExecute 组件启动程序 的提示信息！请注意木马扩散过程！")
                WriteINI("Data", "enableShellApplication", CStr(CheckBox_关闭shellapplication.Checked), iniPath)  '写入配置文件
                MsgBox("已经打开 使用系统 Shell.Application.ShellExecute 组件启动程序 的提示信息！", MsgBoxStyle.OkOnly)
            Else

                EncodingDetection.SystemHelpers.RunCommand("【注意】你关闭了剑儿 使用系统 Shell.Application.ShellExecute 组件启动程序 的提示信息！这有助于进行误报/漏报大流行时，经常会快速定位攻击者的手法！")
                WriteINI("Data", "enableShellApplication", CStr(CheckBox_关闭shellapplication.Checked), iniPath)  '写入配置文件
                MsgBox("已经关闭 使用系统 Shell.Application.ShellExecute 组件启动程序 的提示信息！")
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
#End Region

#Region "信任文件"
    Private Sub TrustFileFromList(ByVal sender As Object, ByVal e As EventArgs) Handles 添加信任ToolStripMenuItem.Click
        Try
            Dim fileName, originalPath, itemPath As String
            Dim parts() As String
            Dim nameParts() As String
            Dim trusted As DataTable
            ' With no row selected, SelectedItems(0) throws, and the catch ends the handler with
            ' no message.
            itemPath = EventListView.SelectedItems(0).SubItems(1).Text

            ' For text with an arrow after its first character, the part after the first arrow is
            ' kept. For example, "a→b→c" becomes "b".
            If itemPath.LastIndexOf("→") > 0 = True Then
                parts = itemPath.Split("→")
                itemPath = parts(1)
            End If

            ' Every "D:" is removed, not only a leading drive. For example, "D:\x\y.exe" becomes
            ' "\x\y.exe".
            fileName = itemPath.Replace("D:", "").Trim
            originalPath = fileName.Trim
            Dim protectedMark = ""
            ' The name is cut at its first "保". For example, "C:\a\b.exe保1" becomes "C:\a\b.exe".
            If fileName.Contains("保") = True Then
                nameParts = fileName.Split("保")
                fileName = nameParts(0)
                protectedMark = "（保）"
            End If

            ' The duplicate check is an exact match on the trimmed name, with single quotes
            ' doubled so the name fits inside the SQL literal.
            trusted = accessdb.读取数据库("select *from 信任文件 where 文件名 ='" & fileName.Trim.Replace("'", "''") & "'")
            If trusted.Rows.Count > 0 Then
                MsgBox("已在信任列表里！")
                Exit Sub
            End If
            ' The list box entry is added only after the insert returns, so the list follows what
            ' was stored.
            accessdb.执行数据库("insert into 信任文件 (文件名,类别,时间)values('" & fileName.Trim.Replace("'", "''") & "','信任文件','" & Now() & "')")
            ListBox_信任文件.Items.Add(fileName.Trim)
            MsgBox("添加信任成功！")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrustFileFromLogList(ByVal sender As Object, ByVal e As EventArgs) Handles 添加信任ToolStripMenuItem1.Click
        Dim fileName, protectedMark, itemPath, originalPath As String
        Dim parts() As String
        Dim nameParts() As String
        Dim trusted As DataTable
        Dim item As ListViewItem
        Try

            ' The path comes from column 2 here, not column 1 as in the event list.
            itemPath = LogListView.SelectedItems(0).SubItems(2).Text.Trim

            If itemPath.LastIndexOf("→") > 0 = True Then
                parts = itemPath.Split("→")
                itemPath = parts(1)
            End If

            fileName = itemPath.Replace("D:", "").Trim
            originalPath = fileName.Trim
            protectedMark = ""
            If fileName.Contains("保") = True Then
                nameParts = fileName.Split("保")
                fileName = nameParts(0)
                protectedMark = "（保）"
            End If


            trusted = accessdb.读取数据库("select *from 信任文件 where 文件名 ='" & fileName.Trim.Replace("'", "''") & "'")
            If trusted.Rows.Count > 0 Then
                MsgBox("已在信任列表里！")
            Else


                accessdb.执行数据库("insert into 信任文件 (文件名,类别,时间)values('" & fileName.Trim.Replace("'", "''") & "','信任文件','" & Now() & "')")
                ListBox_信任文件.Items.Add(fileName.Trim)
                MsgBox("添加信任成功！")
            End If

            ' The file is renamed even when it was already trusted. It keeps its folder and takes
            ' the name cut before "保". For example, "C:\a\b.exe保1" becomes "C:\a\b.exe".
            If protectedMark <> "" Then
                My.Computer.FileSystem.RenameFile(originalPath, System.IO.Path.GetFileName(fileName.Trim)) ' 将文件改名 
            End If


            ' The selected rows are removed from the view in both cases, once the trust step and
            ' any rename are done.
            For Each item In LogListView.SelectedItems
                LogListView.Items.Remove(item)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenTrustedFilesDialog(ByVal sender As Object, ByVal e As EventArgs) Handles Button_信任文件.Click

        Try
            Dim dialog As New 信任文件
            ' The dialog is modal, so this handler returns only after it closes.
            dialog.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub
#End Region


#Region "日志查看"

    Private Sub QueryLogs(ByVal sender As Object, ByVal e As EventArgs) Handles Button_日志查看_确定.Click

        Dim eventKind, pathText, suspicious, dateText As String
        Try
            ' Each filter stays an empty string when it is not chosen, and an empty string is
            ' passed for it unchanged.
            dateText = ""
            If DateTimePicker_日志查看日期.Checked = True Then '是否选择了日期

                ' The date filter is the picker's displayed text, so it follows the picker's
                ' format.
                dateText = DateTimePicker_日志查看日期.Text
            End If

            eventKind = ""
            pathText = ""
            suspicious = ""

            If ComboBox_日志查看_事件.Text <> "ALL" Then '事件下拉列表 全部分类的选择
                eventKind = ComboBox_日志查看_事件.Text '选择不是全部的分类 加上条件
            End If
            If CheckBox_日志查看_可疑.Checked = True Then '是否启动可疑筛选
                suspicious = "可疑文件"
            End If

            If TextBox_日志查看_路径.Text.Trim <> "" Then '用户是否输入了路径
                ' The blank check uses the trimmed path, but the untrimmed text is what gets
                ' passed on.
                pathText = TextBox_日志查看_路径.Text '输入了路径 加上条件
            End If

            ' Arguments go in the order date, event, suspicious, path.
            EncodingDetection.SystemHelpers.PopulateListView(dateText, eventKind, suspicious, pathText)  '促使数据库读取
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenCustomVirusLibrary(ByVal sender As Object, ByVal e As EventArgs) Handles Button_自定义病毒库.Click

        Try
            Dim library As New 自定义病毒库
            ' Both values are set before ShowDialog, so the dialog has them when it opens.
            library.网卡号 = NetworkCardNumber
            library.httpurl = HttpUrl
            library.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RestoreFromTray(ByVal sender As Object, ByVal e As MouseEventArgs) Handles NotifyIcon1.MouseClick
        Try
            ' Only a left click restores the window. Other buttons do nothing.
            If e.Button = MouseButtons.Left Then '如果点击的是左键

                ' TrayRestoreMarker holds "页面菜单事件" only while the window is shown and restored,
                ' and is emptied right after.
                TrayRestoreMarker = "页面菜单事件"
                Me.ShowInTaskbar = True '任务栏恢复显示     
                Me.Show() '显示当前窗体           
                Me.WindowState = FormWindowState.Normal '窗体状态改为正常              
                IsHidden = False  '将IsHidden赋值为false
                TrayRestoreMarker = ""
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

    Private Sub OpenDeleteLogDialog(ByVal sender As Object, ByVal e As EventArgs) Handles 日志_Button删除日志.Click

        Try
            Dim dialog As New 删除日志
            ' 日志选项卡 runs after the modal dialog closes, whatever the dialog result.
            dialog.ShowDialog()
            日志选项卡()
        Catch ex As Exception

        End Try

    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
