' Sends one message through welriVo.SendEmail to a local SMTP server prepared by
' Home.LocalMailServer, then looks for its recipient, subject and body in the text the server
' received.
Imports System.Net.Mail
Imports Backend.Tests

Public Class SendEmailTests
    <Fact>
    Public Sub SendMessageSendsThroughAccountOne()
        Home.LocalMailServer()
        Using smtp As LocalServer = LocalServer.Smtp()
            Dim sender As New welriVo.SendEmail()
            sender.SendMessage(New MailMessage("news@example.com", "ann@example.com", "Builder test", "Sent from the mail builder"))
            Dim received = smtp.WaitFor("END MESSAGE", 1)
            Assert.Contains("To: ann@example.com", received)
            Assert.Contains("Subject: Builder test", received)
            Assert.Contains("Sent from the mail builder", received)
        End Using
    End Sub
End Class
