' Sends one plain-text notification email through System.Net.Mail, using SMTP settings held in
' shared module variables. SendSMTPMail works in stages: it builds the message and picks port and
' SSL, fills credentials, sets credentials and host, then sends. Each stage that fails calls
' ErrorHandler with its own code, and among the inner stages only a failure while building the
' message stops before sending. A body equal to the SMTP test text also produces a success message
' box.
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports System.Threading
Imports vb = Microsoft.VisualBasic


Module smtp

    ''' <summary>
    ''' Sending Notification by Email
    ''' </summary> 
    Public Sub SendSMTPMail(ByRef SMTPFrom As String, ByVal SMTPTo As String, ByRef MailSubject As String, ByRef Message As String)
        Try

            Dim SMTPServerCredentials As New System.Net.NetworkCredential
            Dim SMTPServer As New System.Net.Mail.SmtpClient
            Dim SMTPMsg As New System.Net.Mail.MailMessage
            ' Timeout is in milliseconds, so a send that has not finished within five seconds
            ' throws and is reported as SMCK3.
            SMTPServer.Timeout = 5000
            Try
                ' A malformed address, or any other setup failure, is reported here as SMCK4
                ' and nothing is sent.
                SMTPMsg.From = New System.Net.Mail.MailAddress(SMTPFrom.ToString)
                SMTPMsg.To.Add(New System.Net.Mail.MailAddress(SMTPTo.ToString))
                SMTPMsg.IsBodyHtml = False
                SMTPMsg.Subject = MailSubject

                SMTPMsg.Body = Message

                SMTPServer.UseDefaultCredentials = False

                SMTPServer.Port = SSMTPPort


                ' When SSMTPUseTLS is 1, port 587 with SSL replaces SSMTPPort; any other value
                ' keeps SSMTPPort without SSL.
                If SSMTPUseTLS = 1 Then
                    SMTPServer.Port = 587
                    SMTPServer.EnableSsl = True
                End If

            Catch ex As Exception
                SMTPMsg.Dispose()
                SMTPServer.Dispose()
                ErrorHandler("SMCK4")
                Exit Sub
            End Try

            Try
                ' The user name and password are copied only when SMTPUsername is not the literal
                ' "required"; either way the credential object is assigned below.
                If SMTPUsername <> "required" Then
                    SMTPServer.UseDefaultCredentials = True
                    SMTPServerCredentials.UserName = SMTPUsername
                    SMTPServerCredentials.Password = SMTPPassword
                End If

            Catch ex As Exception
                ErrorHandler("SMCK1")

            End Try

            Try
                SMTPServer.Credentials = SMTPServerCredentials
                SMTPServer.Host = settingsmanagement.SMTPServer.ToString

            Catch ex As Exception
                ErrorHandler("SMCK2")
            End Try

            Try
                SMTPServer.Send(SMTPMsg)
                ' Only this exact test body shows the success box and returns early; ordinary
                ' notifications go on to the final cleanup block.
                If Message = "The ZenleRia SMTP Test was Successful" Then
                    FormResponse = 9999
                    OpenMessageBox("Configure", "", "The SMTP test was succesful.", 0, 1)

                    SMTPMsg.Dispose()
                    SMTPServer.Dispose()
                    Exit Sub
                End If

            Catch ex As Exception
                ' After a send failure, execution continues into the cleanup block below, which
                ' disposes both objects.
                SMTPServer.Dispose()
                ErrorHandler("SMCK3")
            End Try

            Try
                SMTPMsg.Dispose()
                SMTPServer.Dispose()
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ErrorHandler("SMCK4")

        End Try
    End Sub


End Module
