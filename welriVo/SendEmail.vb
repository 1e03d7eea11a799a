Imports System.Net.Mail

''' <summary>
''' Sends MailMessage objects through one configured SMTP account.
''' </summary>
Public Class SendEmail
    Private _mcSMTP As New iVesCnfg.mcAccount

    Public Sub New()
        'by default this SendEmail class will make use of the first smtp mail server directive return from iVesCnfg.iVesSettings.getMailServer
        _mcSMTP = iVesCnfg.iVesSettings.getMailServer(1)
    End Sub

    Public Sub New(ByVal index As Integer)
        _mcSMTP = iVesCnfg.iVesSettings.getMailServer(index)
    End Sub

    Public Sub SendMessage(ByVal mcMessage As MailMessage)
        Dim client As New SmtpClient
        Try
            client.Host = _mcSMTP.SMTP_Server
            client.Credentials = New System.Net.NetworkCredential(_mcSMTP.LoginID, _mcSMTP.Password)
            client.Send(mcMessage)
        Catch ex As Exception
            ' The retry is chosen by matching "again later" in the exception text, so it depends
            ' on the server's wording.
            If InStr(ex.Message, "again later") > 0 Then
                ' Waits five seconds before the single retry, whose failure reaches the caller.
                Threading.Thread.Sleep(5000)
                client.Send(mcMessage)
            Else
                ' Only the message text is carried into the new SmtpException.
                Throw New SmtpException(ex.Message)
            End If
        Finally
            client.Dispose()
        End Try
        
    End Sub

    ''' <summary>
    ''' sets or retrieves the class level mailServer
    ''' </summary>
    Public Property smtpMailHost() As iVesCnfg.mcAccount
        Get
            Return _mcSMTP
        End Get
        Set(ByVal value As iVesCnfg.mcAccount)
            _mcSMTP = value
        End Set
    End Property

End Class
