''' <summary>
''' Sends a saved file by e-mail. The SMTP server and the sender come from the application
''' configuration (system.net/mailSettings in App.config).
''' </summary>
Public Class SendEmail

    ''' <summary>
    ''' A failure to send is shown to the user in a message box and is not thrown on.
    ''' </summary>
    Public Sub SendEmailWithAttachment(ByVal SendTo As String, ByVal Subject As String, ByVal Body As String, ByVal AttachmentPath As String)
        Try
            Using mail As New Net.Mail.MailMessage()
                mail.To.Add(SendTo)
                mail.Subject = Subject
                mail.Body = Body
                mail.Attachments.Add(New Net.Mail.Attachment(AttachmentPath))
                Using smtp As New Net.Mail.SmtpClient()
                    smtp.Send(mail)
                End Using
            End Using
        Catch ex As Exception
            MsgBox(language.Value("msgErrorSendFile") & vbCrLf & ex.GetBaseException.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, language.Value("ERROR"))
        End Try
    End Sub
End Class
