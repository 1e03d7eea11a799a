' Colours the HTML source in the MailBody rich text box and manages the CSS rules kept in the
' head's style tags. HighlightIns makes one pass per kind of tag, finding markers with IndexOf or
' Find and recolouring the selected range. Because each pass overwrites the colour of what it
' selects, the order of the passes decides the final colours. It ends with SetStyleTag, which
' colours the first style block, refills the cssstyles list and resets it to its header entry. The
' style handlers read the rule blocks through tgcon, edit one rule in a StyleDialog and write the
' block back with SaveCss. SaveCss rewrites the tag text, recolours it and reloads WebBrowser1
' from iVes.SetMailTextField.
Imports iVesCmpgnMngr
Imports HtmlTagSet

Partial Public Class mailallclients
    Inherits Form

    ''' <summary>
    ''' Every pass moves MailBody's selection. The caret saved here is put back at the end. Only
    ''' SelectionStart is restored, not the selection length.
    ''' </summary>
    Public Sub HighlightIns()
        Dim ix As Integer = 0
        Dim tmpix As Integer = 0
        Dim rb As RichTextBox = Me.MailBody
        Dim selectstart As Integer = MailBody.SelectionStart

        ' Everything starts blue, so any character that no later pass claims, such as closing tags
        ' not handled below, keeps this colour.
        rb.SelectAll()
        rb.SelectionColor = Color.Blue
        Do
            ix = rb.Text.IndexOf("<input", tmpix)
            If ix > -1 Then
                ' The end is one past the tag's ">", written "/>" or not. Example: "<input a/>"
                ' at 10 has ">" at 19, giving tmpix 20 and a selection of 10 characters.
                tmpix = rb.Text.IndexOf(">", ix) + 1
                If tmpix > 0 Then
                    rb.Select(ix, tmpix - ix)
                    rb.SelectionColor = Color.BlueViolet
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        ' Each pass resets tmpix and scans the whole text again from the start.
        tmpix = 0
        Do
            ix = rb.Text.IndexOf("<textarea", tmpix)
            If ix > -1 Then
                tmpix = rb.Text.IndexOf(">", ix) + 1
                If tmpix > 0 Then
                    rb.Select(ix, tmpix - ix)
                    rb.SelectionColor = Color.BlueViolet
                    ' ix is reused for the closing tag. When a "<textarea" has no "</textarea>"
                    ' after it, ix becomes -1 and the Loop Until ends the pass, even if more
                    ' textareas follow.
                    ix = rb.Text.IndexOf("</textarea>", tmpix + 1)
                    If ix > -1 Then
                        rb.Select(ix, "</textarea>".Length)
                        rb.SelectionColor = Color.BlueViolet
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        tmpix = 0
        Do
            ix = rb.Text.IndexOf("<select", tmpix)
            If ix > -1 Then
                tmpix = rb.Text.IndexOf(">", ix) + 1
                If tmpix > 0 Then
                    rb.Select(ix, tmpix - ix)
                    rb.SelectionColor = Color.BlueViolet
                    ix = rb.Text.IndexOf("</select>", tmpix + 1)
                    If ix > -1 Then
                        rb.Select(ix, "</select>".Length)
                        rb.SelectionColor = Color.BlueViolet
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        tmpix = 0
        Do
            ' The pattern "<a" also matches any tag whose name starts with "a", because IndexOf
            ' only compares the prefix.
            ix = rb.Text.IndexOf("<a", tmpix)
            If ix > -1 Then
                tmpix = rb.Text.IndexOf(">", ix) + 1
                If tmpix > 0 Then
                    rb.Select(ix, tmpix - ix)
                    rb.SelectionColor = Color.DarkViolet
                End If
                ' The closing search starts one past the ">". As with textarea, a link with no
                ' "</a>" after it ends this pass.
                ix = rb.Text.IndexOf("</a>", tmpix + 1)
                If ix > 0 Then
                    rb.Select(ix, "</a>".Length)
                    rb.SelectionColor = Color.DarkViolet
                End If
            End If
        Loop Until (ix < 0)

        tmpix = 0
        Do
            ix = rb.Text.IndexOf("<br", tmpix)
            If ix > -1 Then
                ' Adding 2 and then subtracting 1 in the selection keeps the ">" inside the range.
                ' Example: "<br>" at 5 has ">" at 8, so tmpix is 10 and 10-1-5 gives a 4-character
                ' selection. The next search starts at 10. The test against 1 means a ">" was
                ' found.
                tmpix = rb.Text.IndexOf(">", ix) + 2
                If tmpix > 1 Then
                    rb.Select(ix, tmpix - 1 - ix)
                    rb.SelectionColor = Color.PowderBlue
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        tmpix = 0
        Do
            ix = rb.Text.IndexOf("<hr", tmpix)
            If ix > -1 Then
                ' Uses the same +2/-1 arithmetic as the "<br" pass, so the whole "<hr ...>" tag,
                ' including its ">", is coloured.
                tmpix = rb.Text.IndexOf(">", ix) + 2
                If tmpix > 1 Then
                    rb.Select(ix, tmpix - 1 - ix)
                    rb.SelectionColor = Color.MediumTurquoise
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        tmpix = 0
        Do
            ix = rb.Text.IndexOf("<div", tmpix)
            If ix > -1 Then
                tmpix = rb.Text.IndexOf(">", ix) + 1
                If tmpix > 0 Then
                    ' The length tmpix-1-ix stops before the ">". Example: "<div>" at 0 has ">" at
                    ' 4, so tmpix is 5 and the selection is the 4 characters "<div". The ">" keeps
                    ' its earlier colour.
                    rb.Select(ix, tmpix - 1 - ix)
                    rb.SelectionColor = Color.Brown
                    ix = rb.Text.IndexOf("</div>", tmpix)
                    If ix > -1 Then
                        rb.Select(ix, "</div>".Length)
                        rb.SelectionColor = Color.Brown
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        tmpix = 0
        Do
            ' The search starts at tmpix+1, and only an index above 0 counts as a hit, so a
            ' "<span" at the very start of the text is not coloured.
            ix = rb.Text.IndexOf("<span", tmpix + 1)
            If ix > 0 Then
                tmpix = rb.Text.IndexOf(">", ix) + 1
                If tmpix > 0 Then
                    rb.Select(ix, tmpix - ix)
                    rb.SelectionColor = Color.RosyBrown
                    ix = rb.Text.IndexOf("</span>", tmpix)
                    If ix > -1 Then
                        rb.Select(ix, "</span>".Length)
                        rb.SelectionColor = Color.RosyBrown
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        tmpix = 0
        Do
            ' This selects the text from after each ">" up to the next "<". Only runs longer than
            ' one character after trimming turn black. Runs starting with "[" are left for the
            ' placeholder pass. The loop ends when no ">" or "<" follows.
            ix = rb.Text.IndexOf(">", tmpix)
            If ix > 0 Then
                ix = ix + 1
                tmpix = rb.Text.IndexOf("<", ix)
                If tmpix > 0 Then
                    rb.Select(ix, tmpix - ix)
                    ' The run is trimmed before testing, so whitespace alone between two tags
                    ' never counts as text.
                    Dim tmp As String = Trim(rb.SelectedText)
                    If tmp.Length > 1 Then
                        If Not (tmp.StartsWith("<") Or tmp.StartsWith("[") Or tmp.StartsWith("<script")) Then
                            rb.SelectionColor = Color.Black
                        End If
                    End If
                End If
            End If
        Loop Until (ix < 0 Or tmpix < 0)

        'HilightScriptTags
        tmpix = 0
        Do
            ' Like the span pass, this skips a match at index 0. tmpix becomes two past the script
            ' tag's ">", which is where the body colouring below begins.
            ix = rb.Text.IndexOf("<script", tmpix + 1)
            If ix > 0 Then
                tmpix = rb.Text.IndexOf(">", ix) + 2
                If tmpix > 0 Then
                    rb.Select(ix, tmpix - 1 - ix)
                    rb.SelectionColor = Color.Chocolate
                End If
                Dim ix1 As Integer = ix

                ' The body runs from tmpix to the "</script>" that follows. It is coloured dark
                ' blue before the keyword, function and string passes recolour parts of it.
                ix = rb.Text.IndexOf("</script>", tmpix + 1)
                rb.Select(tmpix, ix - tmpix)
                rb.SelectionColor = Color.DarkBlue
                Dim tmp1 As Integer = 0
                If ix > 0 Then
                    Dim findix As Integer = 0
                    ' scriptstart keeps the body start for the keyword passes. Later, the
                    ' string-literal pass reuses it as its cursor.
                    Dim scriptstart As Integer = tmpix
                    Do
                        ' The three-argument IndexOf limits the search to the body, between tmpix
                        ' and the closing tag. Nine characters are coloured, which is "function"
                        ' plus the character after it.
                        findix = rb.Text.IndexOf("function", tmpix, ix - tmpix)
                        If findix > -1 Then
                            rb.Select(findix, 9)
                            rb.SelectionColor = Color.Blue
                            Dim findbrace As Integer = 0
                            Dim findend As Integer
                            Dim tmpstrix As Integer
                            Do
                                ' The search for "{" is also limited to the body. Each brace found
                                ' sends the inner loop looking for the "}" that follows.
                                findbrace = rb.Text.IndexOf("{", tmpix, ix - tmpix)
                                If findbrace > 0 Then
                                    tmpstrix = 0
                                    tmp1 = findbrace + 1
                                    findend = 0
                                    Do
                                        ' Chr(125) is the closing curly brace. Find searches for
                                        ' it from just after the "{" up to the closing script tag,
                                        ' and returns -1 when there is none.
                                        findend = rb.Find(Chr(125), tmp1, ix, RichTextBoxFinds.NoHighlight)
                                        If findend = -1 Then Exit Do
                                        ' Mid is 1-based, so starting at tmp1 (findbrace+1) takes
                                        ' the text from the "{" itself up to the "}". The IndexOf
                                        ' below starts at 1, past that first brace.
                                        Dim tmp5 As String = Mid(rb.Text, tmp1, ((findend + 2) - findbrace))
                                        ' When the span holds further "{", the loop repeats with
                                        ' the same "}", and tmpstrix steps past one inner brace
                                        ' per turn until none remain. Then the text between the
                                        ' outer "{" and that first "}" is coloured.
                                        tmpstrix = tmp5.IndexOf("{", tmpstrix + 1)
                                        If tmpstrix = -1 Then
                                            'find first close curly brace
                                            rb.Select(findbrace + 1, findend - (findbrace + 1))
                                            rb.SelectionColor = Color.DarkBlue
                                            ' Moving tmpix past the "}" makes the next brace
                                            ' search start after the block just coloured.
                                            tmpix = findend + 2
                                            Exit Do
                                        End If
                                    Loop Until tmpstrix < 0
                                    If findend < 0 Then Exit Do
                                End If
                            Loop While (findbrace >= 0 And ix > tmpix)
                            tmpix = findix + 2
                        End If
                    Loop Until (findix < 0 And tmpix < ix)

                    rb.Select(ix, "</script>".Length)
                    rb.SelectionColor = Color.Chocolate
                    ' Every keyword pass below restarts at the script body start and stops at the
                    ' closing tag index ix.
                    tmpix = scriptstart
                    ' Find with MatchCase and WholeWord colours only exact, separate words. For
                    ' example, "if" is coloured as a word but not inside "modify".
                    Dim ar1() As String = {"var", "window", "location", "alert", "if", "prompt", "document", "history", "screen", "navigator", "Number"}
                    Dim tmp As Integer
                    Dim y As Integer
                    For y = 0 To UBound(ar1)
                        tmp = tmpix
                        Do
                            tmp = rb.Find(ar1(y), tmp, ix, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.NoHighlight Or RichTextBoxFinds.WholeWord)
                            If tmp > -1 Then
                                rb.Select(tmp, ar1(y).Length)
                                rb.SelectionColor = Color.Blue
                                ' Stepping past the match keeps Find from returning the same index
                                ' forever. The loop ends when Find returns -1.
                                tmp = tmp + ar1(y).Length
                            End If
                        Loop Until (tmp < 0)
                    Next

                    ' These member names are coloured dark cyan with the same whole-word,
                    ' case-sensitive search as the keyword list.
                    Dim ar2() As String = {"open", "getElementById", "getElementByTagName", "getElementByName", "external", "length", "style", "cookie", "title", "URL", "innerHTML"}
                    Dim y1 As Integer
                    Dim tmp2 As Integer
                    For y1 = 0 To UBound(ar2)
                        tmp2 = tmpix
                        Do
                            tmp2 = rb.Find(ar2(y1), tmp2, ix, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.NoHighlight Or RichTextBoxFinds.WholeWord)
                            If tmp2 > -1 Then
                                rb.Select(tmp2, ar2(y1).Length)
                                rb.SelectionColor = Color.DarkCyan
                                tmp2 = tmp2 + ar2(y1).Length
                            End If
                        Loop Until (tmp2 < 0)
                    Next
                    Dim selstart As Integer
                    selstart = 0
                    Do
                        ' Double quotes are paired in order inside the script body, and only the
                        ' text between them is coloured. Example: quotes at 50 and 53 select 51
                        ' with length 53-1-50 = 2. The count ix-scriptstart keeps each search from
                        ' going past the closing tag.
                        selstart = rb.Text.IndexOf(Chr(34), scriptstart + 1, ix - scriptstart)
                        If selstart > 0 Then
                            scriptstart = rb.Text.IndexOf(Chr(34), selstart + 1)
                            If scriptstart > -1 Then
                                rb.Select(selstart + 1, scriptstart - 1 - selstart)
                                rb.SelectionColor = Color.DarkMagenta
                            Else
                                Exit Do
                            End If
                        End If

                    Loop Until (selstart < 0)
                End If

            End If

        Loop Until (ix < 0)


        tmpix = 0
        Do
            ix = rb.Text.IndexOf("<img", tmpix)
            If ix > -1 Then
                ' An image tag is taken to end at "/>", and the +2 includes both characters.
                ' Example: "<img a/>" at 0 has "/>" at 6, which gives an 8-character selection. An
                ' img without "/>" after it ends this pass.
                tmpix = rb.Text.IndexOf("/>", ix)
                If tmpix > -1 Then
                    rb.Select(ix, tmpix + 2 - ix)
                    rb.SelectionColor = Color.Green
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        Dim atribar() As String = {"onmouseover=", "onmouseout=", "onmousedown=", "onmouseup=", "onclick="}
        Dim z As Integer
        Dim tmp3 As Integer
        For z = 0 To UBound(atribar)
            tmpix = 0
            Do
                ' Event attribute names are matched case-sensitively anywhere in the text, not
                ' only inside tags. Each hit moves tmpix past it.
                tmp3 = rb.Find(atribar(z), tmpix, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.NoHighlight)
                If tmp3 > -1 Then
                    rb.Select(tmp3, atribar(z).Length)
                    rb.SelectionColor = Color.Purple
                    tmpix = tmp3 + atribar(z).Length
                End If
            Loop Until (tmp3 < 0)
        Next
        ' These attribute names turn red only from "<body" onward. The test against 0 means a text
        ' without "<body" skips this pass for every name.
        Dim ar() As String = {"id=", "class=", "align=", "valign=", "width=", "height=", "border=", "src=", "alt=", "name=", "cellpadding=", "cellspacing=", "title=", "style=", "href=", "value=", "type=", "checked="}
        Dim x As Integer
        Dim tmp4 As Integer

        For x = 0 To UBound(ar)
            tmpix = rb.Text.IndexOf("<body")
            If tmpix > 0 Then
                Do
                    tmp4 = rb.Find(ar(x), tmpix, RichTextBoxFinds.NoHighlight Or RichTextBoxFinds.MatchCase)
                    If tmp4 > -1 Then
                        rb.Select(tmp4, ar(x).Length)
                        rb.SelectionColor = Color.Red
                        tmpix = tmp4 + ar(x).Length
                    End If
                Loop Until (tmp4 < 0)
            End If
        Next


        ' Quoted values after "<body" are paired in order and their insides coloured. If there is
        ' no "<body", sloc is -1 and the pairing starts at the beginning of the text.
        Dim sloc As Integer = rb.Text.IndexOf("<body")
        Dim selstart1 As Integer
        selstart1 = 0
        Do
            selstart1 = rb.Text.IndexOf(Chr(34), sloc + 1)
            If selstart1 > 0 Then
                sloc = rb.Text.IndexOf(Chr(34), selstart1 + 1)
                If sloc > -1 Then
                    rb.Select(selstart1 + 1, sloc - 1 - selstart1)
                    rb.SelectionColor = Color.DarkOliveGreen
                Else
                    Exit Do
                End If
            End If

        Loop Until (selstart1 < 0)

        sloc = rb.Text.IndexOf("<body")
        Do
            selstart1 = rb.Text.IndexOf(Chr(34), sloc + 1)
            If selstart1 > 0 Then
                sloc = rb.Text.IndexOf(Chr(34), selstart1 + 1)
                If sloc > -1 Then
                    rb.Select(selstart1 + 1, sloc - 1 - selstart1)
                    rb.SelectionColor = Color.DarkOliveGreen
                Else
                    Exit Do
                End If
            End If

        Loop Until (selstart1 < 0)

        ' The inside of each "[...]" placeholder turns black, and the brackets keep their earlier
        ' colour. Example: "[Name]" at 10 has "]" at 15, so tmpix is 16 and the selection is 11
        ' with length 16-2-10 = 4, which is "Name". This runs late, so it overrides attribute and
        ' value colours.
        tmpix = 0
        Do
            ix = rb.Text.IndexOf("[", tmpix)
            If ix > -1 Then
                tmpix = rb.Text.IndexOf("]", ix) + 1
                If tmpix > 0 Then
                    rb.Select(ix + 1, tmpix - 2 - ix)
                    rb.SelectionColor = Color.Black
                Else
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)
        ' Running last lets the style block colours win over the earlier passes. It also moves the
        ' caret, which the next line then resets.
        SetStyleTag()

        MailBody.SelectionStart = selectstart

    End Sub


    Public Sub FixJavaText()

        Dim tmpix1 As Integer = 0

    End Sub


    ''' <summary>
    ''' Shows both panels stacked horizontally and unchecks the vertical menu item. Both view
    ''' controls get the vertical-tile image.
    ''' </summary>
    Private Sub HorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalToolStripMenuItem.Click
        SplitContainer6.Panel1Collapsed = False
        SplitContainer6.Panel2Collapsed = False
        SplitContainer6.Orientation = Orientation.Horizontal
        VerticalToolStripMenuItem.Checked = False
        SplitViewsToolStripMenuItem.Image = My.Resources.application_tile_vertical
        btnSplitView.Image = My.Resources.application_tile_vertical

    End Sub

    ''' <summary>
    ''' Shows both panels side by side and gives both view controls the horizontal-tile image.
    ''' </summary>
    Private Sub VerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalToolStripMenuItem.Click
        SplitContainer6.Panel1Collapsed = False
        SplitContainer6.Panel2Collapsed = False
        SplitContainer6.Orientation = Orientation.Vertical
        HorizontalLineToolStripMenuItem.Checked = False
        SplitViewsToolStripMenuItem.Image = My.Resources.application_tile_horizontal
        btnSplitView.Image = My.Resources.application_tile_horizontal
    End Sub

    ''' <summary>
    ''' The split button toggles between the two layouts, and VerticalToolStripMenuItem.Checked
    ''' holds the current one. Checked switches to horizontal, and unchecked switches to vertical
    ''' and sets the check.
    ''' </summary>
    Private Sub btnSplitView_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitView.ButtonClick
        SplitContainer6.Panel1Collapsed = False
        SplitContainer6.Panel2Collapsed = False
        If VerticalToolStripMenuItem.Checked Then
            VerticalToolStripMenuItem.Checked = False
            SplitContainer6.Orientation = Orientation.Horizontal
            SplitViewsToolStripMenuItem.Image = My.Resources.application_tile_vertical
            btnSplitView.Image = My.Resources.application_tile_vertical
            HorizontalLineToolStripMenuItem.Checked = True
        Else
            SplitContainer6.Orientation = Orientation.Vertical
            HorizontalLineToolStripMenuItem.Checked = False
            VerticalToolStripMenuItem.Checked = True
            SplitViewsToolStripMenuItem.Image = My.Resources.application_tile_horizontal
            btnSplitView.Image = My.Resources.application_tile_horizontal
        End If
    End Sub

    Private Sub AboutMailCenterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMailCenterToolStripMenuItem.Click, AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Collapsing Panel1 leaves only Panel2 of SplitContainer6 visible. TextOnly below does the
    ''' reverse.
    ''' </summary>
    Private Sub DesignBoxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignBoxToolStripMenuItem.Click
        SplitContainer6.Panel2Collapsed = False
        SplitContainer6.Panel1Collapsed = True

    End Sub

    Private Sub TextOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOnlyToolStripMenuItem.Click
        SplitContainer6.Panel2Collapsed = True
        SplitContainer6.Panel1Collapsed = False

    End Sub

    Private Sub RemoveHyperlinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveHyperlinkToolStripMenuItem.Click, RemoveHyperlinkToolStripMenuItem1.Click

        If _MailHTML = True Then
            ' This runs only for HTML mail. It works on the element text that GetFullTag returns
            ' for the current selection, and acts only if that text is a whole "<a ...>...</a>"
            ' element.
            Dim tmpfulltag As String = GetFullTag(MailBody.SelectedText)

            If tmpfulltag.StartsWith("<a") And tmpfulltag.EndsWith("</a>") Then

                Dim Strip As String = Nothing
                ' The opening tag is everything through the first ">". Example: for "<a
                ' href="x">Go</a>", strr is 12, tmpstra is the 12-character opening tag and Strip
                ' ends as "Go".
                Dim strr As Integer = tmpfulltag.IndexOf(">") + 1
                Dim tmpstra As String = Mid(tmpfulltag, 1, strr)
                ' With Start 1 and Count 1, Replace removes only the first copy of the opening
                ' tag. Every "</a>" is removed on the next line.
                Strip = Replace(tmpfulltag, tmpstra, "", 1, 1)
                Strip = Replace(Strip, "</a>", "")
                ' The replacement is done inside the selected text. If the selection does not
                ' contain the full element, nothing is changed. The preview is then rebuilt from
                ' the edited text.
                MailBody.SelectedText = MailBody.SelectedText.Replace(tmpfulltag, Strip)
                SelectTag(Strip)

                WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)

            End If
        End If


    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A style is opened only when some text is selected.
        If MailBody.SelectionLength > 0 Then
            OpenStyle(MailBody.SelectedText)
        End If

    End Sub
    ''' <summary>
    ''' Colours only the first style tag that has a closing "&lt;/style&gt;", because of the Exit Do
    ''' after it. The opening tag is orange, the contents orange-red and each rule body between
    ''' braces saddle brown. A "&lt;style" at index 0 is skipped, because the search starts at 1 and
    ''' needs an index above 0.
    ''' </summary>
    Public Sub SetStyleTag()
        If MailBody.TextLength = 0 Then Exit Sub
        Dim ix1 As Integer = 0
        Dim ix As Integer
        Dim getstartstyle As Integer = 0

        Do
            ix = MailBody.Text.IndexOf("<style", ix1 + 1)
            If ix > 0 Then
                getstartstyle = ix
                ' As in the br pass, ix1 lands two past the ">". The selection ix1-1-ix covers the
                ' tag through its ">", and the contents colouring starts at ix1.
                ix1 = MailBody.Text.IndexOf(">", ix) + 2
                If ix1 > 0 Then
                    MailBody.Select(ix, ix1 - 1 - ix)
                    MailBody.SelectionColor = Color.Orange
                End If
                Dim ix2 As Integer = ix
                ix = MailBody.Text.IndexOf("</style>", ix1 + 1)
                If ix > 0 Then
                    MailBody.Select(ix1, ix - ix1)
                    MailBody.SelectionColor = Color.OrangeRed

                    Dim tmpixStart As Integer = ix1
                    Dim tmpix As Integer = 0

                    Do
                        ' The brace search is limited to the contents, from just after the last
                        ' "}" up to "</style>". Each "{" is paired with the first "}" after it.
                        tmpix = MailBody.Text.IndexOf("{", tmpixStart + 1, ix - tmpixStart)

                        If tmpix > 0 Then
                            'find first close brace after open
                            tmpixStart = MailBody.Text.IndexOf("}", tmpix + 1)

                            If tmpixStart > -1 Then
                                MailBody.Select(tmpix + 1, tmpixStart - 1 - tmpix)
                                MailBody.SelectionColor = Color.SaddleBrown
                            Else
                                Exit Do
                            End If

                        End If

                    Loop Until (tmpix < 0)
                    MailBody.Select(ix, 9)
                    MailBody.SelectionColor = Color.Orange
                    Exit Do
                End If
            End If
        Loop Until (ix < 0)

        ' The name list is refilled from the head's style blocks. The caret goes to the style tag,
        ' or to 0 when there is none, so GetSelectedTag works from there.
        LoadCssNames()
        MailBody.SelectionStart = getstartstyle


        GetSelectedTag()

        ' Index 0 is the "Style Names" header that LoadCssNames adds. For that index,
        ' cssstyles_SelectedIndexChanged disables the modify, remove and apply items.
        cssstyles.SelectedIndex = 0
    End Sub

    Private Sub NewStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewStyleToolStripMenuItem.Click
        If IsMailBodyHtml() = False Then Exit Sub
        Dim css As HtmlTagSet.CssStyleName = New HtmlTagSet.CssStyleName()
        Dim sytleform As StyleDialog = New StyleDialog(css)
        Dim results As DialogResult
        Dim preselectstring As String = MailBody.SelectedText
        ' When the selection is not a whole tag and the preview has a document, the tag of the
        ' current element is selected first, and that text is used instead.
        If Not (preselectstring.StartsWith("<") And preselectstring.EndsWith(">")) Then
            If Not WebBrowser1.Document Is Nothing Then
                FindCurrentTag(_CurrentElement)
                preselectstring = MailBody.SelectedText
            End If


        End If


        Dim prestyle As Boolean = GetCssStyleFromTag(preselectstring)

        ' When GetCssStyleFromTag returns False for the tag, the tag's first "id" value is offered
        ' as a style name in the dialog.
        If prestyle = False Then
            Dim tmptag As HtmlTagSet.HTMLTag = New HtmlTagSet.TagControls().loadTagProperty(preselectstring)

            For Each property1 As TagProperty In tmptag.Property
                If property1.Name = "id" Then
                    sytleform.StyleName.Items.Add(property1.Value)
                    Exit For
                End If
            Next
        End If

        results = sytleform.ShowDialog()
            If (results <> System.Windows.Forms.DialogResult.OK) Then
                Exit Sub
            End If
            Dim found As Boolean = False
            Dim tmpcss As HtmlTagSet.CssStyleName = sytleform.cStyleName
            Dim stylename As String = sytleform.StyleName.Text
            ' The dialog's edited rule (cStyleName) is written under the name typed in StyleName.
            ' The head's style blocks are listed in the order SaveCss counts them.
            Dim tag As Collections.Generic.List(Of HtmlTagSet.StyleBlock) = tgcon.GetStyleTag(GetHeadTag)

            If Not tag Is Nothing Then
            Dim i As Integer
            Dim j As Integer
            ' In each block, the first rule whose name matches is replaced and that block is saved
            ' with its index. Exit For leaves only the inner loop, so later blocks with the same
            ' name are also updated.
            For i = 0 To tag.Count - 1
                For j = 0 To tag(i).StyleNames.Count - 1
                    If tag(i).StyleNames(j).Name = stylename Then
                    tag(i).StyleNames(j) = tmpcss
                    SaveCss(tag(i), i)
                    found = True
                    Exit For
                End If
                Next
            Next
            ' A new name is appended to the first block.
            If found = False Then
                tag(0).StyleNames.Add(tmpcss)
                SaveCss(tag(0))
            End If

        Else
            ' When the head has no style blocks, a new text/css block holding only this rule is
            ' built. SaveCss inserts it before "</head>".
            Dim tmptag As HtmlTagSet.StyleBlock = New HtmlTagSet.StyleBlock()
            tmptag.type = "text/css"
            tmptag.StyleNames = New Collections.Generic.List(Of HtmlTagSet.CssStyleName)
            tmptag.StyleNames.Add(tmpcss)
            SaveCss(tmptag)
        End If
    End Sub

    ''' <summary>
    ''' Item 0 is always the "Style Names" header. Every rule name from every block follows in
    ''' document order, so the list stays in step with the order that GetStyleTag returns.
    ''' </summary>
    Public Sub LoadCssNames()
        Dim tag As Collections.Generic.List(Of HtmlTagSet.StyleBlock) = tgcon.GetStyleTag(GetHeadTag)
        cssstyles.Items.Clear()
        cssstyles.Items.Add("Style Names")
        If Not tag Is Nothing Then
            For Each style As HtmlTagSet.StyleBlock In tag
                For Each css As HtmlTagSet.CssStyleName In style.StyleNames

                    cssstyles.Items.Add(css.Name)
                Next
            Next

        End If

    End Sub



    ''' <summary>
    ''' Keeps only names starting with ".", which are class selectors. When the head has no style
    ''' blocks, the result is an empty list, not Nothing.
    ''' </summary>
    Public Function GetCssClass() As Collections.Generic.List(Of HtmlTagSet.CssStyleName)
        Dim tag As Collections.Generic.List(Of HtmlTagSet.StyleBlock) = tgcon.GetStyleTag(GetHeadTag)

        GetCssClass = New Collections.Generic.List(Of HtmlTagSet.CssStyleName)
        If Not tag Is Nothing Then
            For Each style As HtmlTagSet.StyleBlock In tag
                For Each css As HtmlTagSet.CssStyleName In style.StyleNames
                    If css.Name.StartsWith(".") Then

                        GetCssClass.Add(css)
                    End If
                Next
            Next
        End If

    End Function



    Public Sub RemoveStyle(ByVal stylname As String)
        ' This takes the first rule of that name, the name first on its line before "{". It
        ' deletes from the start of that line through the character after the next "}".
        Dim rule As Match = Regex.Match(MailBody.Text, "^[ \t]*" & Regex.Escape(stylname) & "\s*\{", RegexOptions.Multiline)
        Dim ix1 As Integer = If(rule.Success, rule.Index + rule.Value.IndexOf(stylname), -1)
        If ix1 > -1 Then
            MailBody.SelectionStart = ix1
            ' The caret was just set to the rule name, so this gives the start of the rule's line,
            ' which includes any leading indent.
            Dim selstart1 As Integer = MailBody.GetFirstCharIndexOfCurrentLine
            Dim ix2 As Integer
            ix2 = MailBody.Text.IndexOf("}", ix1)
            If ix2 > -1 Then
                MailBody.Select(selstart1, ix2 + 2 - selstart1)
                ' SetUndo runs before the deletion, while the text is still unchanged.
                SetUndo()
                MailBody.SelectedText = ""
                MailBody.SelectionStart = ix1
            End If

        End If
    End Sub

    Public Sub SaveCss(ByVal css As HtmlTagSet.StyleBlock, Optional ByVal block As Integer = 0)
        Dim tmpix1 As Integer = 0
        Dim ix As Integer = 0
        SetUndo()
        ' block counts the style tags from 0, in the order GetStyleTag lists them.
        ix = MailBody.Text.IndexOf("<style")
        ' The loop steps from the first "<style" to the block-th one after it. With block 0 the
        ' first tag is used.
        For n As Integer = 1 To block
            ix = MailBody.Text.IndexOf("<style", ix + 1)
        Next
        ' Found: the caret is put on the tag, and the selection that GetSelectedTag leaves is
        ' replaced with the text that BuildStyleTag builds for css. Not found: the tag is inserted
        ' before "</head>", and nothing is inserted if there is no "</head>".
        If ix > 0 Then
            MailBody.SelectionStart = ix
            GetSelectedTag()
            MailBody.SelectedText = tgcon.BuildStyleTag(css)
        Else
            'ad style tag 
            ix = MailBody.Text.IndexOf("</head>")
        If ix > -1 Then
                MailBody.SelectionStart = ix
                MailBody.SelectionLength = 0
            MailBody.SelectedText = tgcon.BuildStyleTag(css) & vbCrLf
        End If
        End If
        ' Recolours the style block and refreshes the preview, so the names list and WebBrowser1
        ' reflect the rewritten text.
        SetStyleTag()
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

    Private Sub btncssStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyStyleToolStripMenuItem.Click
        ' Index 0 is the header entry, so nothing is edited unless a real name is selected.
        If cssstyles.SelectedIndex > 0 Then
            Dim tag As Collections.Generic.List(Of HtmlTagSet.StyleBlock) = tgcon.GetStyleTag(GetHeadTag)
            For Each style As HtmlTagSet.StyleBlock In tag

                For i As Integer = 0 To style.StyleNames.Count - 1
                    ' Every rule whose name equals the selected text is opened in the dialog.
                    ' After OK, the edited rule replaces it in the block, and the block is saved
                    ' at its position in the list, which matches SaveCss's count of style tags.
                    If style.StyleNames(i).Name = cssstyles.Text Then
                        Dim sytleform As StyleDialog = New StyleDialog(style.StyleNames(i))
                        Dim results As DialogResult = sytleform.ShowDialog
                        If results = System.Windows.Forms.DialogResult.OK Then
                            style.StyleNames(i) = sytleform.cStyleName
                            SaveCss(style, tag.IndexOf(style))

                            SetStyleTag()
                        End If
                    End If
                Next

            Next

        End If
    End Sub

    Private Sub InlineStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InlineStyleToolStripMenuItem.Click
        ' The current element's tag is selected in MailBody before its text goes to OpenStyle.
        If Not WebBrowser1.Document Is Nothing Then
            FindCurrentTag(_CurrentElement)
            OpenStyle(MailBody.SelectedText)
        End If

    End Sub


    ''' <summary>
    ''' Splits the text at each "}" and drops the piece after the last one. Each piece is split at
    ''' "{": the name loses surrounding spaces and CR/LF, and tabs are removed; the text is what
    ''' follows "{". Example: "p { c:r }" &amp; vbCrLf &amp; ".x{a:b}" gives "p" with " c:r " and
    ''' ".x" with "a:b". Text with no "}" after its first character returns an empty list.
    ''' </summary>
    Public Function ListOfStyles(ByVal txt As String) As Collections.Generic.List(Of StyleAttribute)
        ListOfStyles = New Collections.Generic.List(Of StyleAttribute)
        If txt.IndexOf("}") > 0 Then

            Dim ar1() As String = Split(txt, "}")
            Dim i As Integer
            For i = 0 To UBound(ar1) - 1
                Dim ar() As String = Split(ar1(i), "{")
                Dim tmp As String = ar(0).Trim(Chr(32)).Trim(Chr(13)).Trim(Chr(10)).Trim(Chr(13)).Replace(Chr(9), "")
                ar(0) = tmp.Trim(Chr(32))
                Dim tmpStyle As StyleAttribute = New StyleAttribute()
                tmpStyle.Name = ar(0)
                tmpStyle.Text = ar(1)
                tmpStyle.Location = ""
                ListOfStyles.Add(tmpStyle)
            Next

        End If
    End Function

    Private Sub ApplyStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyStyleToolStripMenuItem.Click
        If cssstyles.SelectedIndex > 0 Then
            SetUndo()
            If MailBody.SelectedText.StartsWith("<") And MailBody.SelectedText.EndsWith(">") Then
                Dim tmptag As HtmlTagSet.HTMLTag = tgcon.loadTagProperty(MailBody.SelectedText)
                ' The class value is the list name with "#", "." and spaces trimmed from both
                ' ends, so ".note" becomes "note". A selection that is a whole tag gets its class
                ' property set, and the tag is rebuilt in place.
                tmptag.Property = tgcon.SetTagProperty(tmptag.Property, "class", cssstyles.Text.Trim(Chr(35), Chr(46), Chr(32)))
                Dim tmp As String = tgcon.BuildHtmlTagString(tmptag)
                MailBody.SelectedText = tmp
            Else
                ' Any other selection is wrapped in a span with a new id from GetIdName("label"),
                ' so "Hi" with ".note" becomes a span with class "note" around "Hi".
                MailBody.SelectedText = "<span id=" & Chr(34) & GetIdName("label") & Chr(34) & " class=" & Chr(34) & cssstyles.Text.Trim(Chr(35), Chr(46), Chr(32)) & Chr(34) & ">" & MailBody.SelectedText & "</span>"

            End If
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If

    End Sub

    Private Sub RemoveStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveStyleToolStripMenuItem.Click
        If cssstyles.SelectedIndex > 0 Then
            ' After the rule is removed from the text, the names list is refilled and the preview
            ' rebuilt. The remaining colours are not recalculated here.
            RemoveStyle(cssstyles.Text)
            LoadCssNames()
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If
    End Sub

    Private Sub cssstyles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cssstyles.SelectedIndexChanged
        If cssstyles.SelectedIndex > 0 Then
            ModifyStyleToolStripMenuItem.Enabled = True
            RemoveStyleToolStripMenuItem.Enabled = True
            ' Applying is only enabled for names starting with ".", which are class rules. Modify
            ' and remove are enabled for any real name.
            If cssstyles.Text.StartsWith(".") Then
                ApplyStyleToolStripMenuItem.Enabled = True
            End If
        Else
            ModifyStyleToolStripMenuItem.Enabled = False
            RemoveStyleToolStripMenuItem.Enabled = False
            ApplyStyleToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub btnWebPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rslt As MsgBoxResult
        ' An enabled save button is treated as unsaved changes. Cancel aborts, Yes saves first and
        ' No goes on without saving.
        If Me.btnSave.Enabled = True Then
            ' Splitting on Chr(92), the backslash, and reversing puts the last path part first.
            ' Example: a path ending "\m\a.htm" gives fname(0) = "a.htm".
            Dim fname() As String = _mailfile.Split(Chr(92))
            System.Array.Reverse(fname)
            rslt = MsgBox("Save changes to " & fname(0) & "?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "caldaRel Mailer")
            If rslt = MsgBoxResult.Cancel Then Exit Sub
            If rslt = MsgBoxResult.Yes Then
                saveMail()
            End If
        End If
        ' The mail file from disk is opened in an external Internet Explorer process, not in the
        ' built-in preview.
        System.Diagnostics.Process.Start("IExplore.exe", _mailfile)

    End Sub

    Private Sub SelectContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectContentsToolStripMenuItem.Click

    End Sub

End Class
