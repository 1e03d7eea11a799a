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

    ' A server that answers every mail with "451 Please try again later".
    Private Const BusyServer As String = "import socket" & vbLf &
        "s = socket.socket()" & vbLf &
        "s.setsockopt(socket.SOL_SOCKET, socket.SO_REUSEADDR, 1)" & vbLf &
        "s.bind(('127.0.0.1', 25))" & vbLf &
        "s.listen(5)" & vbLf &
        "while True:" & vbLf &
        "    c, a = s.accept()" & vbLf &
        "    f = c.makefile('rwb')" & vbLf &
        "    f.write(b'220 busy\r\n'); f.flush()" & vbLf &
        "    for line in f:" & vbLf &
        "        cmd = line[:4].upper()" & vbLf &
        "        if cmd in (b'EHLO', b'HELO'): f.write(b'250 busy\r\n')" & vbLf &
        "        elif cmd == b'QUIT': f.write(b'221 bye\r\n'); f.flush(); break" & vbLf &
        "        else: f.write(b'451 Please try again later\r\n')" & vbLf &
        "        f.flush()" & vbLf &
        "    c.close()" & vbLf

    <Fact>
    Public Sub ARetryThatFailsAgainReachesTheCaller()
        Home.LocalMailServer()
        Dim script = Path.Combine(Path.GetTempPath(), "busy_smtp.py")
        File.WriteAllText(script, BusyServer)
        Using smtp As New LocalServer(script, 25)
            Dim sender As New welriVo.SendEmail()
            Assert.Throws(Of SmtpException)(Sub() sender.SendMessage(New MailMessage("news@example.com", "ann@example.com", "Builder test", "Later")))
        End Using
    End Sub
End Class
