Imports System.Reflection
Imports System.Text
Imports Backend.Tests
Imports welriVo

''' <summary>
''' New from a template, Open and drop, and the prompt for unsaved changes.
''' </summary>
Public Class FileTests
    Inherits MainWindow

    Private Shared Function Mail(ByVal name As String, ByVal body As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), name)
        IO.File.WriteAllText(file, body, Encoding.Unicode)
        Return file
    End Function

    ''' <summary>
    ''' Picks the letters folder and its template in the template dialog, then answers.
    ''' </summary>
    Private Sub AnswerTemplate(ByVal button As String)
        Answer.NextWindow(Of CreateNewMail)(Sub(d)
                                                d.TreeView1.SelectedNode = d.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "letters")
                                                d.ListView1.Items(0).Selected = True
                                                Answer.Click(d, button)
                                            End Sub)
    End Sub

    <Fact>
    Public Sub NewLoadsTheChosenTemplateAndCancelKeepsTheText()
        StartWith()
        AnswerTemplate("OK")
        main.btnNew.PerformClick()
        Assert.Equal(File.ReadAllText("Templates/letters/letter.htm", Encoding.Unicode), main.MailBody.Text)
        Assert.False(main.btnSave.Enabled)

        main.MailBody.Text = "<html><body>kept</body></html>"
        main.newsave(False)
        AnswerTemplate("Cancel")
        main.NewMailMessageToolStripMenuItem.PerformClick()
        Assert.Equal("<html><body>kept</body></html>", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub TheTemplateDialogListsTheTemplatesAtEveryFolderClickWhenShownAgain()
        StartWith()
        Dim listed As New List(Of String)
        Dim pick = Sub(d As CreateNewMail, folder As String)
                       Dim local = d.TreeView1.Nodes(0).Nodes(0)
                       d.TreeView1.SelectedNode = If(folder = "Local", local, local.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = folder))
                       listed.Add(String.Join(",", d.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(t) t)))
                   End Sub
        Answer.NextWindow(Of CreateNewMail)(Sub(d)
                                                For Each folder In {"letters", "blanks", "Local", "letters"}
                                                    pick(d, folder)
                                                Next
                                                Answer.Click(d, "Cancel")
                                            End Sub)
        main.btnNew.PerformClick()
        Answer.NextWindow(Of CreateNewMail)(Sub(d)
                                                pick(d, "Local")
                                                pick(d, "blanks")
                                                pick(d, "letters")
                                                d.ListView1.Items(0).Selected = True
                                                Answer.Click(d, "OK")
                                            End Sub)
        main.btnNew.PerformClick()
        Assert.Equal({"letter", "a-empty", "a-empty,letter", "letter", "a-empty,letter", "a-empty", "letter"}, listed)
        Assert.Equal(File.ReadAllText("Templates/letters/letter.htm", Encoding.Unicode), main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub NewWithTheSwitchOpensTheTemplateDialog()
        AnswerTemplate("OK")
        StartWith("/new")
        Assert.Equal(File.ReadAllText("Templates/letters/letter.htm", Encoding.Unicode), main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub OpenAndDropLoadAMailInTheFormatOfItsExtension()
        Dim htm = Mail("open.htm", "<html><body>{Recvr_Name}</body></html>")
        Dim txt = Path.Combine(Path.GetTempPath(), "open.txt")
        File.WriteAllText(txt, "plain {Send_Name}")
        StartWith()
        Answer.NextWindow(Of Form)(Sub(f)
                                       For Each c As Control In Answer.AllControls(f)
                                           If TypeOf c Is ComboBox Then c.Text = htm
                                       Next
                                       Answer.Click(f, "Open")
                                   End Sub)
        main.btnOpen.PerformClick()
        Assert.Equal("<html><body>{Recvr_Name}</body></html>", main.MailBody.Text)
        Assert.True(main.MailHTML)

        Dim drop As New DataObject(DataFormats.FileDrop, New String() {txt, htm})
        Dim onDrop = GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance)
        onDrop.Invoke(main, {New DragEventArgs(drop, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
        Assert.Equal("plain {Send_Name}", main.MailBody.Text)
        Assert.False(main.MailHTML)
        Assert.Equal(txt, main.MailFileName)
    End Sub

    <Theory>
    <InlineData("Yes", "<!-- edit -->first")>
    <InlineData("No", "first")>
    Public Sub OpeningOverUnsavedChangesAsksToSave(ByVal reply As String, ByVal saved As String)
        Dim first = Mail("first.htm", "first")
        Dim second = Mail("second.htm", "second")
        StartWith(first)
        main.MailBody.Select(0, 0)
        main.MailBody.SelectedText = "<!-- edit -->"
        Answer.NextWindow(Of Form)(Sub(box) Answer.Click(box, reply))
        main.OpenEmailFile(second)
        Assert.Equal(saved, File.ReadAllText(first, Encoding.Unicode))
        Assert.Equal("second", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub CancelAtThePromptKeepsTheMailAndTheWindow()
        Dim first = Mail("first.htm", "first")
        StartWith(first)
        main.MailBody.Select(0, 0)
        main.MailBody.SelectedText = "<!-- edit -->"
        Answer.NextWindow(Of Form)(Sub(box) Answer.Click(box, "Cancel"))
        main.OpenEmailFile(Mail("second.htm", "second"))
        Assert.Equal("<!-- edit -->first", main.MailBody.Text)

        Answer.NextWindow(Of Form)(Sub(box) Answer.Click(box, "Cancel"))
        main.Close()
        Assert.False(main.IsDisposed)
        Assert.True(main.Visible)
    End Sub
End Class
