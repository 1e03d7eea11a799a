' Links an HTML preview shown in WebBrowser1 with the raw HTML source held in the MailBody rich
' text box. A click in the preview records the clicked, parent and child elements and outlines
' them. It then finds the matching source text by searching for an id, taken from the element or
' one of its ancestors, after "<body", and selects either the opening tag or the element's
' content. The refresh path walks the preview DOM recursively, writes indented HTML back into
' MailBody, and reloads the preview. Each reload creates a new document, so the click handler is
' attached on DocumentCompleted and detached on Navigating.
Imports System.Text
Imports HtmlTagSet
Imports iVesCmpgnMngr
Partial Public Class mailallclients
    Inherits System.Windows.Forms.Form

#Region "Printout of DOM"
    ''' <summary>
    ''' Selects the opening tag of a preview element in MailBody. The anchor is the id from
    ''' GetTagID, found as plain text after "&lt;body". When the element carries the id itself,
    ''' "&lt;tagname" is searched backward from the anchor. When the id belongs to an ancestor, the
    ''' search runs forward from it. RichTextBox.Find leaves each match selected.
    ''' </summary>
    Public Sub FindCurrentTag(ByVal HTag As HtmlElement)
        If HTag Is Nothing Then
            Exit Sub
        End If

        Dim TagID As String
        Dim TagStart As Integer

        TagID = GetTagID(HTag)

        ' An empty anchor means no id on the element, its parent or its grandparent, so nothing is
        ' selected.
        If TagID = "" Then
            Exit Sub
        End If

        'start pos is body
        TagStart = MailBody.Text.IndexOf("<body")
        ' Without "<body" in the source, searching starts at the beginning of the text.
        If (TagStart < 0) Then
            TagStart = 0
        End If


        If TagID <> "" Then
            'FIND CONTROL START AND THE END OF THE TAG UNLESS SELF CLOSING
            Dim ttag As Integer = MailBody.Text.IndexOf(TagID, TagStart)


            ' ttag is the first place the id text appears after body; every later search is
            ' anchored to it.
            If ttag > -1 Then
                If HTag.CanHaveChildren = True Then
                    If HTag.Children.Count = 0 Then
                        If HTag.Id IsNot Nothing Then
                            ' A reverse Find between body start and the anchor hits the nearest
                            ' "<tagname" left of the id, which is the tag that holds it. Example:
                            ' for `<td id="c1">`, the search for "<td" stops at the "<" just
                            ' before the id.
                            Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, TagStart, ttag, RichTextBoxFinds.Reverse)
                            If ti > -1 Then
                                Dim oTag As String = GetSelectedTag()
                                MailBody.Focus()
                            End If
                        ElseIf HTag.TagName = "LI" Then
                            ' A childless LI whose id comes from an ancestor is found through its
                            ' trimmed text after the anchor. "<li" is then searched backward from
                            ' that text, giving the opening tag just before it.
                            Dim ti As Integer = MailBody.Text.IndexOf(HTag.InnerText.Trim, ttag)
                            If ti > -1 Then
                                Dim tg As Integer = MailBody.Find("<" & HTag.TagName.ToLower, ttag, ti, RichTextBoxFinds.Reverse)
                                If tg > -1 Then
                                    Dim oTag As String = GetSelectedTag()
                                    MailBody.Focus()
                                End If
                            End If
                        Else
                            ' The first lower-case "<tagname" after the ancestor's id is used.
                            ' MatchCase means "<TD" written in upper case in the source is not
                            ' matched.
                            Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, ttag, RichTextBoxFinds.MatchCase)
                            If ti > -1 Then
                                Dim oTag As String = GetSelectedTag()
                                MailBody.Focus()
                            End If
                        End If
                    Else
                        If HTag.Id IsNot Nothing Then
                            Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, TagStart, ttag, RichTextBoxFinds.Reverse)
                            If ti > 0 Then
                                MailBody.SelectionStart = ti
                                Dim oTag As String = GetSelectedTag()
                                MailBody.Focus()
                            End If
                        ElseIf HTag.TagName = "TR" Then
                            ' A TR with no id of its own uses its first cell's id as a marker.
                            ' "<tr" is searched backward from that cell, within the range that
                            ' starts at the anchor.
                            If HTag.FirstChild IsNot Nothing Then
                                If HTag.FirstChild.Id IsNot Nothing Then
                                    Dim tcid As Integer = MailBody.Text.IndexOf(HTag.FirstChild.Id, ttag)
                                    If tcid > -1 Then
                                        Dim tg As Integer = MailBody.Find("<" & HTag.TagName.ToLower, ttag, tcid, RichTextBoxFinds.Reverse)
                                        If tg > -1 Then
                                            Dim oTag As String = GetSelectedTag()
                                            MailBody.Focus()
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, ttag, RichTextBoxFinds.MatchCase)
                            If ti > 0 Then
                                MailBody.SelectionStart = ti
                                Dim oTag As String = GetSelectedTag()
                                MailBody.Focus()
                            End If
                        End If

                    End If
                Else
                    ' Elements that cannot hold children, such as images, use the backward search
                    ' when they carry the id and the forward search otherwise.
                    If HTag.Id IsNot Nothing Then
                        Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, TagStart, ttag, RichTextBoxFinds.Reverse)
                        If (ti > 0) Then
                            Dim oTag As String = GetSelectedTag()
                            MailBody.Focus()
                        End If
                    Else
                        Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, ttag, RichTextBoxFinds.MatchCase)
                        If (ti > 0) Then
                            Dim oTag As String = GetSelectedTag()
                            MailBody.Focus()
                        End If
                    End If
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects an element's content in MailBody rather than its opening tag, using the same id
    ''' anchor as FindCurrentTag. Childless elements get their text selected. An element with one
    ''' child gets the child's markup or tag. Elements with more children get a caret after the
    ''' opening tag. With no anchor, BODY selects all body content, and any other tag falls back to
    ''' the first matching tag after body.
    ''' </summary>
    Public Sub findText(ByVal HTag As HtmlElement)
        If HTag Is Nothing Then
            Exit Sub
        End If

        Dim TagID As String
        Dim TagStart As Integer

        TagID = GetTagID(HTag)

        'start pos is body
        TagStart = MailBody.Text.IndexOf("<body")
        If (TagStart < 0) Then
            TagStart = 0
        End If

        If TagID <> "" Then
            'FIND CONTROL START AND THE END OF THE TAG UNLESS SELF CLOSING
            Dim ttag As Integer = MailBody.Text.IndexOf(TagID, TagStart)
            If ttag > -1 Then
                If HTag.CanHaveChildren = True Then
                    If HTag.Children.Count = 0 Then
                        If HTag.Id IsNot Nothing Then
                            ' The selection runs from just after the first ">" following the id to
                            ' the next "<". Example: `<td id="x">Hi</td>` selects "Hi".
                            Dim ti As Integer = MailBody.Text.IndexOf(">", ttag)
                            If (ti > -1) Then
                                Dim tX As Integer = MailBody.Text.IndexOf("<", ti)
                                If tX > -1 Then
                                    MailBody.Select(ti + 1, tX - (ti + 1))
                                    Dim oTag As String = GetSelectedTag()
                                    MailBody.Focus()
                                End If
                            End If
                        Else
                            If HTag.InnerText IsNot Nothing Then
                                ' Find selects the trimmed inner text at its first occurrence
                                ' after the anchor. If it is not found, the content between the
                                ' first "<tagname" after the anchor and the next "<" is selected.
                                Dim ti As Integer = MailBody.Find(HTag.InnerText.Trim, ttag, RichTextBoxFinds.MatchCase)
                                If ti < 0 Then
                                    ti = MailBody.Text.IndexOf("<" & HTag.TagName.ToLower, ttag)
                                    If ti > -1 Then
                                        Dim tX1 As Integer = MailBody.Text.IndexOf(">", ti)
                                        If tX1 > -1 Then
                                            Dim tx2 As Integer = MailBody.Text.IndexOf("<", tX1)
                                            If tx2 > -1 Then
                                                MailBody.Select(tX1 + 1, tx2 - (tX1 + 1))
                                            End If
                                        Else
                                            MailBody.SelectionStart = ti
                                        End If
                                    End If
                                End If
                                Dim oTag As String = GetSelectedTag()
                                MailBody.Focus()

                            End If
                        End If
                    ElseIf HTag.Children.Count = 1 Then

                        If HTag.Children(0).CanHaveChildren = True Then
                            If HTag.Children(0).Children.Count = 0 Then
                                ' With the id on the element, the selection runs from after its
                                ' opening tag to the first "</", so it includes the child's
                                ' opening tag. Example: `<td id="x"><b>Hi</b></td>` selects
                                ' "<b>Hi".
                                If HTag.Id IsNot Nothing Then
                                    Dim ti As Integer = MailBody.Text.IndexOf(">", ttag)
                                    If ti > -1 Then
                                        Dim tX As Integer = MailBody.Text.IndexOf("</", ti)
                                        If tX > -1 Then
                                            MailBody.Select(ti + 1, tX - (ti + 1))
                                            Dim oTag As String = GetSelectedTag()
                                            MailBody.Focus()
                                        End If
                                    End If

                                Else
                                    Dim ti As Integer = MailBody.Text.IndexOf("<" & HTag.TagName.ToLower, ttag)
                                    If ti > -1 Then
                                        Dim tX1 As Integer = MailBody.Text.IndexOf(">", ti)
                                        If tX1 > -1 Then
                                            Dim tX As Integer = MailBody.Text.IndexOf("<", tX1)
                                            If tX > -1 Then
                                                MailBody.Select(tX1 + 1, tX - (tX1 + 1))
                                            End If
                                        Else
                                            MailBody.SelectionStart = ti
                                        End If
                                        Dim oTag As String = GetSelectedTag()
                                        MailBody.Focus()
                                    End If
                                End If
                            Else
                                Dim tX As Integer = 0

                                ' When the only child is TBODY, the caret goes to the tag of
                                ' TBODY's first child instead, the same child that Document_Click
                                ' records.
                                If HTag.Children(0).TagName = "TBODY" Then
                                    tX = MailBody.Find("<" & HTag.Children(0).Children(0).TagName.ToLower, ttag, RichTextBoxFinds.None)
                                Else
                                    tX = MailBody.Find("<" & HTag.Children(0).TagName.ToLower, ttag, RichTextBoxFinds.None)
                                End If
                                MailBody.SelectionStart = tX
                                Dim oTag As String = GetSelectedTag()
                                MailBody.Focus()
                            End If
                        Else
                            If HTag.Id IsNot Nothing Then
                                ' A lone BR child is stepped over: the selection runs from after
                                ' the opening tag to the first closing tag, so text around the BR
                                ' is included.
                                If HTag.Children(0).TagName = "BR" Then
                                    Dim ti As Integer = MailBody.Text.IndexOf(">", ttag)
                                    If ti > -1 Then
                                        Dim tX As Integer = MailBody.Text.IndexOf("</", ti)
                                        If tX > -1 Then
                                            MailBody.Select(ti + 1, tX - (ti + 1))
                                            Dim oTag As String = GetSelectedTag()
                                            MailBody.Focus()
                                        End If
                                    End If

                                Else
                                    Dim ti As Integer = MailBody.Find("<" & HTag.Children(0).TagName.ToLower, ttag, RichTextBoxFinds.MatchCase)
                                    If ti > 0 Then
                                        MailBody.SelectionStart = ti
                                        Dim oTag As String = GetSelectedTag()
                                        MailBody.Focus()
                                    End If
                                End If
                            Else
                                Dim ti As Integer = MailBody.Text.IndexOf("<" & HTag.Children(0).TagName.ToLower, ttag)
                                If ti > -1 Then
                                    MailBody.SelectionStart = ti
                                    Dim oTag As String = GetSelectedTag()
                                    MailBody.Focus()

                                End If
                            End If
                        End If
                    Else
                        If HTag.Id IsNot Nothing Then
                            ' IndexOf returns -1 when ">" is missing, and the +1 turns that into
                            ' 0, hence the test against 0.
                            Dim ti As Integer = MailBody.Text.IndexOf(">", ttag) + 1
                            If (ti > 0) Then
                                MailBody.SelectionStart = ti
                                Dim oTag As String = GetSelectedTag()
                                MailBody.Focus()
                            End If

                        Else
                            ' The caret is set on the ">" that ends the first lower-case
                            ' "<tagname" after the ancestor's id.
                            Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, ttag, RichTextBoxFinds.MatchCase)
                            If (ti > 0) Then
                                Dim i1 As Integer = MailBody.Text.IndexOf(">", ti)
                                If i1 > -1 Then
                                    MailBody.SelectionStart = i1
                                    Dim oTag As String = GetSelectedTag()
                                    MailBody.Focus()
                                End If

                            End If
                        End If
                    End If
                Else
                    If HTag.Id IsNot Nothing Then
                        Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, TagStart, ttag, RichTextBoxFinds.Reverse)
                        If (ti > 0) Then
                            MailBody.SelectionStart = ti
                            Dim oTag As String = GetSelectedTag()
                            MailBody.Focus()
                        End If
                    Else
                        Dim ti As Integer = MailBody.Find("<" & HTag.TagName.ToLower, ttag, RichTextBoxFinds.MatchCase)
                        If (ti > 0) Then
                            MailBody.SelectionStart = ti
                            Dim oTag As String = GetSelectedTag()
                            MailBody.Focus()

                        End If
                    End If
                End If

            End If
        Else
            ' Offset 6 is the length of "<body>", so the selection starts right after a body tag
            ' that has no attributes. Example: "<body>" at 120 and "</body>" at 400 give
            ' Select(126, 274).
            If HTag.TagName = "BODY" Then
                Dim ti As Integer = MailBody.Text.ToLower.IndexOf("</body>")
                MailBody.Select(TagStart + 6, ti - (TagStart + 6))

                Dim oTag As String = GetSelectedTag()
                MailBody.Focus()
            Else
                ' The first lower-case "<tagname" after body is used, not necessarily the clicked
                ' one when several tags share the name.
                Dim ti As Integer = MailBody.Text.IndexOf("<" & HTag.TagName.ToLower, TagStart)

                If (ti > -1) Then
                    Dim tx As Integer
                    ' Content is selected only when SelfCloseTag returns False for the tag at ti.
                    ' The range runs from after its ">" to the first "</tagname>" that follows.
                    If SelfCloseTag(HTag.TagName.ToLower, ti) = False Then
                        tx = MailBody.Text.IndexOf("</" & HTag.TagName.ToLower & ">", ti)
                        Dim i1 As Integer = MailBody.Text.IndexOf(">", ti)
                        MailBody.Select(i1 + 1, tx - (i1 + 1))

                        Dim oTag As String = GetSelectedTag()
                        MailBody.Focus()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the text anchor for an element: its own id, else its parent's, else its
    ''' grandparent's, or "" when none is set. An id of Nothing counts as missing. An empty own id
    ''' leaves sid as "", so the grandparent is still tried.
    ''' </summary>
    Public Function GetTagID(ByVal HTag As HtmlElement) As String
        Dim sid As String = ""
        Try
            If HTag.Id IsNot Nothing Then
                sid = HTag.Id
            ElseIf HTag.Parent IsNot Nothing Then
                If HTag.Parent.Id IsNot Nothing Then
                    sid = HTag.Parent.Id
                End If
            End If
            ' VB's And evaluates both operands, so HTag.Parent.Parent is read even when sid is
            ' already set. A missing parent therefore raises an exception, which the Catch below
            ' absorbs.
            If sid = "" And HTag.Parent.Parent IsNot Nothing Then
                If HTag.Parent.Parent.Id IsNot Nothing Then
                    sid = HTag.Parent.Parent.Id
                End If
            End If


        Catch ex As Exception
            ' Both exits of the Catch yield the current sid: the id found before the exception, or
            ' "".
            If ex.Message.Contains("Object reference not set to an instance") And sid = "" Then
                Return ""
            End If
        End Try

        Return sid
    End Function
    ''' <summary>
    ''' Handles clicks inside the preview document. It records the clicked, parent and child
    ''' elements, moves the MailBody selection to the matching source, may open the tag property
    ''' editor, and outlines the element.
    ''' </summary>
    Private Sub Document_Click(ByVal sender As Object, ByVal e As HtmlElementEventArgs)
        If WebBrowser1.Document IsNot Nothing Then
            ' Old outlines are removed first. ClearElements reads the old field values, so it must
            ' run before the fields are reassigned.
            ClearElements()
            _CurrentElement = WebBrowser1.Document.GetElementFromPoint(e.ClientMousePosition)
            taglabel.Text = "<" & _CurrentElement.TagName.ToLower & ">"
            If _CurrentElement.Parent IsNot Nothing Then _ParentElement = WebBrowser1.Document.GetElementFromPoint(e.ClientMousePosition).Parent

            ' Child rule: a first child that has children is used, except TBODY, whose own first
            ' child is used instead. A first child that cannot hold children is used unless it is
            ' a BR. Example: clicking a TABLE whose only child is TBODY records TBODY's first
            ' child.
            If _CurrentElement.CanHaveChildren Then
                If _CurrentElement.Children.Count > 0 Then
                    If _CurrentElement.Children(0).CanHaveChildren Then
                        If _CurrentElement.Children(0).Children.Count > 0 Then
                            If _CurrentElement.Children(0).TagName = "TBODY" Then
                                _ChildElement = _CurrentElement.Children(0).Children(0)
                            Else
                                _ChildElement = _CurrentElement.Children(0)
                            End If
                        Else
                            _ChildElement = _CurrentElement.FirstChild
                        End If
                    Else
                        If _CurrentElement.Children(0).TagName <> "BR" Then
                            _ChildElement = _CurrentElement.Children(0)
                        End If
                    End If
                Else
                    _ChildElement = Nothing
                End If
            End If
            UpdateTagLabel()
            ' Ctrl+click selects the opening tag for OpenTagProperty. A plain click selects the
            ' element's content instead.
            If e.CtrlKeyPressed Then
                FindCurrentTag(_CurrentElement)
                OpenTagProperty()
            Else
                findText(_CurrentElement)

            End If
            ' Clicking the body reloads the preview from MailBody, which produces a new document;
            ' DocumentCompleted then attaches this handler to it.
            If _CurrentElement.TagName = "BODY" Then
                WebBrowser1.DocumentText = iVesCmpgnMngr.iVes.SetMailTextField(MailBody.Text)
            End If
            statusmsg.Text = "Selected Tag: <" & _CurrentElement.TagName.ToLower & ">"
            If _CurrentElement.Id Is Nothing = False Then statusmsg.Text &= " ID=" & _CurrentElement.Id
            ' Style replaces the element's whole inline style in the preview DOM only, and the
            ' next ClearElements empties it. The source text is unchanged.
            _CurrentElement.Style = "border:thin solid gray;"
            _CurrentElement.ScrollIntoView(True)
        End If
    End Sub
    ''' <summary>
    ''' Tracks and outlines the element under the mouse like Document_Click, but leaves the MailBody
    ''' selection alone.
    ''' </summary>
    Private Sub Document_MouseDown(ByVal sender As Object, ByVal e As HtmlElementEventArgs)
        If WebBrowser1.Document IsNot Nothing Then
            ClearElements()
            _CurrentElement = WebBrowser1.Document.GetElementFromPoint(e.ClientMousePosition)
            If _CurrentElement.Parent IsNot Nothing Then _ParentElement = WebBrowser1.Document.GetElementFromPoint(e.ClientMousePosition).Parent

            _CurrentElement.Style = "border: thin solid gray"

            _ParentElement = WebBrowser1.Document.GetElementFromPoint(e.ClientMousePosition).Parent
            UpdateTagLabel()
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        PrintDomBegin()
    End Sub
    ''' <summary>
    ''' Rebuilds MailBody as indented HTML generated from the preview DOM, then reloads the preview
    ''' from the result.
    ''' </summary>
    Private Sub PrintDomBegin()
        If WebBrowser1.Document IsNot Nothing Then
            ' The preview is loaded from the current source before the DOM is read.
            WebBrowser1.DocumentText = iVesCmpgnMngr.iVes.SetMailTextField(Me.MailBody.Text)

            Dim myDoc As HtmlDocument
            myDoc = WebBrowser1.Document
            If myDoc Is Nothing Then
                Exit Sub
            End If
            ' The walk starts at the HTML root collection, at depth 0, with an empty accumulator.
            Dim b As HtmlElementCollection = myDoc.GetElementsByTagName("HTML")
            Dim PrintDomStr As String = ""
            ' SetUndo runs while MailBody still holds the unformatted text, before it is
            ' overwritten.
            SetUndo()
            MailBody.Text = PrintDom(b, PrintDomStr, 0)
            HighlightIns()
            WebBrowser1.DocumentText = iVesCmpgnMngr.iVes.SetMailTextField(Me.MailBody.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends markup for each element in ElemColl and its descendants to ReturnStr. ReturnStr is
    ''' passed ByRef and shared by every recursive call, so output lands in document order, and the
    ''' result is that same string. Attribute names come from the list for each tag. Style, class
    ''' and event attributes are handled separately.
    ''' </summary>
    Private Function PrintDom(ByVal ElemColl As HtmlElementCollection, ByRef ReturnStr As String, ByVal Depth As Integer) As String
        ' These void elements are written with " />" and get no closing tag.
        Dim SingleTag As String() = {"img", "br", "hr", "input", "link", "meta"}
        ' Inline tags get no line break after an opening tag that has children. The match compares
        ' UCase of each entry with TagName.
        Dim NotIndentTag As String() = {"li", "b", "i", "u", "p", "a", "span"}
        Dim eventhandlers As String() = {"onclick", "ondblclick", "onkeydown", "onkeypress", "onkeyup", "onmouseover", "onmouseout", "onmousedown", "onmouseup"}

        Dim sb As New StringBuilder

        For Each e As HtmlElement In ElemColl
            Dim TName As String
            TName = LCase(e.TagName)
            Dim htmlpropts As String() = tgcon.HtmlTagPropertyString(TName)

            Dim tag As String = "<" & TName
            'Add Propeties
            For Each Hproperty As String In htmlpropts
                If Hproperty = "style" Then
                    If e.Style IsNot Nothing Then
                        If e.Style.Length > 0 Then
                            ' The property names are lower-cased; values such as url() paths keep
                            ' their case.
                            tag &= " style=""" & Regex.Replace(e.Style, "[^;:]+(?=:)", Function(m As Match) LCase(m.Value)) & """"
                        End If
                    End If
                ElseIf Hproperty = "class" Then
                    ' The class value is read from the raw opening tag, which ends at indclose.
                    Dim indclose As Integer = e.OuterHtml.IndexOf(">")
                    If indclose > -1 Then

                        ' The class value is cut from the raw opening tag text. A quoted value
                        ' ends at its closing quote, any other at the next space or at ">".
                        Dim indt As Integer = e.OuterHtml.IndexOf("class=", 1, indclose)
                        If indt > -1 Then
                            Dim spcindx As Integer = e.OuterHtml.IndexOf(" ", indt + 6, indclose - (indt + 6))
                            ' Mid is 1-based, so position indt + 7 is the character right after
                            ' "class=". Example: in `<td class="big">`, indt is 4 and the quote is
                            ' at index 10. The value starts at Mid position 12 and ends before the
                            ' quote at index 14, giving "big".
                            Dim quote As String = Mid(e.OuterHtml, indt + 7, 1)
                            If quote = """" Or quote = "'" Then
                                tag &= " " & Hproperty & "=""" & Mid(e.OuterHtml, indt + 8, e.OuterHtml.IndexOf(quote, indt + 7) - (indt + 7)) & """"
                            ElseIf spcindx > -1 Then
                                ' An unquoted value ends at the next space. Example: `<td
                                ' class=big id=x>` has the space at index 13, and 13 − 10 = 3
                                ' characters give "big".
                                tag &= " " & Hproperty & "=""" & Mid(e.OuterHtml, indt + 7, spcindx - (indt + 6)) & """"
                            Else
                                tag &= " " & Hproperty & "=""" & Mid(e.OuterHtml, indt + 7, indclose - (indt + 6)) & """"
                            End If
                        End If
                    End If

                Else
                    ' Other attributes come from GetAttribute, and empty values are left out. A
                    ' failure shows the tag, attribute and message, and the loop continues.
                    Try
                        Dim hpropvalue As String = e.GetAttribute(Hproperty)
                        If hpropvalue IsNot Nothing Then
                            If hpropvalue.Length > 0 Then

                                tag &= " " & Hproperty & "=""" & hpropvalue & """"
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox((TName & "-" & Hproperty) & "-" & ex.Message)
                    End Try
                End If
            Next
            'Handle Events
            Try
                ' Event values are copied from the raw opening tag. The text after the tag name up
                ' to ">" is split on spaces and then on "=", and each piece whose name is in the
                ' event list is written out.
                For Each ev As String In eventhandlers
                    Dim eventvalue As Object = e.GetAttribute(ev)
                    If eventvalue IsNot Nothing Then
                        If eventvalue.Length > 0 Then
                            Dim ind As Integer = e.OuterHtml.IndexOf(">")
                            If ind > -1 Then
                                Dim indt As Integer = e.OuterHtml.IndexOf(TName) + (TName.Length)
                                Dim atr As String = Mid(e.OuterHtml, indt + 1, ind - indt)
                                Dim angs() As String = atr.Split(" "c)
                                For Each s As String In angs

                                    Dim elmatr() As String = s.Split("="c)
                                    If eventhandlers.Contains(elmatr(0)) Then
                                        tag &= " " & elmatr(0) & "=""" & elmatr(1) & """"
                                    End If
                                Next
                            End If
                            ' A single pass over the raw tag copies every listed event it
                            ' contains, so the loop stops after the first event found rather than
                            ' writing them again.
                            Exit For
                        End If
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            Dim [single] As Boolean = False
            For Each t As String In SingleTag

                If TName = t Then
                    [single] = True
                End If
            Next
            If [single] Then
                tag &= " />"
            Else
                tag &= ">"
            End If
            ' Append returns the builder, so indent holds Depth × 4 spaces, for example 8 at depth
            ' 2.
            Dim indent As String = sb.Append(" "c, Depth * 4).ToString
            Dim notext As Boolean = False
            ' Both branches append the same indented tag; the flag only prevents a second append.
            For Each t As String In NotIndentTag
                If UCase(t) = e.TagName Then
                    ReturnStr &= (indent & tag)
                    notext = True
                End If
            Next
            If Not notext Then
                ReturnStr &= (indent & tag)
            End If



            ' A childless container writes its InnerHtml inline, so `<td>Hi</td>` stays on one
            ' line. A container with children breaks the line after its opening tag unless the tag
            ' is inline.
            If e.CanHaveChildren Then
                If e.Children.Count = 0 Then
                    ReturnStr &= e.InnerHtml
                Else
                    If Not NotIndentTag.Contains(LCase(e.TagName)) Then
                        ReturnStr &= ("" & vbCr)
                    End If
                End If
                ' The return value is not needed because output goes through the shared ReturnStr.
                ' With zero children the call adds nothing.
                PrintDom(e.Children, ReturnStr, Depth + 1)
                If e.Children.Count = 0 Then
                    ReturnStr &= "</" & LCase(e.TagName) & ">" & vbCr
                Else
                    ' A TD that has children gets an extra line break before its closing tag.
                    If e.TagName = "TD" Then
                        ReturnStr &= vbCr & indent & "</" & LCase(e.TagName) & ">" & vbCr
                    Else
                        ReturnStr &= indent & "</" & LCase(e.TagName) & ">" & vbCr
                    End If
                End If

            Else
                ' Elements reported as unable to hold children land here. Title, style, script and
                ' object get their contents and a closing tag.
                If LCase(e.TagName) = "title" Then
                    ReturnStr &= (e.InnerText)
                    ReturnStr &= "</" & LCase(e.TagName) & ">" & vbCr
                ElseIf LCase(e.TagName) = "style" Then
                    ' Each rule from ListOfStyles is written as "name {" with its declarations on
                    ' separate lines, indented 4 and 8 spaces past the element.
                    Dim ListStyle As List(Of StyleAttribute) = Me.ListOfStyles(e.InnerHtml)
                    ReturnStr &= vbCr
                    For Each sty As StyleAttribute In ListStyle
                        ReturnStr &= indent & "    " & sty.Name & " {" & vbCr
                        ' Splitting on ";" leaves an empty piece after the last declaration. Each
                        ' piece is trimmed of line feeds, carriage returns, spaces and tabs in
                        ' that order, and empty pieces are dropped. Example: "color:red;" yields
                        ' one line.
                        Dim splitsty() As String = sty.Text.Split(";"c)
                        For Each s As String In splitsty
                            Dim s1 As String = s.Trim(vbLf)
                            Dim s2 As String = s1.Trim(vbCr)
                            Dim s3 As String = s2.Trim(" "c)
                            Dim s4 As String = s3.Trim(vbTab)

                            If s4.Length > 0 Then ReturnStr &= indent & "        " & s4 & ";" & vbCr
                        Next
                        ReturnStr &= indent & "    }" & vbCr
                    Next
                    ReturnStr &= indent & "</" & LCase(e.TagName) & ">" & vbCr
                ElseIf LCase(e.TagName) = "script" Then
                    ReturnStr &= indent & e.InnerHtml & vbCr
                    ReturnStr &= indent & "</" & LCase(e.TagName) & ">" & vbCr
                ElseIf LCase(e.TagName) = "object" Then
                    ReturnStr &= indent & e.InnerHtml & vbCr
                    ReturnStr &= indent & "</" & LCase(e.TagName) & ">" & vbCr

                ElseIf LCase(e.TagName) = "img" Then
                Else
                    ' img already ends in " />" and gets nothing more; every other tag here gets a
                    ' line break.
                    ReturnStr &= vbCr
                End If

            End If
            ' Without this reset, the next sibling's indent would be added on top of this one.
            sb.Remove(0, sb.Length)
        Next
        PrintDom = ReturnStr
    End Function
    ''' <summary>
    ''' Runs the same DOM-to-source rebuild as the Refresh button.
    ''' </summary>
    Private Sub btnDocElem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PrintDomBegin()
    End Sub
