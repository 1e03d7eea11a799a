Imports cynefen

Public Class ActivationForm

    ''' <summary>
    ''' The key is taken when the registration number derived from it equals the Model of the
    ''' product code, as caldaRelULA computes it; then the name and number are stored.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim key As String = tbKey.Text
        Dim model As String = TriKey.LicenseMode(My.Settings.ProductCode).Replace(".", "")
        If TriKey.isKeyFormat(key) AndAlso TriKey.LicenseMode(TriKey.LockNumber(key)).Replace(".", "") = model Then
            Dim iUla As New caldaRelULA()
            iUla.Company = My.Application.Info.CompanyName
            iUla.Product = "caldaRel Mailer"
            iUla.RegisterTo = tbName.Text
            iUla.RegNumber = model
            TriKey.UpdateIula(iUla)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("The activation key is not valid.", MsgBoxStyle.Exclamation, "caldaRel Mailer")
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
