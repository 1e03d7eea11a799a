Imports System.Text
Imports Backend.Tests
Imports welriVo

Public Class StartTests
    Inherits MainWindow

    <Fact>
    Public Sub StartLoadsTheBlankTemplateAndShowsBuy()
        StartWith()
        Assert.Equal(File.ReadAllText("templates/blanks/a-empty.htm", Encoding.Unicode), main.MailBody.Text)
        Assert.True(main.btnBuy.Visible)
        Assert.False(main.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub AnExpiredTrialOpensTheActivationDialogAndCancelClosesTheProgram()
        cynefen.TriKey.SetDate("caldaRel", "caldaRel Mailer", DateTime.Today.AddDays(-31).ToShortDateString())
        Dim asked As Boolean
        Answer.NextWindow(Of ActivationForm)(Sub(d)
                                                 asked = True
                                                 d.Cancel_Button.PerformClick()
                                             End Sub)
        StartWith()
        Assert.True(asked)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub AMailOpenedKeepsItsFieldsAndSavesItsTextUnchanged()
        Dim dir = Path.Combine(Path.GetTempPath(), "mails.d")
        Directory.CreateDirectory(dir)
        Dim mail = Path.Combine(dir, "offer.htm")
        Dim body = "<html>" & vbCrLf & "<body>" & vbCrLf & "<p>Dear {Recvr_Name}, from {Send_Name}. " & StrDup(20, "Lorem ipsum dolor sit amet, ") & "</p>" & vbCrLf & "</body>" & vbCrLf & "</html>"
        File.WriteAllText(mail, body, Encoding.Unicode)
        StartWith(mail)
        Assert.Equal(body, main.MailBody.Text)
        Assert.False(main.btnSave.Enabled)

        Dim copy = Path.Combine(dir, "copy.htm")
        File.Delete(copy)
        Answer.NextWindow(Of Form)(Sub(f)
                              For Each c As Control In Answer.AllControls(f)
                                  If TypeOf c Is ComboBox OrElse (TypeOf c Is TextBox AndAlso c.Visible) Then c.Text = copy
                              Next
                              Answer.Click(f, "Save")
                          End Sub)
        main.MailBody.Select(0, 0)
        main.MailBody.SelectedText = "<!-- edited -->"
        Assert.True(main.btnSave.Enabled)
        main.SaveAsToolStripMenuItem.PerformClick()
        Assert.Equal("<!-- edited -->" & body, File.ReadAllText(copy, Encoding.Unicode))
        Assert.Equal(copy, main.MailFileName)
        Assert.False(main.btnSave.Enabled)

        main.MailBody.SelectedText = "<!-- again -->"
        main.SaveToolStripMenuItem.PerformClick()
        Assert.Equal(main.MailBody.Text, File.ReadAllText(copy, Encoding.Unicode))
        Assert.Equal("<!-- edited --><!-- again -->" & body, main.MailBody.Text)

        Dim txt = Path.Combine(dir, "note.txt")
        File.WriteAllText(txt, "Hallo")
        main.OpenEmailFile(txt)
        main.MailBody.Select(0, 0)
        main.MailBody.SelectedText = "Grüße "
        main.SaveToolStripMenuItem.PerformClick()
        main.OpenEmailFile(txt)
        Assert.Equal("Grüße Hallo", main.MailBody.Text)
    End Sub
End Class
