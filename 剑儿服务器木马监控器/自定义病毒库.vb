' Edits a custom list of signature strings kept in a text file in the 病毒库 folder under the startup
' path, and uploads the list on save. Loading fills the text box from that file, clearing empties
' both the box and the file, and saving validates each '|'-separated entry before writing and
' uploading. Clear and save both copy the trimmed text into Form1.自定义病毒库str, the state this form
' shares with the main form. httpurl and 网卡号 must be set before saving, since they build the
' upload address.
Option Strict Off

Public Class 自定义病毒库

    Public httpurl
    Public 网卡号
    Private Sub 自定义病毒库_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If the file is missing the box stays empty, and read errors are silently ignored.
            If IO.File.Exists(Application.StartupPath & "\病毒库\自定义病毒库.txt") Then
                TextBox病毒库.Text = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\病毒库\自定义病毒库.txt")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button清空特征码_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button清空特征码.Click
        Try
            If MsgBox("你确定要清空所有自定特征码?" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "如果你提交过病毒总库,你将无法删除现有病毒库!", MsgBoxStyle.YesNo, "提示信息") = MsgBoxResult.Yes Then
                TextBox病毒库.Text = ""
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\病毒库\自定义病毒库.txt", "", False)

                Form1.自定义病毒库str = TextBox病毒库.Text.Trim
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button确定保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button确定保存.Click
        Try
            If TextBox病毒库.Text.Trim <> "" Then

                Dim msapi As String() = TextBox病毒库.Text.Split("|")

                ' Entries are trimmed before measuring, so "abcde|xyz" fails on "xyz" (3
                ' characters) and nothing is written.
                For i As Integer = 0 To msapi.Length - 1
                    If msapi(i).ToString().Trim().Length < 5 Then
                        MsgBox("你的特征码长度[" & msapi(i).ToString().Trim() & "]小于5个字符,无效.")

                        Return
                    End If

                    If msapi(i).ToString().Trim().Length > 30 Then
                        MsgBox("你的特征码长度[" & msapi(i).ToString().Trim() & "]大于最大30个字符,无效.")

                        Return
                    End If
                Next

                ' This is reached only after every entry is 5 to 30 characters, so a rejected list
                ' leaves the file unchanged.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\病毒库\自定义病毒库.txt", TextBox病毒库.Text.Trim, False)

                Form1.自定义病毒库str = TextBox病毒库.Text.Trim

                ' Line breaks are removed and the rest escaped, so the whole list travels in one
                ' query value.
                Dim mn As String = "http://" & httpurl & "/upload.asp?f=" & Uri.EscapeDataString(TextBox病毒库.Text.Trim().Replace(Chr(13), "").Replace(Chr(10), "")) & "&id=" & 网卡号
                WebBrowser1.Navigate(mn)
                MsgBox("你的自定义病毒库已经更新!")

                Me.Close()
            End If
        Catch ex As Exception
            ' Unlike clearing, save failures are reported, and the form stays open.
            MsgBox("保存失败：" & ex.Message)
        End Try
    End Sub
End Class
