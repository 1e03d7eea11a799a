' Edits the HTML tags of a mail body held as text in the MailBody rich text box, and keeps a
' WebBrowser1 preview and the cssstyles list in step with it. GetSelectedTag grows the caret
' position to a whole tag, element or bracketed run, with SelfCloseTag for void tags, and sets
' which menu items are enabled. GetCssStyleFromTag and GetCssStyleFromElement then pick the
' cssstyles entry for that tag. The editing methods rewrite MailBody.SelectedText in place, so
' each needs the right selection before it is called. Several of them then rebuild the preview
' from MailBody.Text through iVes.SetMailTextField.
Imports HtmlTagSet
Imports iVesCmpgnMngr

Partial Public Class mailallclients
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' set icon to insert last
    ''' </summary>
    Public Sub SetLastInsert(ins As String)
        ' The string is stored even when no Case matches, and an unknown value leaves the button's
        ' current image in place.
        lastinsert = ins
        Select Case ins
            Case "img"
                btnInsertCode.Image = My.Resources.picture
            Case "table"
                btnInsertCode.Image = My.Resources.table
            Case "row"
                btnInsertCode.Image = My.Resources.page_white_text
            Case "col"
                btnInsertCode.Image = My.Resources.text_columns
            Case "hr"
                btnInsertCode.Image = My.Resources.text_horizontalrule
            Case "div"
                btnInsertCode.Image = My.Resources.selection
            Case "sel"
                btnInsertCode.Image = My.Resources.ui_combo_box
            Case "form"
                btnInsertCode.Image = My.Resources.blog
            Case "button"
                btnInsertCode.Image = My.Resources.switch
            Case "submit"
                btnInsertCode.Image = My.Resources.desktop
            Case "reset"
                btnInsertCode.Image = My.Resources.desktop_empty
            Case "radio"
                btnInsertCode.Image = My.Resources.bullet_add_2
            Case "text"
                btnInsertCode.Image = My.Resources.textfield
            Case "password"
                btnInsertCode.Image = My.Resources.ui_text_field_password
            Case "checkbox"
                btnInsertCode.Image = My.Resources.accept
            Case "hidden"
                btnInsertCode.Image = My.Resources.ui_text_field_hidden
            Case "textarea"
                btnInsertCode.Image = My.Resources.textfield_rename
            Case "span"
                btnInsertCode.Image = My.Resources.text_lowercase
        End Select

    End Sub

    ''' <summary>
    ''' Returns txt plus the first counter whose quoted form is not found in MailBody, so
    ''' ChangeColor can give each new span a distinct Label id. Every candidate is searched again
    ''' from the same start.
    ''' </summary>
    Public Function GetIdName(txt As String) As String
        Dim i As Integer = 0
        Dim idname As String = txt & i
        Dim exists As Boolean = False
        With Me.MailBody
            ' Numbering starts at 1, so the initial txt & 0 is never returned. The search starts
            ' after "<body", or at 0 when there is no body tag. For example, if "Label1" and
            ' "Label2" both occur as quoted values, case-sensitive, the result is "Label3".
            Do
                ' Reset for each candidate, so every number is checked over the same range of
                ' text.
                Dim position As Integer = .Text.IndexOf("<body")
                exists = False
                i += 1
                idname = txt & i
                Do
                    ' Find returns -1 when there is no match, which ends the inner loop. A match
                    ' at index 0 does not mark the name as taken.
                    ' The quotes bound the name, as ids are written; WholeWord takes only blanks as bounds under Mono.
                    position = .Find("""" & idname & """", position + 1, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.NoHighlight)
                    If position > 0 Then
                        exists = True
                        Exit Do
                    End If
                Loop While position >= 0
            Loop While exists
        End With

        Return idname
    End Function

    ''' <summary>
    ''' Does the same quoted, case-sensitive search as GetIdName's inner loop for one exact value,
    ''' with no numbering. It returns True on the first match found past index 0.
    ''' </summary>
    Public Function IdExist(txt As String) As Boolean
        Dim i As Integer = 0
        Dim exists As Boolean = False
        With Me.MailBody
            Dim position As Integer = .Text.IndexOf("<body")
            Do
                position = .Find("""" & txt & """", position + 1, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.NoHighlight)
                If position > 0 Then
                    exists = True
                    Exit Do
                End If
            Loop While position >= 0
        End With
        Return exists
    End Function

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SMTPSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each entry is read as "name:value" and compared by exact name, including any blank left over
    ''' from splitting a style string at ";". The first matching entry is rewritten as "name:
    ''' value", and if none matches, one entry is added. For example, {"font-size: 12px"} with color
    ''' and red gives {"font-size: 12px", "color: red"}.
    ''' </summary>
    Public Function SetStyleProperty(styl() As String, pname As String, pvalue As String) As String()
        Dim nameValue() As String
        Dim i As Integer
        Dim found As Boolean
        found = False
        For i = 0 To UBound(styl)
            nameValue = styl(i).Split(":")
            If nameValue(0) = pname Then
                nameValue(1) = pvalue
                styl(i) = nameValue(0) & ": " & nameValue(1)
                found = True
                Exit For
            End If
        Next

        If Not (found) Then
            ' A found entry is changed in the caller's own array, but ReDim Preserve makes a new,
            ' longer array here, so callers must use the return value.
            ReDim Preserve styl(UBound(styl) + 1)
            styl.SetValue(pname & ": " & pvalue, UBound(styl))
            found = False
        End If
        Return styl
    End Function


    ''' <summary>
    ''' tagname must include its leading "&lt;", as GetSelectedTag passes it. It is compared
    ''' case-insensitively with the void tag names. On a match with a later "&gt;", the tag is
    ''' selected, the style list and menus are updated, and True is returned. Any other name returns
    ''' False and leaves the selection as it was.
    ''' </summary>
    Public Function SelfCloseTag(tagname As String, start As Integer) As Boolean
        Dim retval As Boolean = False
        For Each stg As String In {"<img", "<br", "<hr", "<input", "<param", "<link", "<meta"}
            If tagname.ToLower = stg Then
                Dim lx As Integer = MailBody.Text.IndexOf(">", start)
                ' With no ">" after start, the name is not treated as void and the selection is
                ' left unchanged.
                If lx > 0 Then
                    ' start is one past the 0-based index of "<". The selection runs from "<"
                    ' through the tag's own ">", written "/>" or not. For example, "<br/>" at index
                    ' 10 gives start 11, lx 14 and Select(10, 5).
                    Me.MailBody.Select(start - 1, lx + 2 - (start))
                    ' When no class, id or tag-name entry matches, the style list falls back to
                    ' its first item and Apply Style is disabled.
                    If Not (GetCssStyleFromTag(Me.MailBody.SelectedText)) Then
                        Me.cssstyles.SelectedIndex = 0
                        Me.ApplyStyleToolStripMenuItem.Enabled = False
                    Else
                        Me.ApplyStyleToolStripMenuItem.Enabled = True
                    End If
                    Me.btnTagProperty.Enabled = True
                    Me.PropertyToolStripMenuItem.Enabled = True
                    Me.InlineStyleToolStripMenuItem.Enabled = True
                    retval = True

                    Exit For
                End If
            End If
        Next
        Return retval
    End Function

    ''' <summary>
    ''' Get tag if selected is within a tag.
    ''' </summary>
    Public Function GetSelectedTag() As String
        ' Clear the inner-text box on every call. Only the non-tag branch below fills it again.
        Me.SelectContentsToolStripMenuItem.Enabled = False
        Me.TagInnerText.Text = ""
        Me.TagInnerText.Enabled = False

        Dim tstart As Integer
        Dim tfin As Integer
        Dim lt As Integer
        tfin = MailBody.SelectionStart
        ' Looks for the next "<" at or after the caret. If only whitespace lies between the caret
        ' and that "<", the caret is treated as being on it.
        lt = MailBody.Text.IndexOf("<", tfin)
        If lt > tfin Then
            Dim testblank As String = MailBody.Text.Substring(tfin, lt - tfin)
            Dim strblank() As Char = {ChrW(10), ChrW(13), ChrW(13), ChrW(9), " "c}
            Dim triml As String = testblank.Trim(strblank)
            If triml.Length = 0 Then
                tfin = lt
            End If
        ElseIf lt < 0 Then
            ' With no "<" after the caret, this exit returns Nothing rather than the selected
            ' text, as does the exit for a closing tag below.
            Exit Function
        End If

        Dim cle As Integer = MailBody.Text.IndexOf("</", lt)
        ' This can only be equal when the caret sits on the "<", so a caret on a closing tag
        ' selects nothing.
        If cle = tfin Then
            Exit Function
        End If

        If lt = tfin Then
            ' lt becomes the 1-based index of "<", for Mid and for the start that SelfCloseTag
            ' expects. For example, "<td class=x>" at index 20 gives lt 21, tstart 32 and
            ' Mid(text, 21, 12), the whole opening tag.
            lt = lt + 1
            tstart = MailBody.Text.IndexOf(">", lt) + 1
            Dim spoint As String = Mid(MailBody.Text, lt, tstart - tfin)
            spoint = Replace(spoint, "/", "")
            Dim ar() As String
            If InStr(spoint, " ") > 0 Then
                ' ar(0) is the "<" plus the tag name, such as "<td", whether or not attributes
                ' follow.
                ar = spoint.Split(" ")
            Else
                ar = spoint.Split(">")
            End If

            If Not (SelfCloseTag(ar(0), lt)) Then
                Dim endSp As String = ar(0) & ">"
                endSp = Replace(endSp, "<", "</")
                Dim jk As Integer = 0
                Me.RowToolStripMenuItem.Enabled = False
                Me.ColumnToolStripMenuItem.Enabled = False
                Dim i As Integer = 0
                ' One before the end of the opening tag, so that a same-name tag right after it
                ' is found by the search from jk + 1.
                jk = tstart - 1
                Do
                    ' Each pass finds the next closing tag. Then the IndexOf below counts the
                    ' same-name openings between the last position and that close. i holds how
                    ' many nested openings still need a close of their own.
                    tfin = MailBody.Find(endSp, jk, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.NoHighlight)
                    If tfin = -1 Then
                        Exit Do
                    End If

                    Try
                        ' The count runs to tfin plus the name length, which covers the "</" of
                        ' the close but not its name. A range past the end of the text throws,
                        ' which is reported as an HTML error.
                        jk = Me.MailBody.Text.IndexOf(ar(0), jk + 1, (tfin + ar(0).Length) - jk)
                    Catch ex As Exception
                        statusmsg.Text = "html code error"
                        Exit Do
                    End Try

                    If jk = -1 Then
                        ' A nested opening was found before this close, so this close belongs to
                        ' that opening. It is used up and the search moves past it.
                        If i > 0 Then
                            i = i - 1
                            jk = tfin + 1
                            Continue Do
                        Else
                            ' lt - 1 is the 0-based index of "<". For example, an opening tag at
                            ' 20 with "</td>" at 40 gives Select(20, 25), which runs through the
                            ' closing ">".
                            Me.MailBody.Select(lt - 1, tfin + endSp.Length + 1 - (lt))
                            If Not (GetCssStyleFromTag(Me.MailBody.SelectedText)) Then
                                Me.cssstyles.SelectedIndex = 0
                                Me.ApplyStyleToolStripMenuItem.Enabled = False
                            Else
                                Me.ApplyStyleToolStripMenuItem.Enabled = True
                            End If
                            Me.btnTagProperty.Enabled = True
                            Me.PropertyToolStripMenuItem.Enabled = True
                            Me.InlineStyleToolStripMenuItem.Enabled = True
                            Me.SelectContentsToolStripMenuItem.Enabled = True
                            If spoint.StartsWith("<table") Then
                                Me.RowToolStripMenuItem.Enabled = True
                                Me.ColumnToolStripMenuItem.Enabled = True
                            End If
                            Exit Do
                        End If
                    Else
                        i = i + 1
                    End If
                Loop While jk >= 0
            End If
        Else
            ' When the caret is not on a tag, a "[" or "{" at the caret selects through the next
            ' "]" or "}". Otherwise the current selection is kept.
            tstart = MailBody.Text.IndexOf("[", tfin)
            If tstart = tfin Then
                Dim lk As Integer
                lk = MailBody.Text.IndexOf("]", tstart) + 1
                MailBody.Select(tstart, lk - tstart)
            Else
                tstart = MailBody.Text.IndexOf("{", tfin)
                If tstart = tfin Then
                    Dim lk As Integer
                    lk = MailBody.Text.IndexOf("}", tstart) + 1
                    MailBody.Select(tstart, lk - tstart)
                End If
            End If

            ' The selected text without its &nbsp; entities is shown for editing as the tag's
            ' inner text.
            Me.TagInnerText.Text = MailBody.SelectedText.Replace("&nbsp;", "")
            Me.TagInnerText.Enabled = True

            ' Outside a tag the style lookup uses _CurrentElement rather than the selected text.
            ' Without one, the property and style menus are disabled.
            If Not (_CurrentElement Is Nothing) Then
                If Not (GetCssStyleFromElement(_CurrentElement)) Then
                    Me.cssstyles.SelectedIndex = 0
                    Me.ApplyStyleToolStripMenuItem.Enabled = False
                Else
                    Me.ApplyStyleToolStripMenuItem.Enabled = True
                End If
                Me.InlineStyleToolStripMenuItem.Enabled = True
                Me.PropertyToolStripMenuItem.Enabled = True
            Else
                Me.InlineStyleToolStripMenuItem.Enabled = False
                Me.PropertyToolStripMenuItem.Enabled = False
                Me.RowToolStripMenuItem.Enabled = False
                Me.ColumnToolStripMenuItem.Enabled = False
            End If
        End If

        Return MailBody.SelectedText
    End Function


    ''' <summary>
    ''' Names are compared case-sensitively. An existing property gets the value wrapped in double
    ''' quotes, but a new property stores the value as given, without quotes. The same HTMLTag,
    ''' changed in place, is returned.
    ''' </summary>
    Public Function SetTagProperty(ByVal stp As HTMLTag, pname As String, ByVal nvalue As String) As HTMLTag
        Dim found As Boolean = False
        For i As Integer = 0 To stp.Property.Count - 1
            If stp.Property(i).Name = pname Then
                stp.Property(i).Value = """" & nvalue & """"
                found = True
                Exit For
            End If
        Next
        If Not (found) Then
            Dim newProperty As New TagProperty
            newProperty.Name = pname
            newProperty.Value = nvalue
            stp.Property.Add(newProperty)
        End If
        Return stp
    End Function


    ''' <summary>
    ''' Tries three matches in order. A class attribute sets the list text to "." plus the value,
    ''' without checking the items. Then an item equal to the id once "#" is trimmed is selected.
    ''' Then an item equal to the tag name once blanks are trimmed is selected. The result is True
    ''' when any of these matched.
    ''' </summary>
    Public Function GetCssStyleFromTag(seltag As String) As Boolean
        Dim found As Boolean = False
        Dim selht As HTMLTag = New TagControls().loadTagProperty(seltag)
        For Each cprop As TagProperty In selht.Property

            If cprop.Name = "class" Then
                Me.cssstyles.Text = "." & cprop.Value
                found = True
                Exit For
            End If
        Next
        If Not (found) Then
            For Each cprop As TagProperty In selht.Property

                If cprop.Name = "id" Then
                    For Each itemd As String In Me.cssstyles.Items
                        If itemd.Trim("#") = cprop.Value Then
                            Me.cssstyles.SelectedItem = itemd
                            found = True
                            Exit For
                        End If
                    Next
                End If
            Next
        End If
        If Not (found) Then
            For Each itemd As String In Me.cssstyles.Items
                If itemd.Trim(" ") = selht.TagName Then
                    Me.cssstyles.SelectedItem = itemd
                    found = True
                    Exit For
                End If
            Next
        End If

        Return found

    End Function

    Public Function GetCssStyleFromElement(seltag As HtmlElement) As Boolean
        Dim found As Boolean = False
        If Not (seltag Is Nothing) Then
            Dim cssclass As String = ""
            Dim lst As Integer = seltag.OuterHtml.IndexOf(">")
            ' The class is looked for only inside the opening tag, from index 1 up to the first
            ' ">".
            Dim clsbegi As Integer = seltag.OuterHtml.IndexOf("class=", 1, lst)
            Dim clslast As Integer

            If clsbegi > -1 Then
                clslast = seltag.OuterHtml.IndexOf(" ", clsbegi + 6, lst - (clsbegi + 6))
                If clslast > -1 Then
                    ' clsbegi + 7 is the 1-based index just past "class=". For example, "<P
                    ' class=intro id=a>" gives clsbegi 3, a blank at 14 and Mid(s, 10, 5), which
                    ' is "intro". Any quotes around the value stay in it.
                    cssclass = Mid(seltag.OuterHtml, clsbegi + 7, clslast - (clsbegi + 6))
                Else
                    ' With no blank after the value, it runs up to the ">". For example, "<P
                    ' class=intro>" gives lst 14 and Mid(s, 10, 5).
                    cssclass = Mid(seltag.OuterHtml, clsbegi + 7, lst - (clsbegi + 6))
                End If
            End If
            If Not (cssclass Is Nothing) Then
                If Not (cssclass = "") Then
                    Me.cssstyles.Text = "." & cssclass
                    found = True
                End If
            End If

            If Not (found) Then
                If Not (seltag.Id Is Nothing) Then
                    If Not (seltag.Id = "") Then
                        For Each itemd As String In Me.cssstyles.Items
                            If itemd.Trim("#") = seltag.Id Then
                                Me.cssstyles.SelectedItem = itemd
                                found = True
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            If Not (found) Then
                For Each itemd As String In Me.cssstyles.Items
                    ' The element's tag name is lower-cased, so it matches lower-case tag entries
                    ' in the style list.
                    If itemd.Trim(" ") = seltag.TagName.ToLower Then
                        Me.cssstyles.SelectedItem = itemd
                        found = True
                        Exit For
                    End If
                Next
            End If
        End If
        Return found
    End Function

    ''' <summary>
    ''' Only acts once the preview has a document. FindCurrentTag runs first, and OpenTagProperty
    ''' then works on whatever MailBody selection is current.
    ''' </summary>
    Private Sub btnTagProperty_Click(sender As System.Object, e As System.EventArgs) Handles btnTagProperty.Click, PropertyToolStripMenuItem.Click
        If Not (WebBrowser1.Document Is Nothing) Then
            FindCurrentTag(_CurrentElement)
            OpenTagProperty()
        End If
    End Sub

    Public Sub OpenTagProperty()
        Dim seltag As String = MailBody.SelectedText
        ' A closing tag has no properties to edit, so the dialog is not opened for it.
        If seltag.StartsWith("</") Then
            Exit Sub
        End If
        If seltag.StartsWith("<") And seltag.EndsWith(">") Then
            Dim prs As PropertySheet = New PropertySheet(seltag)
            Dim rst As DialogResult
            rst = prs.ShowDialog()
            If rst = Windows.Forms.DialogResult.OK Then
                ' After SelectedText is assigned, the caret sits just after the new text, so
                ' stepping back by its length reselects it. For example, a 12-character tag put in
                ' at 40 leaves the caret at 52 and gives Select(40, 12).
                MailBody.SelectedText = prs.TagString
                Dim flen As Integer = MailBody.SelectionStart - (prs.TagString.Length + 1)
                MailBody.Select(flen + 1, prs.TagString.Length)
                WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cleans a selected string and returns its first opening tag, or an empty string when the
    ''' result does not both start with "&lt;" and end with "&gt;". A text not ending in "&gt;"
    ''' loses only its last character. Blanks, quotes and slashes are trimmed from both ends, and
    ''' one stray "&gt;" at the start or "&lt;" at the end is removed. For example,
    ''' "&lt;b&gt;x&lt;/b&gt;y" gives "&lt;b&gt;".
    ''' </summary>
    Public Function GetTag(tagname As String) As String
        If tagname.Length > 0 Then
            Dim tgname As String = tagname
            If Not (tgname.EndsWith(">")) Then
                tgname = Mid(tgname, 1, tgname.Length - 1)
            End If
            tgname = tgname.Trim(" ")
            tgname = tgname.Trim(Chr(34))
            tgname = tgname.Trim(Chr(34))
            tgname = tgname.Trim("/")
            If tgname.StartsWith(">") Then
                tgname = tgname.Remove(tgname.IndexOf(">"), 1)
            End If
            If tgname.EndsWith("<") Then
                tgname = tgname.Remove(tgname.LastIndexOf("<"), 1)
            End If

            If tgname.StartsWith("<") And tgname.EndsWith(">") Then
                Dim ld As Integer = tgname.IndexOf(">") + 1
                tgname = Mid(tgname, 1, ld)
                Return tgname
            End If
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Cleans the string as GetTag does, then cuts it after the last closing tag built from the
    ''' opening tag's name. For example, "&lt;span style=a&gt;x&lt;/span&gt;" uses "&lt;/span&gt;".
    ''' Empty input is returned as it is, and text not starting with "&lt;" gives an empty string.
    ''' </summary>
    Public Function GetFullTag(tagname As String) As String
        If tagname.Length > 0 Then
            Dim tgname As String = tagname
            If Not (tgname.EndsWith(">")) Then
                tgname = Mid(tgname, 1, tgname.Length - 1)
            End If
            tgname = tgname.Trim(" ")
            tgname = tgname.Trim(Chr(34))
            tgname = tgname.Trim(Chr(34))
            tgname = tgname.Trim("/")
            If tgname.StartsWith(">") Then
                tgname = tgname.Remove(tgname.IndexOf(">"), 1)
            End If
            If tgname.EndsWith("<") Then
                tgname = tgname.Remove(tgname.LastIndexOf("<"), 1)
            End If

            If tgname.StartsWith("<") Then
                Dim ld As Integer = tgname.IndexOf(">") + 1
                Dim strtag As String = Mid(tgname, 1, ld)
                Dim endd As String
                Dim ar() As String
                If InStr(strtag, " ") > 0 Then
                    ar = strtag.Split(" ")
                    endd = ar(0) & ">"
                Else
                    endd = strtag
                End If
                endd = Replace(endd, "<", "</")
                Dim fin As Integer = tgname.LastIndexOf(endd) + endd.Length
                fin = fin + 1
                tgname = Mid(tgname, 1, fin)
                Return tgname
            End If
        Else
            Return tagname
        End If
        Return String.Empty

    End Function

    ''' <summary>
    ''' Selects the first occurrence anywhere in the text, which need not be the copy just put in.
    ''' Text not found leaves the selection unchanged.
    ''' </summary>
    Public Sub SelectTag(ByVal txt As String)
        Dim begt As Integer = MailBody.Text.IndexOf(txt)
        Dim ltt As Integer = txt.Length
        If begt <> -1 Then
            MailBody.Select(begt, ltt)
        End If

    End Sub


    ''' <summary>
    ''' Returns the text from "&lt;head" through "&lt;/head&gt;", or an empty string when either is
    ''' missing. For example, beg 6 and fin 50 give Mid(text, 7, 51), which ends with the
    ''' 7-character closing tag.
    ''' </summary>
    Public Function GetHeadTag() As String
        Dim header As String = String.Empty
        Dim beg As Integer = _MailBody.Text.IndexOf("<head")
        Dim fin As Integer = 0
        If beg > -1 Then
            fin = _MailBody.Text.IndexOf("</head>")
            If fin > -1 Then
                header = Mid(_MailBody.Text, beg + 1, fin + 7 - beg)
            End If
        End If
        Return header
    End Function

    ''' <summary>
    ''' Works like GetHeadTag for "&lt;body" through "&lt;/body&gt;".
    ''' </summary>
    Public Function GetBodyTag() As String
        Dim body As String = String.Empty
        Dim beg As Integer = _MailBody.Text.IndexOf("<body")
        Dim ed As Integer = 0
        If beg > -1 Then
            ed = _MailBody.Text.IndexOf("</body>")
            If ed > -1 Then
                body = Mid(_MailBody.Text, beg + 1, ed + 7 - beg)
            End If
        End If
        Return body
    End Function


    Private Sub BreakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BreakToolStripMenuItem.Click
        ' Replaces the selection, or inserts at the caret. Unlike SelectNewTag, it neither calls
        ' SetUndo nor refreshes the preview.
        MailBody.SelectedText = "<br/>"
    End Sub

    ''' <summary>
    ''' SetUndo is called before any change. The new tag is then inserted after the selection and
    ''' reselected. GetSelectedTag expands the selection from the caret at the tag's "&lt;" before
    ''' the preview is rebuilt.
    ''' </summary>
    Public Sub SelectNewTag(tgnam As String)
        SetUndo()
        Dim teststr As String = Me.MailBody.SelectedText
        Dim str As String
        Dim ftg As Integer
        Dim trimb() As Char = {ChrW(32), ChrW(13), ChrW(9), ChrW(10), ChrW(13)}
        str = teststr.Trim(trimb).Replace("&nbsp;", "")
        ' A selection holding only whitespace or &nbsp; is replaced. Any other selection is kept,
        ' and the tag is inserted after it.
        If str = "" Then
            Me.MailBody.SelectedText = ""
        End If
        ' Collapse to the end of the selection, so that a kept selection is not overwritten by the
        ' tag.
        Me.MailBody.SelectionStart = Me.MailBody.SelectionStart + Me.MailBody.SelectionLength
        Me.MailBody.SelectionLength = 0
        Me.MailBody.SelectedText = tgnam
        ' The caret is just after the inserted tag, so subtracting its length gives the tag's
        ' start.
        ftg = Me.MailBody.SelectionStart - tgnam.Length
        Me.MailBody.Select(ftg, tgnam.Length)
        GetSelectedTag()
        Me.WebBrowser1.DocumentText = iVes.SetMailTextField(Me.MailBody.Text)
    End Sub

    ''' <summary>
    ''' The selection must be a whole tag, from "&lt;" to "&gt;". SetUndo runs only after the dialog
    ''' returns OK, so a cancel leaves both the text and the undo state untouched.
    ''' </summary>
    Public Sub OpenStyle(styl As String)
        styl = MailBody.SelectedText
        If styl.StartsWith("<") And styl.EndsWith(">") Then
            Dim prs As StyleDialog = New StyleDialog(styl)
            Dim rst As DialogResult
            rst = prs.ShowDialog()
            If rst = Windows.Forms.DialogResult.OK Then
                styl = prs.TagStyle
                SetUndo()
                MailBody.SelectedText = styl
                Dim flen As Integer = MailBody.SelectionStart - (styl.Length + 1)
                MailBody.Select(flen + 1, styl.Length)
                WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            End If
        End If
    End Sub

    Private Sub BackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundColor.Click

        ' In HTML mode the color goes into the body tag, and only when IsMailBodyHtml agrees.
        ' Otherwise only the editor control's back color changes, not the mail text.
        If _MailHTML Then
            If IsMailBodyHtml() Then

                ChangeBackgroundColor()
            End If
        Else
            Dim dres As DialogResult
            dres = Me.ColorDialog1.ShowDialog()
            If dres = Windows.Forms.DialogResult.OK Then
                Me.MailBody.BackColor = Me.ColorDialog1.Color
            End If
        End If

    End Sub

    Public Sub ChangeColor()
        Dim curTag As String = GetFullTag(Me.MailBody.SelectedText)
        ' A new ColorDialog is made on each call and replaces the form's ColorDialog1.
        Me.ColorDialog1 = New ColorDialog
        Me.ColorDialog1.AllowFullOpen = True
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.SolidColorOnly = False
        Me.ColorDialog1.ShowHelp = True
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ncolor As String
            If Me.ColorDialog1.Color.IsNamedColor Then
                ncolor = Me.ColorDialog1.Color.Name
            Else
                ' For a color that is not a named color, Color.Name is its ARGB value in hex, such
                ' as "ff3366cc". Dropping the first two characters removes the alpha and gives
                ' "#3366cc".
                ncolor = "#" & Mid(Me.ColorDialog1.Color.Name, 3)
            End If
            Dim reptag As String
            reptag = ""
            ' There are three cases. A whole span gets its color style set. Any other whole tag is
            ' wrapped in a new span with a unique Label id. Plain text is wrapped in such a span.
            If curTag.StartsWith("<span") And curTag.EndsWith("</span>") Then
                Dim lst As Integer = curTag.IndexOf(">") + 1
                Dim starttag As String = Mid(curTag, 1, lst)
                Dim lnm As Integer = starttag.IndexOf("style=")

                If lnm > 0 Then
                    ' This expects a double-quoted style value, closed by the next quote. A
                    ' trailing ";" stays in the tag.
                    Dim foundstyl As String = Mid(starttag, lnm + 8, starttag.IndexOf(Chr(34), lnm + 7) - (lnm + 7)).TrimEnd(";"c)
                    ' For example, <span style="color: red;"> gives lnm 6, Mid(s, 14, 11) and
                    ' "color: red". SetStyleProperty then makes "color: blue", and any other
                    ' properties are kept.
                    Dim stl() As String = foundstyl.Split(";")
                    stl = SetStyleProperty(stl, "color", ncolor)
                    For kj As Integer = 0 To UBound(stl)
                        reptag = reptag & stl(kj) & ";"
                    Next
                    ' Every entry was followed by ";", so trimming removes the last one before it
                    ' replaces the old style text.
                    reptag = reptag.Trim(";")
                    Dim rept As String = Replace(curTag, foundstyl, reptag, 1, 1)
                    ' curTag may have been trimmed from the selection by GetFullTag, so it is
                    ' replaced inside the selected text rather than assigned directly.
                    MailBody.SelectedText = Replace(MailBody.SelectedText, curTag, rept)
                    SelectTag(rept)
                Else
                    reptag = " style=" & Chr(34) & "color: " & ncolor & ";" & Chr(34)
                    ' lst - 1 is the index of the opening tag's ">". For example, <span id="a">
                    ' gives Insert(12, ...), which puts the style before ">".
                    Dim rept As String = curTag.Insert(lst - 1, reptag)
                    MailBody.SelectedText = Replace(MailBody.SelectedText, curTag, rept)
                    SelectTag(rept)
                End If

            ElseIf curTag.StartsWith("<") And curTag.EndsWith(">") Then
                Dim rept As String = "<span id=" & Chr(34) & GetIdName("Label") & Chr(34) & " style=" & Chr(34) & "color: " & ncolor & ";" & Chr(34) & ">" & curTag & "</span>"
                MailBody.SelectedText = Replace(MailBody.SelectedText, curTag, rept)
                SelectTag(rept)
            Else
                reptag = "<span id=" & Chr(34) & GetIdName("Label") & Chr(34) & " style=" & Chr(34) & "color: " & ncolor & Chr(34) & ">" & MailBody.SelectedText & "</span>"
                MailBody.SelectedText = reptag
                SelectTag(reptag)
            End If
        End If
    End Sub

    Public Sub ChangeBackgroundColor()
        ' Unlike ChangeColor, this reuses the existing ColorDialog1.
        Me.ColorDialog1.AllowFullOpen = True
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.SolidColorOnly = False
        Me.ColorDialog1.ShowHelp = True
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The text must contain "<body". With none, beg is -1, and IndexOf with that start
            ' throws.
            Dim beg As Integer = MailBody.Text.IndexOf("<body")
            Dim fin As Integer = MailBody.Text.IndexOf(">", beg) + 1
            MailBody.Select(beg, fin - beg)
            Dim curTag As String = GetTag(MailBody.SelectedText)
            If curTag.StartsWith("<body") And curTag.EndsWith(">") Then
                Dim ncolor As String
                If Me.ColorDialog1.Color.IsNamedColor Then
                    ncolor = Me.ColorDialog1.Color.Name
                Else
                    ncolor = "#" & Mid(Me.ColorDialog1.Color.Name, 3)
                End If
                Dim tgcont As HTMLTag = Me.tgcon.loadTagProperty(curTag)
                ' The tag is rebuilt from its parsed properties as name=value pairs, and
                ' properties with empty values are left out. An existing bgcolor comes back quoted
                ' from SetTagProperty, and a new one is written as given.
                Dim newtag As String = "<" & tgcont.TagName & " "
                tgcont = SetTagProperty(tgcont, "bgcolor", ncolor)
                For Each tgpr As TagProperty In tgcont.Property
                    If Not (tgpr.Value = "") Then
                        newtag = newtag & tgpr.Name & "=" & tgpr.Value & " "
                    End If
                Next
                newtag = newtag.Trim & ">"
                ' The new body tag replaces the old one in place. No preview refresh follows here,
                ' unlike in OpenStyle.
                MailBody.SelectedText = newtag
                Me.MailBody.SelectionStart += 2
            End If
        End If

    End Sub


End Class
