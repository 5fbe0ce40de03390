Imports System.Runtime.InteropServices
Public Class Emai

    ' 调用ini函数
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" ( _
    ByVal ApplicationName As String, ByVal keyname As String, ByVal [DEfault] As String, _
    ByVal result As String, ByVal nSize As Integer, ByVal filename As String) As Integer

    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" ( _
    ByVal ApplicationName As String, ByVal keyname As String, ByVal lpstring As String, _
    ByVal FileName As String) As Integer

    Private Shared arr_obj As New ArrayList()

    ''' <summary>
    ''' Each new instance registers a weak reference to itself in the shared arr_obj list, so the
    ''' list can track open forms without keeping them alive.
    ''' </summary>
    Sub New()
        MyBase.New()
        ' 获取当前对象的一个弱引用
        Dim weakRef As New WeakReference(Me)
        arr_obj.Add(weakRef)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '读取INI文件值 
    Public Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        ' The 256 spaces from LSet form the buffer that GetPrivateProfileString fills; the value
        ' ends at the first Chr(0), and Strings.Left keeps only the text before it.
        Dim strTemp As String = ""
        strTemp = LSet(strTemp, 256)
        GetPrivateProfileString(Section, AppName, lpDefault, strTemp, Len(strTemp), FileName)
        GetINI = Strings.Left(strTemp, InStr(strTemp, Chr(0)) - 1)
    End Function

    '写入ini函数 
    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        ' Writes the value into the INI file, creating the section or key if needed, and returns
        ' the API's result, which is nonzero on success.
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

    Private Sub Emai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This is the same settings file that Button1_Click writes, so values saved there come
            ' back here the next time the form opens.
            Dim File As String = Application.StartupPath & "\Docunment\服务器邮箱设置.ini"
            TextBoxmail.Text = GetINI("发送信息", "收件人", "", File)
            ' If this key is missing, CInt("") throws and the Catch skips every field loaded after
            ' this line, leaving those controls at their designer values.
            ComboBox状态.SelectedIndex = CInt(GetINI("发送信息", "邮件状态", "", File))
            TextBox每隔.Text = GetINI("发送信息", "邮件每隔", "", File)
            TextBox每天时.Text = GetINI("发送信息", "邮件时", "", File)
            TextBox每天分.Text = GetINI("发送信息", "邮件分", "", File)
            Dim bs As Integer = CInt(GetINI("发送信息", "邮件方式", "", File))
            TextBoxstmp.Text = GetINI("发送信息", "smtpurl", "", File)
            TextBox端口.Text = GetINI("发送信息", "smtpPort", "", File)
            TextBox登录用户.Text = GetINI("发送信息", "mailuser", "", File)
            TextBox登录密码.Text = GetINI("发送信息", "maipass", "", File)
            If bs = 1 Then
                RadioButton每隔.Checked = True
            Else
                RadioButton每隔.Checked = False
            End If
            If bs = 2 Then
                RadioButton每天.Checked = True
            Else
                RadioButton每天.Checked = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setup stops here before any check or write when the flags Form1.注册 and Form1.过期 hold
        ' this pair of values.
        If Form1.注册 = "True" And Form1.过期 = "False" Then
            MsgBox("请先注册后才能使用Email通知功能!")
            Return
        End If
        Try
            ' The checks run only when the status box shows "是"; any other status is saved as it
            ' stands.
            If ComboBox状态.Text = "是" Then
                If TextBoxmail.Text.Trim = "" Then
                    MsgBox("请填写发送邮箱的信息")
                    TextBoxmail.Focus()
                    Return
                ElseIf IsEmail(TextBoxmail.Text.Trim) = False Then
                    MsgBox("请填写合法的邮箱格式")
                    TextBoxmail.Focus()
                    Return
                End If
                If TextBox每隔.Text.Trim = "" Then
                    MsgBox("请填写每隔多少分钟发送信息")
                    TextBox每隔.Focus()
                    Return
                ElseIf CInt(TextBox每隔.Text.Trim) < 30 Then
                    MsgBox("请设置一个大于30的时间")
                    TextBox每隔.Focus()
                    Return
                End If
                If TextBox每天时.Text.Trim = "" Then
                    MsgBox("请填写每天的时")
                    TextBox每天时.Focus()
                    Return
                ElseIf CInt(TextBox每天时.Text.Trim) >= 24 Then
                    MsgBox("请设置一个小于24的数字")
                    TextBox每天时.Focus()
                    Return
                End If
                If TextBox每天分.Text.Trim = "" Then
                    MsgBox("请填写每天的分")
                    TextBox每天分.Focus()
                    Return
                ElseIf CInt(TextBox每天分.Text.Trim) >= 60 Then
                    MsgBox("请设置一个小于60的数字")
                    TextBox每天分.Focus()
                    Return
                End If
                If RadioButton每隔.Checked = False And RadioButton每天.Checked = False Then
                    MsgBox("请选择什么时候发送邮件")
                    RadioButton每天.Focus()
                    Return
                End If
            End If
            ' From here each setting is both written to the INI file and copied into Form1, so it
            ' takes effect without rereading the file.
            Dim File As String = Application.StartupPath & "\Docunment\服务器邮箱设置.ini"

            WriteINI("发送信息", "收件人", TextBoxmail.Text.Trim, File)
            Form1.收件人 = TextBoxmail.Text.Trim
            WriteINI("发送信息", "邮件状态", CStr(ComboBox状态.SelectedIndex), File)
            Form1.邮件状态 = CStr(ComboBox状态.SelectedIndex)
            ' Status index 1 turns on the interval timer; any other index stops it.
            If ComboBox状态.SelectedIndex = 1 Then
                Form1.Timer发送邮件.Enabled = True
                ' The interval is typed in minutes and the timer takes milliseconds, so 30 becomes
                ' 30 × 60 × 1000 = 1,800,000.
                Form1.Timer发送邮件.Interval = CInt(TextBox每隔.Text.Trim) * 60 * 1000
                ' The label shows the interval in milliseconds, not the minutes the user entered.
                Form1.邮箱方式.Text = "每隔" & CStr(CInt(TextBox每隔.Text.Trim) * 60 * 1000)
            Else
                Form1.Timer发送邮件.Enabled = False
            End If

            WriteINI("发送信息", "邮件每隔", TextBox每隔.Text.Trim, File)
            Form1.邮件每隔 = TextBox每隔.Text.Trim
            WriteINI("发送信息", "邮件时", TextBox每天时.Text.Trim, File)
            Form1.邮件时 = TextBox每天时.Text.Trim
            WriteINI("发送信息", "邮件分", TextBox每天分.Text.Trim, File)
            Form1.邮件分 = TextBox每天分.Text.Trim
            ' The stored mode "1" or "2" is the value that Emai_Load reads back into bs to choose
            ' the radio button.
            If RadioButton每隔.Checked Then
                WriteINI("发送信息", "邮件方式", "1", File)
                Form1.邮件方式 = "1"
            Else
                WriteINI("发送信息", "邮件方式", "2", File)
                Form1.邮件方式 = "2"
                ' The daily timer is switched on only when status index 1 is chosen together with
                ' the daily option.
                If ComboBox状态.SelectedIndex = 1 Then
                    Form1.Timer每天时间.Enabled = True
                    Form1.邮箱方式.Text = "每到" + TextBox每天时.Text.Trim + "时" + TextBox每天分.Text.Trim
                End If
            End If

            WriteINI("发送信息", "smtpurl", TextBoxstmp.Text.Trim, File)
            Form1.smtpurl = TextBoxstmp.Text.Trim
            WriteINI("发送信息", "smtpPort", TextBox端口.Text.Trim, File)
            Form1.smtpPort = TextBox端口.Text.Trim
            WriteINI("发送信息", "mailuser", TextBox登录用户.Text.Trim, File)
            Form1.mailuser = TextBox登录用户.Text.Trim
            WriteINI("发送信息", "maipass", TextBox登录密码.Text.Trim, File)
            Form1.maipass = TextBox登录密码.Text.Trim
            MsgBox("设置成功")
            ' The form closes only after every write and every copy into Form1 has finished
            ' without an exception.
            Me.Close()
        Catch ex As Exception
            MsgBox("设置失败：" & ex.Message)
        End Try
    End Sub


    Function IsEmail(ByVal PString)
        Dim iCount
        Dim blnDot, blnAt
        blnDot = False
        blnAt = False
        For iCount = 2 To Len(PString) - 1
            ' A dot counts only once an "@" has been seen, so "a.b@c" fails because it has no dot
            ' after the "@".
            If Mid(PString, iCount, 1) = "." And blnAt = True Then
                blnDot = True
            End If
            If Mid(PString, iCount, 1) = "@" Then
                blnAt = True
            End If
        Next
        If blnDot = True And blnAt = True Then
            IsEmail = True
        Else
            IsEmail = False
        End If
    End Function

    Private Sub TextBox每隔_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox每隔.KeyUp
        Try
            ' Another key puts back the text without what is not a digit.
            Dim strtemp As String = System.Text.RegularExpressions.Regex.Replace(TextBox每隔.Text, "[^0-9]", "")
            ' KeyValue 48–57 are the top-row digit keys and 96–105 the numeric keypad digits;
            ' these keys and the editing keys leave the text as typed.
            If (e.KeyValue > 47 And e.KeyValue < 58) Or (e.KeyValue > 95 And e.KeyValue < 106) Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Insert Or e.KeyValue = Keys.Delete Then
                strtemp = TextBox每隔.Text
            Else
                ' Replacing Text removes any letters or symbols entered, and Focus keeps the
                ' cursor in the box.
                TextBox每隔.Text = strtemp
                TextBox每隔.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox每天时_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox每天时.KeyUp
        Try
            ' Another key puts back the text without what is not a digit.
            Dim strtemp As String = System.Text.RegularExpressions.Regex.Replace(TextBox每天时.Text, "[^0-9]", "")
            ' Same key filter as the interval box; the hour range below 24 is checked only on
            ' save.
            If (e.KeyValue > 47 And e.KeyValue < 58) Or (e.KeyValue > 95 And e.KeyValue < 106) Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Insert Or e.KeyValue = Keys.Delete Then
                strtemp = TextBox每天时.Text
            Else
                TextBox每天时.Text = strtemp
                TextBox每天时.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox每天分_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox每天分.KeyUp
        Try
            ' Another key puts back the text without what is not a digit.
            Dim strtemp As String = System.Text.RegularExpressions.Regex.Replace(TextBox每天分.Text, "[^0-9]", "")
            ' Same key filter again; the minute range below 60 is checked only in Button1_Click.
            If (e.KeyValue > 47 And e.KeyValue < 58) Or (e.KeyValue > 95 And e.KeyValue < 106) Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Insert Or e.KeyValue = Keys.Delete Then
                strtemp = TextBox每天分.Text
            Else
                TextBox每天分.Text = strtemp
                TextBox每天分.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
