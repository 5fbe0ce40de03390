''' <summary>
''' Shows one file's text. The caller must set 路径地址 before Load, which puts the path in a textbox,
''' detects the file's encoding and reads the whole file with it. A button opens Explorer on the
''' folder holding that path. IsOpened tests whether kernel32 can open a file.
''' </summary>
Public Class 查看内容
    Public 路径地址 As String = ""
#Region "判断文件占用"
    Private Declare Function _lopen Lib "kernel32.dll" (ByVal p0 As String, ByVal p1 As Integer) As IntPtr
    Private Declare Function CloseHandle Lib "kernel32.dll" (ByVal p0 As IntPtr) As Boolean
    Public Shared Function IsOpened(ByVal filename As String) As Boolean
        Dim hFileSatus As IntPtr = New IntPtr(-1)
        '0x42 只读方式，设定共享(0x00000002),进程读写访问
        Dim hOpenFile As IntPtr = _lopen(filename, 66)
        ' _lopen returns -1 when the open fails, which is reported as the file being in use.
        If (hOpenFile = hFileSatus) Then
            Return True
        Else
            ' A successful open is closed at once, so the check leaves no handle behind.
            CloseHandle(hOpenFile)
            Return False
        End If
    End Function
#End Region
    Private Sub 查看内容_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' An empty path skips loading and leaves both textboxes unchanged.
            If 路径地址 <> "" Then
                Me.TextBox路径.Text = 路径地址
                Dim fileEncode As System.Text.Encoding = EncodingDetection.SystemHelpers.DetectFileEncoding(路径地址)
                If fileEncode Is Nothing Then
                    ' When detection gives Nothing, the system default encoding is used so the
                    ' read still goes ahead.
                    fileEncode = System.Text.Encoding.Default
                End If
                Me.TextBox内容.Text = My.Computer.FileSystem.ReadAllText(路径地址, fileEncode)
            End If
        Catch ex As Exception
            ' A detection or read failure is shown in a message box and the window stays open.
            MsgBox("无法读取文件：" & ex.Message)
        End Try

    End Sub

    Private Sub Button打开文件目录_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button打开文件目录.Click
        Try
            ' Keeps the path up to its last backslash, e.g. C:\web\a.asp gives C:\web\, quoted for
            ' Explorer.exe.
            System.Diagnostics.Process.Start("Explorer.exe", """" & Mid(路径地址, 1, InStrRev(路径地址, "\")) & """")
        Catch ex As Exception

        End Try

    End Sub
End Class
