Imports welriVo

''' <summary>
''' The style names of the head's style block and the style commands of the main window.
''' </summary>
Public Class StyleTests
    Inherits MainWindow

    Private Const Page As String = "<html>" & vbLf & "<head>" & vbLf & "    <style type=""text/css"">" & vbLf &
        "        .title {" & vbLf & "            color: red;" & vbLf & "        }" & vbLf & "    </style>" & vbLf &
        "</head>" & vbLf & "<body>" & vbLf & "<p id=""para1"">Hello</p>" & vbLf & "</body>" & vbLf & "</html>"

    Private Sub Open()
        StartWith()
        main.MailBody.Text = Page
        main.HighlightIns()
    End Sub

    Private Function StyleNames() As String()
        Return main.cssstyles.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub TheStyleNamesComeFromTheHeadAndNewStyleWritesTheBlockBack()
        Open()
        Assert.Equal({"Style Names", ".title"}, StyleNames())

        main.MailBody.Select(main.MailBody.Text.IndexOf("<p"), 0)
        main.GetSelectedTag()
        Answer.NextWindow(Of StyleDialog)(Sub(d)
                                              d.StyleName.Text = ".promo"
                                              d.BackgroundColor.Text = "yellow"
                                              d.OK_Button.PerformClick()
                                          End Sub)
        main.NewStyleToolStripMenuItem.PerformClick()
        Assert.Contains("        .promo {" & vbLf & "            background-color: yellow;" & vbLf & "        }", main.MailBody.Text)
        Assert.Contains("        .title {" & vbLf & "            color: red;", main.MailBody.Text)
        Assert.Equal({"Style Names", ".title", ".promo"}, StyleNames())
    End Sub

    <Fact>
    Public Sub ModifyApplyAndRemoveAStyle()
        Open()
        main.cssstyles.SelectedIndex = 1
        Answer.NextWindow(Of StyleDialog)(Sub(d)
                                              d.BackgroundColor.Text = "white"
                                              d.OK_Button.PerformClick()
                                          End Sub)
        main.ModifyStyleToolStripMenuItem.PerformClick()
        Assert.Contains(".title {" & vbLf & "            color: red;" & vbLf & "            background-color: white;" & vbLf & "        }", main.MailBody.Text)

        main.cssstyles.SelectedIndex = 1
        main.MailBody.Select(main.MailBody.Text.IndexOf("Hello"), 5)
        main.ApplyStyleToolStripMenuItem.PerformClick()
        Assert.Contains("<p id=""para1""><span id=""label1"" class=""title"">Hello</span></p>", main.MailBody.Text)

        main.cssstyles.SelectedIndex = 1
        main.RemoveStyleToolStripMenuItem.PerformClick()
        Assert.DoesNotContain(".title {", main.MailBody.Text)
        Assert.Equal({"Style Names"}, StyleNames())
    End Sub

    <Fact>
    Public Sub AStyleOfASecondBlockIsModifiedAndRemovedInThatBlock()
        Open()
        Dim second = "    <style type=""text/css"">" & vbLf & "        p {" & vbLf & "            margin: 10px;" & vbLf & "        }" & vbLf & "    </style>" & vbLf
        main.MailBody.Text = Page.Replace("</head>", second & "</head>")
        main.LoadCssNames()
        Assert.Equal({"Style Names", ".title", "p"}, StyleNames())
        main.cssstyles.SelectedIndex = 2
        Answer.NextWindow(Of StyleDialog)(Sub(d)
                                              d.BackgroundColor.Text = "white"
                                              d.OK_Button.PerformClick()
                                          End Sub)
        main.ModifyStyleToolStripMenuItem.PerformClick()
        Assert.Contains(".title {" & vbLf & "            color: red;" & vbLf & "        }", main.MailBody.Text)
        Assert.Contains("p {" & vbLf & "            margin: 10px;" & vbLf & "            background-color: white;" & vbLf & "        }", main.MailBody.Text)

        main.MailBody.Text = Page.Replace("</head>", second & "</head>")
        main.LoadCssNames()
        main.cssstyles.SelectedIndex = 2
        main.RemoveStyleToolStripMenuItem.PerformClick()
        Assert.DoesNotContain("p {", main.MailBody.Text)
        Assert.Contains("    <style type=""text/css"">" & vbLf & "        .title {" & vbLf & "            color: red;" & vbLf & "        }", main.MailBody.Text)
    End Sub

    Private Shared Sub Raise(ByVal c As Control, ByVal handler As String)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub TheStyleDialogReadsATagsStyleAndWritesItsEditsBack()
        StartWith()
        Dim tag = "<p style=""margin: 0 auto; padding: 1px 2px 3px; z-index: 0; font-size: 9px; clip: rect(1px 2px 3px 4px)"">x</p>"
        main.MailBody.Text = "<body>" & tag & "</body>"
        main.MailBody.Select(6, tag.Length)
        Dim loaded As String() = Nothing
        Dim widths As New List(Of String)
        Answer.NextWindow(Of StyleDialog)(Sub(d)
                                              loaded = {d.BoxMarginBottom.Text, d.BoxMarginLeft.Text, d.BoxPaddingBottom.Text, d.BoxPaddingLeft.Text, d.font_size.Text}
                                              d.backgroundxPosition.Text = "left"
                                              d.backgroundyPosition.Text = "top"
                                              d.whitespace.Text = "nowrap"
                                              Raise(d.whitespace, "OnLostFocus")
                                              ' One width for every side, then one side, then all four.
                                              Raise(d.BorderStyle, "OnClick")
                                              d.BorderWidthTop.Text = "1" : d.BorderWidthTopUnit.Text = "px"
                                              Raise(d.BorderWidthTop, "OnLostFocus")
                                              widths.Add(d.StyleString)
                                              Raise(d.BorderWidth, "OnClick")
                                              d.BorderWidthRight.Text = "2" : d.BorderWidthBottom.Text = "3" : d.BorderWidthLeft.Text = "4"
                                              Raise(d.BorderWidthTop, "OnLostFocus")
                                              widths.Add(d.StyleString)
                                              d.OK_Button.PerformClick()
                                          End Sub)
        main.OpenStyle("")
        Assert.Equal({"0", "auto", "3", "2", "9"}, loaded)
        Assert.Contains("border-width: 1px;", widths(0))
        Assert.Contains("border-width: 1px 2px 3px 4px;", widths(1))
        Assert.DoesNotContain("border-top-width", widths(1))
        For Each kept In {"margin: 0 auto;", "padding: 1px 2px 3px;", "z-index: 0;", "font-size: 9px;", "clip: rect(1px 2px 3px 4px);", "background-position: left top;", "white-space: nowrap;"}
            Assert.Contains(kept, main.MailBody.Text)
        Next
    End Sub
End Class

''' <summary>
''' The zoom box, the split views and the About box.
''' </summary>
Public Class ViewTests
    Inherits MainWindow

    <Fact>
    Public Sub ZoomSplitViewsAndAbout()
        StartWith()
        main.TextZoom.SelectedItem = "200%"
        Assert.Equal(2.0F, main.MailBody.ZoomFactor)

        main.HorizontalToolStripMenuItem.PerformClick()
        Assert.Equal(Orientation.Horizontal, main.SplitContainer6.Orientation)
        main.btnSplitView.PerformButtonClick()
        Assert.Equal(Orientation.Vertical, main.SplitContainer6.Orientation)
        main.TextOnlyToolStripMenuItem.PerformClick()
        Assert.True(main.SplitContainer6.Panel2Collapsed)
        main.DesignBoxToolStripMenuItem.PerformClick()
        Assert.True(main.SplitContainer6.Panel1Collapsed)

        Dim about As String() = Nothing
        Answer.NextWindow(Of AboutBox1)(Sub(d)
                                            about = {d.Text, d.LabelCompanyName.Text}
                                            d.OKButton.PerformClick()
                                        End Sub)
        main.AboutToolStripMenuItem.PerformClick()
        Assert.Equal({"About caldaRel Mailer", "caldaRel"}, about)
    End Sub
End Class
