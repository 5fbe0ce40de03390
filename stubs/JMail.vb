' Stand-in for the JMail COM component (jmail.Message): the message is sent through
' System.Net.Mail's SmtpClient. Send takes the server as "host" or "host:port"; with Silent set
' a failure returns False instead of throwing.
Imports System.Net
Imports System.Net.Mail
Imports System.Text

Namespace jmail
    Public Class Message
        Public Logging, Silent As Boolean
        Public Charset As String = "US-ASCII"
        Public ContentType, From, FromName, ReplyTo, Subject, Body, MailServerUserName, MailServerPassWord As String
        Private ReadOnly Recipients As New List(Of MailAddress)

        Public Sub AddRecipient(ByVal emailAddress As String, Optional ByVal recipientName As String = "", Optional ByVal pgpKey As String = "")
            Recipients.Add(New MailAddress(emailAddress, recipientName))
        End Sub

        Public Function Send(ByVal mailServer As String, Optional ByVal enque As Boolean = False) As Boolean
            Try
                Dim encoding As Encoding = Encoding.GetEncoding(Charset)
                Dim server As String() = mailServer.Split(":"c)
                Using mail As New MailMessage()
                    mail.From = New MailAddress(From, FromName, encoding)
                    For Each recipient As MailAddress In Recipients
                        mail.To.Add(recipient)
                    Next
                    If ReplyTo <> "" Then mail.ReplyToList.Add(ReplyTo)
                    mail.Subject = Subject
                    mail.SubjectEncoding = encoding
                    mail.Body = Body
                    mail.BodyEncoding = encoding
                    mail.IsBodyHtml = ContentType = "text/html"
                    Using client As New SmtpClient(server(0), If(server.Length > 1, CInt(server(1)), 25))
                        If MailServerUserName <> "" Then client.Credentials = New NetworkCredential(MailServerUserName, MailServerPassWord)
                        client.Send(mail)
                    End Using
                End Using
                Return True
            Catch ex As Exception When Silent
                Return False
            End Try
        End Function
    End Class
End Namespace
