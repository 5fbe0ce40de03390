Imports 剑儿服务器木马监控器

Public Class SettingsTests
    <Fact>
    Public Sub MonitorSettingsAreSavedToLogIniInForceAtOnceAndLoadedAgain()
        Dim main As Form1 = App.Main
        Dim ini As String = IO.Path.Combine(App.Folder, "log.ini")
        Try
            ' A fresh Form2 must start with CheckBox_日志删除 ticked, so the later False proves the
            ' save took effect.
            Dim settings As Form2 = App.Show(Function() New Form2())
            Assert.True(settings.CheckBox_日志删除.Checked)
            App.Run(Sub()
                        settings.TextBox1.Text = "wwwroot"
                        settings.TextBox过虑.Text = ".log|cache"
                        settings.CheckBox_日志删除.Checked = False
                    End Sub)
            ' Reading App.Shown here discards any earlier message, so the one read after the click
            ' comes from this save.
            App.Shown()
            App.Click(settings.Button1)
            Assert.Equal("设置已保存 并已立即生效", App.Shown())
            ' Saving copies the values into Form1's fields at once, with no restart needed.
            Assert.Equal("wwwroot", main.过虑列表)
            Assert.Equal(".log|cache", main.过虑列表no)
            Assert.False(main.日志删除)
            ' The log-delete flag is stored in log.ini as the text "False" under section 日志删除, key
            ' a.
            Assert.Equal("False", main.GetINI("日志删除", "a", "", ini))

            settings = App.Show(Function() New Form2())
            ' Ticking this box saves at once, without Button1. Its value is stored as "0" under
            ' 日志改变, a different format from the "False" above.
            App.Tick(settings.CheckBox编辑文件, False)
            Assert.Equal("0", main.GetINI("日志改变", "a", "", ini))
            Assert.False(main.编辑)
            App.Tick(settings.CheckBox编辑文件, True)
            Assert.True(main.编辑)
            App.Run(Sub() settings.Close())

            ' A new Form2 reads every value back from log.ini, showing the saved values survive
            ' the form closing.
            settings = App.Show(Function() New Form2())
            Assert.Equal("wwwroot", settings.TextBox1.Text)
            Assert.Equal(".log|cache", settings.TextBox过虑.Text)
            Assert.False(settings.CheckBox_日志删除.Checked)
            Assert.False(settings.CheckBox删除文件.Checked)
            App.Run(Sub() settings.Close())
        Finally
            ' log.ini and Form1's fields are put back to the values these tests start from: empty
            ' filters and 日志删除 True. This matters because App.Main is shared with other tests.
            App.RestoreShipped("log.ini")
            App.Run(Sub()
                        main.过虑列表 = ""
                        main.过虑列表no = ""
                        main.日志删除 = True
                    End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Fill sets status index 1, the given address and times, and a fixed SMTP host, port and
    ''' login, then clicks save. The App.Shown call first clears the previous message, so the caller
    ''' reads this click's message.
    ''' </summary>
    Private Shared Sub Fill(ByVal mail As Emai, ByVal address As String, ByVal every As String, ByVal hour As String, ByVal minute As String)
        App.Run(Sub()
                    mail.ComboBox状态.SelectedIndex = 1
                    mail.TextBoxmail.Text = address
                    mail.TextBox每隔.Text = every
                    mail.TextBox每天时.Text = hour
                    mail.TextBox每天分.Text = minute
                    mail.TextBoxstmp.Text = "127.0.0.1"
                    mail.TextBox端口.Text = "2525"
                    mail.TextBox登录用户.Text = "monitor.bot@example.com"
                    mail.TextBox登录密码.Text = "secret"
                End Sub)
        App.Shown()
        App.Click(mail.Button1)
    End Sub

    <Fact>
    Public Sub MailSettingsAreCheckedSavedAndArmTheTimer()
        Dim main As Form1 = App.Main
        Dim ini As String = IO.Path.Combine(App.Folder, "Docunment/服务器邮箱设置.ini")
        Try
            App.Click(main.Button发送Email设置)
            ' The form is opened through Form1's button, so it is looked up among the open forms.
            ' Single also checks that only one Emai window exists.
            Dim mail As Emai = App.Run(Function() Application.OpenForms.OfType(Of Emai)().Single())
            Assert.Equal(0, mail.ComboBox状态.SelectedIndex)
            Assert.True(mail.RadioButton每隔.Checked)
            ' The number boxes take digits: another key drops what is not a digit and keeps the rest.
            For Each key As Keys In {Keys.Tab, Keys.A}
                App.Run(Sub() mail.TextBox每隔.Text = If(key = Keys.A, "45a", "45"))
                App.Invoke(mail, "TextBox每隔_KeyUp", mail.TextBox每隔, New KeyEventArgs(key))
                Assert.Equal("45", mail.TextBox每隔.Text)
            Next

            Fill(mail, "", "30", "8", "0")
            Assert.Equal("请填写发送邮箱的信息", App.Shown())
            ' Each of these addresses lacks either an "@" with text after it or a domain part, and
            ' each is rejected.
            For Each address As String In {"abc", "abc@", "a.b"}
                Fill(mail, address, "30", "8", "0")
                Assert.Equal("请填写合法的邮箱格式", App.Shown())
            Next
            ' 29 is rejected and 30 is accepted later, so 30 passes despite the message's wording.
            ' Likewise hour 24 and minute 60 fail while 23 and 59 pass.
            Fill(mail, "admin@example.com", "29", "8", "0")
            Assert.Equal("请设置一个大于30的时间", App.Shown())
            Fill(mail, "admin@example.com", "30", "24", "0")
            Assert.Equal("请设置一个小于24的数字", App.Shown())
            Fill(mail, "admin@example.com", "30", "23", "60")
            Assert.Equal("请设置一个小于60的数字", App.Shown())
            ' None of the rejected attempts wrote anything, so the recipient is still empty.
            Assert.Equal("", main.GetINI("发送信息", "收件人", "", ini))

            Fill(mail, "admin@example.com", "30", "23", "59")
            Assert.Equal("设置成功", App.Shown())
            Assert.Equal("admin@example.com", main.GetINI("发送信息", "收件人", "", ini))
            Assert.Equal("1", main.GetINI("发送信息", "邮件状态", "", ini))
            Assert.Equal("2525", main.GetINI("发送信息", "smtpPort", "", ini))
            Assert.Equal("admin@example.com", main.收件人)
            Assert.Equal("127.0.0.1", main.SmtpUrl)
            Assert.True(main.Timer发送邮件.Enabled)
            ' The 30 minutes entered become a timer interval of 30 × 60 × 1000 = 1,800,000 ms.
            Assert.Equal(30 * 60 * 1000, main.Timer发送邮件.Interval)

            ' A new Emai loads its fields from the saved ini, including status index 1.
            mail = App.Show(Function() New Emai())
            Assert.Equal("admin@example.com", mail.TextBoxmail.Text)
            Assert.Equal(1, mail.ComboBox状态.SelectedIndex)
            App.Run(Sub() mail.Close())
        Finally
            App.RestoreShipped("Docunment/服务器邮箱设置.ini")
            ' The mail timer is turned off so it cannot fire during later tests that use App.Main.
            App.Run(Sub() main.Timer发送邮件.Enabled = False)
        End Try
    End Sub

    <Fact>
    Public Sub FeedbackKeepsDigitsInTheQqBoxAndNeedsBothFields()
        Dim main As Form1 = App.Main
        Dim keyUp = Sub(text As String, key As Keys)
                        App.Run(Sub() main.QQ.Text = text)
                        ' The private key-up handler is invoked by reflection with the text
                        ' already in the box, as after a real key press.
                        App.Invoke(main, "ValidateQqKeyInput", main.QQ, New KeyEventArgs(key))
                    End Sub
        keyUp("12", Keys.D2)
        ' The letter key makes the handler drop the non-digit, so "12a" becomes "12".
        keyUp("12a", Keys.A)
        Assert.Equal("12", main.QQ.Text)
        ' NumPad3 counts as a digit, so "123" is kept.
        keyUp("123", Keys.NumPad3)
        Assert.Equal("123", main.QQ.Text)

        App.Run(Sub()
                    main.QQ.Text = ""
                    main.TextBox反馈内容.Text = "建议"
                End Sub)
        App.Shown()
        App.Click(main.Button1)
        ' An empty QQ box is checked before the feedback text.
        Assert.Equal("请填写你的qq号码!", App.Shown())
        App.Run(Sub()
                    main.QQ.Text = "123"
                    ' A single space counts as empty feedback, so the text is trimmed before the
                    ' check.
                    main.TextBox反馈内容.Text = " "
                End Sub)
        App.Click(main.Button1)
        Assert.Equal("请填写你的问题或者建议!", App.Shown())
        App.Run(Sub() main.TextBox反馈内容.Text = "建议")
        App.Click(main.Button1)
        Assert.Equal("感谢你的支持!", App.Shown())
        ' A successful send clears the feedback box.
        Assert.Equal("", main.TextBox反馈内容.Text)
    End Sub

    <Fact>
    Public Sub ClosingHidesToTheTrayWhoseMenuShowsTheWindowAndItsParts()
        Dim main As Form1 = App.Main
        ' Answering No to the close question makes Close hide the window instead of ending. Answer
        ' is put back to Yes so later dialogs are accepted.
        App.Answer = DialogResult.No
        Try
            App.Shown()
            App.Run(Sub() main.Close())
            Assert.Equal("{9952}", App.Shown())
        Finally
            App.Answer = DialogResult.Yes
        End Try
        Assert.False(main.IsDisposed)
        Assert.False(main.Visible)
        ' The private IsHidden field tracks the tray state alongside Visible.
        Assert.True(CBool(App.Field(main, "IsHidden")))
        ' A single left click on the tray icon restores the window and clears IsHidden.
        App.Invoke(main, "RestoreFromTray", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(main.Visible)
        Assert.False(CBool(App.Field(main, "IsHidden")))

        App.Run(Sub() main.Hide())
        ' Each tray menu item shows the window again. 日志中心 also selects the log tab, and 监控设置
        ' opens a Form2, which is closed straight after.
        App.Click(main.日志中心ToolStripMenuItem)
        Assert.True(main.Visible)
        Assert.Same(main.监控日志中心, main.TabControl1.SelectedTab)
        App.Click(main.监控设置ToolStripMenuItem)
        App.Run(Sub() Application.OpenForms.OfType(Of Form2)().Single().Close())
        App.Run(Sub() main.Hide())
        App.Click(main.显示窗口ToolStripMenuItem)
        Assert.True(main.Visible)
    End Sub
End Class
