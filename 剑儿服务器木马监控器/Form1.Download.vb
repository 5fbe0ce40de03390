Imports System.Net
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub SaveRenameProtection(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox改名保护.Click
        Dim ex As Exception
        Try
            ' The check is blocked only when both 注册 and 过期 are "0"; if either holds any other
            ' value, the setting is saved.
            If 注册 = "0" And 过期 = "0" Then
                MsgBox(DecryptDES("Efgzz1Nx9qRqjHrp9pL71F==", _desKey), vbOKOnly, Nothing)
                ' Unchecking keeps the box from showing a state that was never written to the
                ' file.
                CheckBox改名保护.Checked = False
                Exit Sub
            End If
            If CheckBox改名保护.Checked = True Then
                ' Key "protect" in section "setup" holds "Enabled" when checked and "CheckState"
                ' when unchecked.
                WriteINI("setup", "protect", "Enabled", ServerIniPath)
            Else
                WriteINI("setup", "protect", "CheckState", ServerIniPath)
            End If
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the text and lowers each character code by one, e.g. "cb" becomes "ab".
    ''' </summary>
    Public Function Decode2(ByVal Text As String) As String
        Dim temp As String = ""
        Dim A As Integer
        For X As Integer = Len(Text) To 1 Step -1
            A = Asc(Mid(Text, X, 1))
            A = A - 1
            temp += Chr(A)
        Next
        Return temp
    End Function

    Public Shared Sub DownloadFile(ByVal URL As String, ByVal Filename As String, ByVal Prog As ProgressBar)
        Dim ex As Exception
        Dim fsOut As FileStream = Nothing
        Try
            Dim hwRq As HttpWebRequest
            Dim hwRes As HttpWebResponse
            hwRq = DirectCast(WebRequest.Create(URL), HttpWebRequest)
            hwRes = DirectCast(hwRq.GetResponse(), HttpWebResponse)
            Dim ContentLength As Long
            ContentLength = hwRes.ContentLength
            If ContentLength > 0 Then
                ' Without a reported length, Maximum keeps its old value, and the check below
                ' stops Value from exceeding it.
                Prog.Maximum = CInt(ContentLength)
            End If
            Dim smRes As Stream = hwRes.GetResponseStream()
            fsOut = New FileStream(Filename, FileMode.Create)
            ' The upper bound is 1024, so the buffer holds 1025 bytes.
            Dim bufffer(1024) As Byte
            Dim bytesread As Integer
            Dim Runningbytesr As Long
            Runningbytesr = 0
            bytesread = smRes.Read(bufffer, 0, bufffer.Length)
            Do While bytesread > 0
                Runningbytesr = bytesread + Runningbytesr
                ' Lets the form repaint and take input between blocking reads.
                Application.DoEvents()
                fsOut.Write(bufffer, 0, bytesread)
                If Runningbytesr <= Prog.Maximum Then
                    Prog.Value = CInt(Runningbytesr)
                End If
                bytesread = smRes.Read(bufffer, 0, bufffer.Length)
            Loop
            fsOut.Close()
            smRes.Close()
        Catch ex
            ' A download that fails once the file is made leaves no partial file, so the callers'
            ' File.Exists check sees the failure.
            If fsOut IsNot Nothing Then
                fsOut.Close()
                File.Delete(Filename)
            End If
        End Try
    End Sub

End Class
