Imports System.Reflection
Imports iVesCmpgnMngr
Imports welriVo

''' <summary>
''' Editing, text fields and the HTML source work of the main window.
''' </summary>
Public Class EditTests
    Inherits MainWindow

    Private Sub Body(ByVal html As String, ByVal start As Integer, Optional ByVal length As Integer = 0)
        main.MailBody.Text = html
        main.MailBody.Select(start, length)
    End Sub

    <Fact>
    Public Sub CutCopyPasteDeleteSelectAllUndoAndRedo()
        StartWith()
        Body("<p>one two</p>", 3, 4)
        main.CutToolStripButton.PerformClick()
        Assert.Equal("<p>two</p>", main.MailBody.Text.TrimEnd())
        main.MailBody.Select(6, 0)
        main.PasteToolStripButton.PerformClick()
        Assert.Equal("<p>twoone </p>", main.MailBody.Text.TrimEnd())
        main.MailBody.Select(3, 3)
        ' What the selection's change runs, which Mono skips after a paste.
        main.init()
        main.CopyToolStripButton.PerformClick()
        main.DeleteToolStripMenuItem.PerformClick()
        Assert.Equal("<p>one </p>", main.MailBody.Text.TrimEnd())
        main.MailBody.Select(0, 0)
        main.PasteToolStripButton.PerformClick()
        Assert.Equal("two<p>one </p>", main.MailBody.Text.TrimEnd())

        main.btnUndo.PerformClick()
        main.btnUndo.PerformClick()
        Assert.Equal("<p>twoone </p>", main.MailBody.Text.TrimEnd())
        main.btnRedo.PerformClick()
        Assert.Equal("<p>one </p>", main.MailBody.Text.TrimEnd())
        main.SelectAllToolStripMenuItem.PerformClick()
        Assert.Equal(main.MailBody.Text, main.MailBody.SelectedText)

        ' Text dragged onto the body goes in at the caret.
        Body("<p>one</p>", 6)
        Dim onDrop = GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance)
        onDrop.Invoke(main.MailBody, {New DragEventArgs(New DataObject(DataFormats.Text, " two"), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
        Assert.Equal("<p>one two</p>", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub AManyLinePasteAtTheStartKeepsTheLinesInOrder()
        StartWith()
        Dim html = "<html>" & vbLf & "<head></head>" & vbLf & "<body></body>" & vbLf & "</html>"
        Body(html, 0, html.Length)
        main.CopyToolStripButton.PerformClick()
        main.MailBody.Select(0, 0)
        main.PasteToolStripButton.PerformClick()
        Assert.Equal(html & html, main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub TheFieldMenusListTheSenderFieldsAndInsertTheirCodes()
        iVes.CreateNewTextField()
        StartWith()
        Dim fields = DirectCast(main.btnInsertCode.DropDownItems.Cast(Of ToolStripItem).Last(), ToolStripMenuItem)
        Dim sender = DirectCast(fields.DropDownItems(0), ToolStripMenuItem)
        Dim receiver = DirectCast(fields.DropDownItems(1), ToolStripMenuItem)
        Assert.Equal({"Name", "Email", "CompanyName", "CompanyDescription", "Fax", "Phone", "Website", "Address", "Zip", "City/State"},
                     sender.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Body("<p></p>", 3)
        sender.DropDownItems(2).PerformClick()
        receiver.DropDownItems(0).PerformClick()
        receiver.DropDownItems(1).PerformClick()
        Assert.Equal("<p>{Send_CompanyName}{Recvr_Name}{Recvr_Email}</p>", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub GetSelectedTagSelectsTheElementAtTheCaretOnly()
        StartWith()
        Body("<body>" & vbLf & "<div id=""a""><div>in</div></div> [Name] <p>x</p></body>", 7)
        Assert.Equal("<div id=""a""><div>in</div></div>", main.GetSelectedTag())
        ' Blanks before a tag count as the tag.
        main.MailBody.Select(6, 0)
        Assert.Equal("<div id=""a""><div>in</div></div>", main.GetSelectedTag())
        ' Between tags a [placeholder] at the caret is taken, and its text goes to the inner text box.
        main.MailBody.Select(main.MailBody.Text.IndexOf("["), 0)
        Assert.Equal("[Name]", main.GetSelectedTag())
        Assert.Equal("[Name]", main.TagInnerText.Text)
        ' On a closing tag nothing is selected.
        main.MailBody.Select(main.MailBody.Text.IndexOf("</p>"), 0)
        main.GetSelectedTag()
        Assert.Equal(0, main.MailBody.SelectionLength)
        ' Self-closing tags end at their "/>", or their ">" when written without a slash.
        Body("<p><br/>x</p>", 3)
        Assert.Equal("<br/>", main.GetSelectedTag())
        Body("<p><br>x<hr/></p>", 3)
        Assert.Equal("<br>", main.GetSelectedTag())
    End Sub

    <Fact>
    Public Sub HighlightingColoursTagsAndText()
        StartWith()
        Body("<html><body><p id=""x"">Hello</p></body></html>", 0)
        main.HighlightIns()
        Dim colourAt = Function(i As Integer)
                           main.MailBody.Select(i, 1)
                           Return main.MailBody.SelectionColor
                       End Function
        Assert.Equal(Color.Blue, colourAt(1))
        Assert.Equal(Color.Black, colourAt(main.MailBody.Text.IndexOf("Hello")))
        Assert.Equal(Color.DarkOliveGreen, colourAt(main.MailBody.Text.IndexOf("x")))
        Assert.Equal(Color.Red, colourAt(main.MailBody.Text.IndexOf("id=")))

        Body("<body onclick=""go()""><script> var n</script><p>x</p></body>", 0)
        main.HighlightIns()
        Assert.Equal(Color.Purple, colourAt(main.MailBody.Text.IndexOf("onclick")))
        Assert.Equal(Color.Blue, colourAt(main.MailBody.Text.IndexOf("var")))

        ' Tags that lack their end, or start the text, end their pass instead of holding the editor.
        Body("<div><input type=""text""><p>Price [approx <span a</p></div>", 0)
        main.HighlightIns()
        Assert.Equal(Color.BlueViolet, colourAt(main.MailBody.Text.IndexOf("type")))
        Assert.Equal(Color.Brown, colourAt(1))
    End Sub

    <Fact>
    Public Sub ThePropertySheetAndTheInnerTextBoxWriteTheTagBack()
        StartWith()
        Body("<body><a href=""http://a.example/"">old</a></body>", 6)
        main.GetSelectedTag()
        Answer.NextWindow(Of PropertySheet)(Sub(d)
                                                Dim row = d.iPropertyGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "title")
                                                row.Cells(1).Value = "Visit"
                                                d.btnOK.PerformClick()
                                            End Sub)
        main.OpenTagProperty()
        Assert.Equal("<body><a href=""http://a.example/"" title=""Visit"">old</a></body>", main.MailBody.Text)

        main.MailBody.Select(main.MailBody.Text.IndexOf("old"), 3)
        main.TagInnerText.Text = "new"
        GetType(mailallclients).GetMethod("TagInnerText_LostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main.TagInnerText, EventArgs.Empty})
        Assert.Equal("<body><a href=""http://a.example/"" title=""Visit"">new</a></body>", main.MailBody.Text)
    End Sub
End Class
