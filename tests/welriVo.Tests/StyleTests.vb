' Drives the main window (inherited from MainWindow) through its menu items and dialogs, then
' asserts on the editor text and the style list. Each test begins with StartWith. Before clicking
' an item that opens a dialog, a test registers a handler with Answer.NextWindow that fills the
' dialog and presses OK. The style tests load a page whose head holds one .title rule. They add,
' modify, apply and remove rules and check the rewritten style block. The view tests check the
' zoom, the split layout and the About box captions.
Imports welriVo

''' <summary>
''' The style names of the head's style block and the style commands of the main window.
''' </summary>
Public Class StyleTests
    Inherits MainWindow

    ''' <summary>
    ''' Lines are joined with vbLf and indented by 8 and 12 spaces, which the Contains assertions
    ''' match exactly.
    ''' </summary>
    Private Const Page As String = "<html>" & vbLf & "<head>" & vbLf & "    <style type=""text/css"">" & vbLf &
        "        .title {" & vbLf & "            color: red;" & vbLf & "        }" & vbLf & "    </style>" & vbLf &
        "</head>" & vbLf & "<body>" & vbLf & "<p id=""para1"">Hello</p>" & vbLf & "</body>" & vbLf & "</html>"

    Private Sub Open()
        StartWith()
        main.MailBody.Text = Page
        ' HighlightIns runs after the text is set and fills cssstyles from the head, after a
        ' leading "Style Names" entry.
        main.HighlightIns()
    End Sub

    Private Function StyleNames() As String()
        Return main.cssstyles.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub TheStyleNamesComeFromTheHeadAndNewStyleWritesTheBlockBack()
        Open()
        Assert.Equal({"Style Names", ".title"}, StyleNames())

        ' Places a zero-length caret at the p tag before GetSelectedTag reads it.
        main.MailBody.Select(main.MailBody.Text.IndexOf("<p"), 0)
        main.GetSelectedTag()
        ' The handler is queued before the click that opens the dialog.
        Answer.NextWindow(Of StyleDialog)(Sub(d)
                                              d.StyleName.Text = ".promo"
                                              d.BackgroundColor.Text = "yellow"
                                              d.OK_Button.PerformClick()
                                          End Sub)
        main.NewStyleToolStripMenuItem.PerformClick()
        Assert.Contains("        .promo {" & vbLf & "            background-color: yellow;" & vbLf & "        }", main.MailBody.Text)
        ' The existing .title rule must survive the rewrite.
        Assert.Contains("        .title {" & vbLf & "            color: red;", main.MailBody.Text)
        Assert.Equal({"Style Names", ".title", ".promo"}, StyleNames())
    End Sub

    <Fact>
    Public Sub ModifyApplyAndRemoveAStyle()
        Open()
        ' Index 1 is .title, because index 0 is the header entry.
        main.cssstyles.SelectedIndex = 1
        Answer.NextWindow(Of StyleDialog)(Sub(d)
                                              d.BackgroundColor.Text = "white"
                                              d.OK_Button.PerformClick()
                                          End Sub)
        main.ModifyStyleToolStripMenuItem.PerformClick()
        ' The new property is appended after the rule's existing color line.
        Assert.Contains(".title {" & vbLf & "            color: red;" & vbLf & "            background-color: white;" & vbLf & "        }", main.MailBody.Text)

        main.cssstyles.SelectedIndex = 1
        ' Selects the five characters of "Hello". Applying wraps them in a span whose class is the
        ' style name without its dot.
        main.MailBody.Select(main.MailBody.Text.IndexOf("Hello"), 5)
        main.ApplyStyleToolStripMenuItem.PerformClick()
        Assert.Contains("<p id=""para1""><span id=""label1"" class=""title"">Hello</span></p>", main.MailBody.Text)

        main.cssstyles.SelectedIndex = 1
        ' Removing deletes both the rule and its list entry, leaving only the header.
        main.RemoveStyleToolStripMenuItem.PerformClick()
        Assert.DoesNotContain(".title {", main.MailBody.Text)
        Assert.Equal({"Style Names"}, StyleNames())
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
        ' "200%" maps to a ZoomFactor of 2.0.
        Assert.Equal(2.0F, main.MailBody.ZoomFactor)

        main.HorizontalToolStripMenuItem.PerformClick()
        Assert.Equal(Orientation.Horizontal, main.SplitContainer6.Orientation)
        ' Starting from horizontal, the split button yields vertical.
        main.btnSplitView.PerformButtonClick()
        Assert.Equal(Orientation.Vertical, main.SplitContainer6.Orientation)
        main.TextOnlyToolStripMenuItem.PerformClick()
        Assert.True(main.SplitContainer6.Panel2Collapsed)
        main.DesignBoxToolStripMenuItem.PerformClick()
        Assert.True(main.SplitContainer6.Panel1Collapsed)

        Dim about As String() = Nothing
        ' The handler copies the captions before closing, so they can be checked after the click
        ' returns.
        Answer.NextWindow(Of AboutBox1)(Sub(d)
                                            about = {d.Text, d.LabelCompanyName.Text}
                                            d.OKButton.PerformClick()
                                        End Sub)
        main.AboutToolStripMenuItem.PerformClick()
        Assert.Equal({"About caldaRel Mailer", "caldaRel"}, about)
    End Sub
End Class
