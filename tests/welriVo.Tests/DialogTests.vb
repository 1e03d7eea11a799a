' Drives the find, replace and activation dialogs from the main window's menu items, and answers
' each dialog through Answer.NextWindow before the click that opens it. Each test starts a fresh
' window with StartWith and sets the body text. It then checks the selection, the text or the
' registry values the window leaves behind.
Imports Microsoft.Win32
Imports welriVo

''' <summary>
''' The find, replace and activation dialogs, reached from the main window's menu items.
''' </summary>
Public Class DialogTests
    Inherits MainWindow

    ''' <summary>
    ''' Puts the caret at index 0, so every search starts from the beginning of the body.
    ''' </summary>
    Private Sub Type(ByVal body As String)
        main.MailBody.Text = body
        main.MailBody.Select(0, 0)
    End Sub

    ''' <summary>
    ''' Find with the dialog's answers, then Find next with the values last entered.
    ''' </summary>
    Private Sub FindThenNext(ByVal matchCase As Boolean, ByVal down As Boolean, ByVal first As Integer, ByVal nextOne As Integer)
        ' The answer is queued before the menu click because ShowDialog does not return until the
        ' timer in Answer closes the dialog.
        Answer.NextWindow(Of findDialog)(Sub(d)
                              d.FindText.Text = "Offer"
                              d.CheckBox1.Checked = matchCase
                              d.RadioButtonDown.Checked = down
                              d.RadioButtonUp.Checked = Not down
                              d.OK_Button.PerformClick()
                          End Sub)
        main.FindToolStripMenuItem.PerformClick()
        Assert.Equal(first, main.MailBody.SelectionStart)
        ' Every match is five characters long, the length of "Offer".
        Assert.Equal(5, main.MailBody.SelectionLength)
        ' No dialog is queued here, so Find next runs on the text, case and direction entered
        ' last.
        main.FindNextToolStripMenuItem1.PerformClick()
        Assert.Equal(nextOne, main.MailBody.SelectionStart)
    End Sub

    <Fact>
    Public Sub FindFindsTheTextAndFindNextMovesToTheNextMatch()
        StartWith()
        Type("<p>Offer, offer and OFFER and Offer</p>")
        ' In "<p>Offer, offer and OFFER and Offer</p>" the matches start at 3, 10, 20 and 30. With
        ' case matched only 3 and 30 qualify, so down gives 3 then 30 and up gives 30 then 3.
        FindThenNext(True, True, 3, 30)
        FindThenNext(True, False, 30, 3)
        ' Ignoring case, the next match down from 3 is 10 and the next match up from 30 is 20.
        FindThenNext(False, True, 3, 10)
        FindThenNext(False, False, 30, 20)
    End Sub

    <Fact>
    Public Sub ReplaceReplacesTheFoundText()
        StartWith()
        Type("<p>Dear friend, dear reader</p>")
        Answer.NextWindow(Of FindReplace)(Sub(d)
                              d.FindText.Text = "dear"
                              d.CheckBox1.Checked = True
                              d.ReplaceText.Text = "kind"
                              d.OK_Button.PerformClick()
                          End Sub)
        main.ReplaceToolStripMenuItem.PerformClick()
        ' Case-sensitive "dear" skips "Dear" at 3 and selects the lowercase one at 16 in "<p>Dear
        ' friend, dear reader</p>".
        Assert.Equal(16, main.MailBody.SelectionStart)
        ' The second dialog is answered with Replace alone, and only the match at 16 becomes
        ' "kind".
        Answer.NextWindow(Of FindReplace)(Sub(d) d.Replace_Button.PerformClick())
        main.ReplaceToolStripMenuItem.PerformClick()
        Assert.Equal("<p>Dear friend, kind reader</p>", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub ActivationRefusesMalformedAndWrongKeysAndStoresNothing()
        StartWith()
        Dim registration = "Software\caldaRel\caldaRel Mailer\Registration"
        ' One key is malformed and one is well formed but wrong, and both must be refused in the
        ' same way.
        For Each key In {"12-34", "0123-4567-89AB-CDEF"}
            Dim messages As New List(Of String)
            Answer.NextWindow(Of ActivationForm)(Sub(d)
                                  d.tbName.Text = "Ann Lee"
                                  d.tbKey.Text = key
                                  ' Queued inside the dialog's answer so that it catches the
                                  ' message box OK opens. It then cancels the dialog, because a
                                  ' refused key leaves ActivationForm open.
                                  Answer.NextWindow(Of Form)(Sub(box)
                                                        messages.Add(box.Text)
                                                        Answer.Click(box, "OK")
                                                        d.Cancel_Button.PerformClick()
                                                    End Sub)
                                  d.OK_Button.PerformClick()
                              End Sub)
            main.ActivationKeyToolStripMenuItem.PerformClick()
            ' The single entry is the caption ActivationForm passes to MsgBox, so exactly one box
            ' appeared.
            Assert.Equal({"caldaRel Mailer"}, messages)
            Assert.Equal("2221833179", Registry.CurrentUser.OpenSubKey(registration).GetValue("RegNumber"))
            ' A refused key never reaches UpdateIula, so the Name value stays unset.
            Assert.Null(Registry.CurrentUser.OpenSubKey(registration).GetValue("Name"))
        Next
    End Sub
End Class
