Imports welriVo

''' <summary>
''' The Insert items of the main window put their markup into the body at the caret.
''' </summary>
Public Class InsertTests
    Inherits MainWindow

    Private Sub Body(ByVal html As String, ByVal selected As String)
        main.MailBody.Text = html
        main.MailBody.Select(html.IndexOf(selected), selected.Length)
    End Sub

    Private Shared Function Count(ByVal text As String, ByVal part As String) As Integer
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function

    <Fact>
    Public Sub HyperlinkAndPictureComeFromTheirDialogs()
        StartWith()
        Body("<body><p>Visit us</p></body>", "Visit us")
        Answer.NextWindow(Of LinkDialog)(Sub(d)
                                             d.hlinkUrl.Text = "http://shop.example/"
                                             d.OK_Button.PerformClick()
                                         End Sub)
        main.btnHyperLink.PerformClick()
        Assert.Equal("<body><p><a id=""Hlink_1"" href=""http://shop.example/"">Visit us</a></p></body>", main.MailBody.Text)

        ' The link type swaps the scheme and keeps the rest of the address; the anchor keeps its
        ' other attributes.
        Dim anchor = "<a href=""http://a.example/"" rel=""nofollow"">Visit</a>"
        Body("<body><p>" & anchor & "</p></body>", anchor)
        Dim typed As New List(Of String)
        Answer.NextWindow(Of LinkDialog)(Sub(d)
                                             d.hlinkUrl.Text = "http://shop.example/offers?id=1"
                                             d.aType.SelectedIndex = d.aType.Items.IndexOf("https:")
                                             typed.Add(d.hlinkUrl.Text)
                                             d.hlinkUrl.Text = "shop.example/offers"
                                             d.aType.SelectedIndex = 0
                                             typed.Add(d.hlinkUrl.Text)
                                             d.OK_Button.PerformClick()
                                         End Sub)
        main.btnHyperLink.PerformClick()
        Assert.Equal({"https://shop.example/offers?id=1", "shop.example/offers"}, typed)
        Assert.Equal("<body><p><a href=""shop.example/offers"" rel=""nofollow"">Visit</a></p></body>", main.MailBody.Text)

        Body("<body><p>x</p></body>", "x")
        Answer.NextWindow(Of PictureDialog)(Sub(d)
                                                d.ImageUrl.Text = "http://shop.example/logo.png"
                                                d.Button1.PerformClick()
                                            End Sub)
        main.PictureToolStripMenuItem.PerformClick()
        Assert.Equal("<body><p>x<img id=""Image1"" src=""http://shop.example/logo.png"" /></p></body>", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub ATableGetsItsRowsAndColumnsAndMoreOfThem()
        StartWith()
        Body("<html><body></body></html>", "</body>")
        main.MailBody.Select(main.MailBody.SelectionStart, 0)
        Answer.NextWindow(Of TableDialog)(Sub(d)
                                              d.tbrows.Value = 2
                                              d.tbcolomns.Value = 3
                                              d.Button1.PerformClick()
                                          End Sub)
        main.TableToolStripMenuItem.PerformClick()
        Assert.Equal(2, Count(main.MailBody.Text, "<tr>"))
        Assert.Equal(6, Count(main.MailBody.Text, "<td id="))

        main.MailBody.Select(main.MailBody.Text.IndexOf("<table"), 0)
        main.GetSelectedTag()
        main.AddRowToolStripMenuItem.PerformClick()
        Assert.Equal(3, Count(main.MailBody.Text, "<tr>"))
        Assert.Equal(9, Count(main.MailBody.Text, "<td id="))
        main.MailBody.Select(main.MailBody.Text.IndexOf("<table"), 0)
        main.GetSelectedTag()
        main.AddColumnToolStripMenuItem.PerformClick()
        Assert.Equal(12, Count(main.MailBody.Text, "<td id="))
        Assert.Equal(12, Enumerable.Range(1, 12).Count(Function(k) main.MailBody.Text.Contains("""Td_" & k & """")))
    End Sub

    <Fact>
    Public Sub FieldsLinesBreaksParagraphsAndHeadings()
        StartWith()
        Body("<body><p>Hi</p></body>", "Hi")
        main.MailBody.Select(main.MailBody.SelectionStart + 2, 0)
        main.ButtonToolStripMenuItem.PerformClick()
        Assert.Contains("Hi<input id=""Button1"" type=""button"" value=""button"" /></p>", main.MailBody.Text)
        Assert.Equal("<input id=""Button1"" type=""button"" value=""button"" />", main.MailBody.SelectedText)

        Body("<body><p>a</p></body>", "a")
        main.MailBody.Select(main.MailBody.SelectionStart + 1, 0)
        main.HorizontalLineToolStripMenuItem.PerformClick()
        main.BreakToolStripMenuItem.PerformClick()
        Assert.Equal("<body><p>a<hr/><br/></p></body>", main.MailBody.Text)

        Body("<body><p>Title</p></body>", "Title")
        main.headinglist.SelectedIndex = 2
        main.btnHeader.PerformClick()
        Assert.Equal("<body><p><h2>Title</h2></p></body>", main.MailBody.Text)

        Body("<body><p>Hi</p></body>", "<p>Hi</p>")
        main.btnInsertParagraph.PerformClick()
        Assert.Equal("<body>Hi</body>", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub BoldItalicUnderlineAndLists()
        StartWith()
        Body("<p>word</p>", "word")
        main.btnBold.PerformClick()
        main.btnItalic.PerformClick()
        main.btnunderline.PerformClick()
        Assert.Equal("<p><u><i><b>word</b></i></u></p>", main.MailBody.Text)
        main.MailBody.Select(3, "<u><i><b>word</b></i></u>".Length)
        main.btnunderline.PerformClick()
        Assert.Equal("<p><i><b>word</b></i></p>", main.MailBody.Text)

        Body("<p>item</p>", "item")
        main.btnBullet.PerformClick()
        Assert.Contains("<ul id=""ul1"">" & vbCr & "    <li>item</li>", main.MailBody.Text)
        Body("<p>item</p>", "item")
        main.btnNumbering.PerformClick()
        Assert.Contains("<ol id=""ol1"">" & vbCr & "    <li>item</li>", main.MailBody.Text)
    End Sub

    <Fact>
    Public Sub FontAndColourWrapTheSelectionInASpan()
        StartWith()
        Body("<p>word</p>", "word")
        Answer.NextWindow(Of Form)(Sub(f) Answer.Click(f, "OK"))
        main.btnFont.PerformClick()
        Assert.StartsWith("<p><span id=""Label1"" style=""font-family: ", main.MailBody.Text)
        Assert.EndsWith(">word</span></p>", main.MailBody.Text)

        Body("<p>word</p>", "word")
        Answer.NextWindow(Of Form)(Sub(f) Answer.Click(f, "OK"))
        main.btnTextColor.PerformClick()
        Assert.Matches("^<p><span id=""Label1"" style=""color: [#\w]+"">word</span></p>$", main.MailBody.Text)

        ' A span's own style is edited in place, whether or not it ends in ";" or is followed by
        ' other attributes.
        Dim span = "<span style=""color: red"" id=""s1"">word</span>"
        Body("<p>" & span & "</p>", span)
        Answer.NextWindow(Of Form)(Sub(f) Answer.Click(f, "OK"))
        main.btnFont.PerformClick()
        Dim font = main.FontDialog1.Font
        Assert.Equal("<p><span style=""color: " & main.FontDialog1.Color.Name & ";font-family: " & font.FontFamily.Name & ";font-size: " & font.Size & "px"" id=""s1"">word</span></p>", main.MailBody.Text)

        span = "<span style=""color: red"">word</span>"
        Body("<p>" & span & "</p>", span)
        Answer.NextWindow(Of Form)(Sub(f) Answer.Click(f, "OK"))
        main.btnTextColor.PerformClick()
        Assert.Equal("<p><span style=""color: " & main.ColorDialog1.Color.Name & """>word</span></p>", main.MailBody.Text)
    End Sub
End Class