#End Region

    ''' <summary>
    ''' Each DocumentText assignment loads a new HtmlDocument, so the click handler is attached to
    ''' each document as it completes.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        AddHandler WebBrowser1.Document.Click, AddressOf Document_Click
        ' When the source selection is a whole tag, GetTagElements runs; otherwise the status text
        ' is cleared.
        If MailBody.SelectedText.StartsWith("<") And MailBody.SelectedText.EndsWith(">") Then
            GetTagElements()
        Else
            statusmsg.Text = ""
        End If
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        Try
            ' The click handler is detached from the outgoing document, and any exception from
            ' doing so is ignored.
            RemoveHandler WebBrowser1.Document.Click, AddressOf Document_Click
        Catch ex As Exception

        End Try
        ' Navigation to file URLs is cancelled, so the preview keeps the document built from
        ' MailBody.
        If e.Url.IsFile = True Then
            e.Cancel = True
        End If
    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Read-only access to the element last picked in the preview. The field is set by the click
    ''' and mouse-down handlers.
    ''' </summary>
    Public ReadOnly Property CurrentElement As HtmlElement
        Get
            Return _CurrentElement
        End Get
    End Property
    Public ReadOnly Property ParentElement As HtmlElement
        Get
            Return _ParentElement
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Empties the inline style of the tracked child, current and parent elements, which removes
    ''' the gray outline. Fields that are Nothing are skipped, and the references themselves are
    ''' kept.
    ''' </summary>
    Public Sub ClearElements()
        If _ChildElement IsNot Nothing Then
            _ChildElement.Style = ""
        End If
        If _CurrentElement IsNot Nothing Then
            _CurrentElement.Style = ""
        End If

        If _ParentElement IsNot Nothing Then
            _ParentElement.Style = ""
        End If
    End Sub
    ''' <summary>
    ''' Blanks the tag, parent and child labels together with their tooltips.
    ''' </summary>
    Public Sub clearTagLabel()
        Me.taglabel.Text = "" : ParentLabel.Text = "" : ChildLabel.Text = ""
        Me.taglabel.ToolTipText = "" : ParentLabel.ToolTipText = "" : ChildLabel.ToolTipText = ""
    End Sub

    ''' <summary>
    ''' When updPreview is set, focusing the preview re-highlights the source and reloads the
    ''' preview once. The flag is then reset, so later focus events skip the reload.
    ''' </summary>
    Private Sub WebBrowser1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.GotFocus
        If updPreview Then HighlightIns() : WebBrowser1.DocumentText = iVesCmpgnMngr.iVes.SetMailTextField(MailBody.Text) : updPreview = False
    End Sub


    ''' <summary>
    ''' A menu route to the same tag selection and property editor as Ctrl+click, applied to the
    ''' last clicked element.
    ''' </summary>
    Private Sub PropertyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertyToolStripMenuItem1.Click
        If WebBrowser1.Document IsNot Nothing Then
            FindCurrentTag(_CurrentElement)
            OpenTagProperty()
        End If
    End Sub
End Class
