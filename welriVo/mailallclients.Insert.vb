' Implements the formatting and insertion commands of the mail editor, which edit the HTML source
' held in MailBody and show the result in WebBrowser1. Most commands follow one sequence: read the
' selection (often through GetFullTag), call SetUndo, replace MailBody.SelectedText, select the
' new markup again with SelectTag, MailBody.Select or SelectNewTag, and then rebuild the preview
' by passing the whole of MailBody.Text through iVes.SetMailTextField. Tag commands toggle: an
' element of the same kind is unwrapped, and any other element or plain text is wrapped. Insert
' commands record their kind with SetLastInsert so that btnInsertCode can repeat the last one.
' Where the _MailHTML flag is checked, it separates HTML editing from rich text editing, in which
' font and colour go straight onto the selection.
Imports iVesCmpgnMngr
Imports iVesCnfg

Partial Public Class mailallclients
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numbering applies only in HTML mode; in rich text mode the click does nothing.
    ''' </summary>
    Private Sub btnNumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNumbering.Click, NumberToolStripMenuItem.Click
        If _MailHTML = True Then
            InsNumber()
        End If
    End Sub

    ''' <summary>
    ''' In HTML mode ChangeFont handles the markup; otherwise the chosen font goes directly onto
    ''' MailBody's selection, and a cancelled dialog leaves the selection unchanged.
    ''' </summary>
    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click, FontToolStripMenuItem.Click
        If _MailHTML = True Then
            ChangeFont()
        Else
            Dim d As DialogResult
            d = FontDialog1.ShowDialog
            If d = DialogResult.OK Then
                MailBody.SelectionFont = FontDialog1.Font
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same split as the font button: ChangeColor in HTML mode, otherwise the dialog
    ''' colour goes onto the selection.
    ''' </summary>
    Private Sub btnTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextColor.Click
        If _MailHTML = True Then
            ChangeColor()
        Else
            Dim d As DialogResult
            d = ColorDialog1.ShowDialog
            If d = DialogResult.OK Then
                MailBody.SelectionColor = ColorDialog1.Color
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delegates to InsUnderline, which does nothing outside HTML mode.
    ''' </summary>
    Private Sub btnunderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnunderline.Click
        InsUnderline()
    End Sub

    ''' <summary>
    ''' Toggles &lt;u&gt; around the selection, and GetFullTag's result decides the case: an element
    ''' that starts with "&lt;u" and ends with "&lt;/u&gt;" is unwrapped, any other element is
    ''' wrapped whole, and anything else is wrapped exactly as selected.
    ''' </summary>
    Private Sub InsUnderline()
        If _MailHTML = True Then
            Dim fullTag As String
            fullTag = GetFullTag(MailBody.SelectedText)
            Dim tagin As String
            SetUndo()
            If fullTag.StartsWith("<u") And fullTag.EndsWith("</u>") Then
                ' The opening tag ends at the first ">", so i is its length including any
                ' attributes; for example "<u class=""a"">x</u>" gives tagout "<u class=""a"">".
                Dim i As Integer = fullTag.IndexOf(">") + 1
                Dim tagout As String = Mid(fullTag, 1, i)
                ' Only the first occurrence of the opening tag is removed, but every "</u>" is
                ' removed, because Replace with a count of -1 replaces all occurrences.
                tagin = Replace(fullTag, tagout, "", 1, 1)
                tagin = Replace(tagin, "</u>", "", 1, -1)
                ' The replacement runs on the selected text, so fullTag must appear inside the
                ' selection for anything to change.
                MailBody.SelectedText = MailBody.SelectedText.Replace(fullTag, tagin)
            ElseIf fullTag.StartsWith("<") And fullTag.EndsWith(">") Then
                tagin = "<u>" & fullTag & "</u>"
                MailBody.SelectedText = Replace(MailBody.SelectedText, fullTag, tagin)
            Else
                tagin = "<u>" & MailBody.SelectedText & "</u>"
                MailBody.SelectedText = tagin
            End If
            ' SelectTag receives the new markup, and the preview is then regenerated from all of
            ' MailBody.Text, not just from the changed part.
            SelectTag(tagin)
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same three-case toggle as InsUnderline, but with "&lt;i" and "&lt;/i&gt;".
    ''' </summary>
    Private Sub InsItalic()
        If _MailHTML = True Then
            Dim tagin As String
            Dim fullTag As String
            SetUndo()
            fullTag = GetFullTag(MailBody.SelectedText)
            If fullTag.StartsWith("<i") And fullTag.EndsWith("</i>") Then
                Dim i As Integer = fullTag.IndexOf(">") + 1
                Dim tagout As String = Mid(fullTag, 1, i)
                tagin = Replace(fullTag, tagout, "", 1, 1)
                tagin = Replace(tagin, "</i>", "", 1, -1)
                MailBody.SelectedText = MailBody.SelectedText.Replace(fullTag, tagin)
            ElseIf fullTag.StartsWith("<") And fullTag.EndsWith(">") Then
                tagin = "<i>" & fullTag & "</i>"
                MailBody.SelectedText = Replace(MailBody.SelectedText, fullTag, tagin)
            Else
                tagin = "<i>" & MailBody.SelectedText & "</i>"
                MailBody.SelectedText = tagin
            End If
            SelectTag(tagin)
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If
    End Sub

    ''' <summary>
    ''' Either appends an item to a selected &lt;ul&gt; or builds a new two-item list; unlike the
    ''' inline formatters, it does not check _MailHTML itself.
    ''' </summary>
    Private Sub InsBullet()
        Dim fullTag As String
        fullTag = GetFullTag(MailBody.SelectedText)
        SetUndo()
        If fullTag.StartsWith("<ul") And fullTag.EndsWith("</ul>") Then
            ' "</li>" is five characters long, so +6 lands past it and one more character, the
            ' line break that follows each item written here; in "...</li>" & vbCr & "</ul>" the
            ' new item therefore goes just before "</ul>".
            Dim k As Integer = MailBody.SelectedText.LastIndexOf("</li>") + 6
            Dim insStr As String = MailBody.SelectedText.Insert(k, "    <li>[" & GetIdName("Insert Text") & "]</li>" & vbCr)
            MailBody.SelectedText = insStr
            ' After SelectedText is assigned, the caret sits at the end of the inserted text, so
            ' subtracting its length gives the start and the whole list is selected again.
            Dim f As Integer = MailBody.SelectionStart - insStr.Length
            MailBody.Select(f, insStr.Length)
        Else
            ' With no selection, the first item gets the GetIdName("Insert Text") placeholder;
            ' otherwise the selected text becomes the first item, and a bracketed placeholder item
            ' always follows it.
            Dim txt As String = GetIdName("Insert Text")
            If MailBody.SelectedText.Length > 0 Then
                txt = MailBody.SelectedText
            End If
            Dim newList As String
            newList = "<ul id=""" & GetIdName("ul") & """>" & vbCr & "    <li>" & txt & "</li>" & vbCr & "    <li>[" _
                & GetIdName("Insert Text") & "]</li>" & vbCr & "</ul>"
            MailBody.SelectedText = newList
            Dim k As Integer = MailBody.SelectionStart - newList.Length
            MailBody.Select(k, newList.Length)
        End If
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

    ''' <summary>
    ''' Works like InsBullet for ordered lists, matching "&lt;ol" and "&lt;/ol&gt;" and writing an
    ''' &lt;ol&gt; with an id from GetIdName("ol").
    ''' </summary>
    Private Sub InsNumber()
        Dim fullTag As String
        Dim insStr As String
        Dim k As Integer

        fullTag = GetFullTag(MailBody.SelectedText)
        SetUndo()

        If fullTag.StartsWith("<ol") And fullTag.EndsWith("</ol>") Then
            k = MailBody.SelectedText.LastIndexOf("</li>") + 6
            insStr = MailBody.SelectedText.Insert(k, "    <li>[" & GetIdName("Insert Text") & "]</li>" & vbCr)
            MailBody.SelectedText = insStr
            Dim f As Integer = MailBody.SelectionStart - insStr.Length
            MailBody.Select(f, insStr.Length)
        Else
            Dim txt As String = GetIdName("Insert Text")
            If MailBody.SelectedText.Length > 0 Then
                txt = MailBody.SelectedText
            End If
            Dim newList As String
            newList = "<ol id=""" & GetIdName("ol") & """>" & vbCr & "    <li>" & txt & "</li>" & vbCr & "    <li>[" _
                & GetIdName("Insert Text") & "]</li>" & vbCr & "</ol>"
            MailBody.SelectedText = newList
            Dim f As Integer = MailBody.SelectionStart - newList.Length
            MailBody.Select(f, newList.Length)
        End If
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

    ''' <summary>
    ''' Pressing Enter in the heading list applies the chosen level at once, the same as btnHeader.
    ''' </summary>
    Private Sub headinglist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles headinglist.KeyDown
        If e.KeyValue = Keys.Enter Then
            InsHeadings() ' Heading type has been selected
        End If
    End Sub

    Private Sub btnHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHeader.Click
        InsHeadings()
    End Sub

    ''' <summary>
    ''' Index 0 of headinglist removes a heading; any index above 0 is used directly as the level N
    ''' in &lt;hN&gt;. Unlike the other formatters, it examines MailBody.SelectedText itself rather
    ''' than GetFullTag's result.
    ''' </summary>
    Sub InsHeadings()
        Dim i As Integer
        Dim j As Integer
        Dim headsize As String
        Dim newhead As String
        Dim headtag As String
        Dim tagin As String
        Dim tagout As String
        Dim tagin2 As String
        Dim tagout2 As String
        Dim i2 As Integer
        Dim j2 As Integer

        Dim fullTag As String
        fullTag = MailBody.SelectedText

        If headinglist.SelectedIndex > 0 Then
            SetUndo()
            ' An existing heading gets the new level and keeps its attributes and content.
            If fullTag.StartsWith("<h") And fullTag.IndexOf("</h") > 0 Then
                i = fullTag.IndexOf(">") + 1
                tagout = Mid(fullTag, 1, i)
                ' The closing tag "</hN>" is five characters long, so j is the length of the inner
                ' content; this holds only for single-digit levels.
                j = fullTag.Length - (tagout.Length + 5)
                tagin = Mid(fullTag, tagout.Length + 1, j)
                ' Mid from position 4 drops "<hN" and keeps the rest of the opening tag; for
                ' example, "<h2 id=""t"">Hi</h2>" with index 3 becomes "<h3 id=""t"">Hi</h3>".
                headsize = "<h" & headinglist.SelectedIndex & Mid(tagout, 4)
                newhead = headsize & tagin & "</h" & headinglist.SelectedIndex & ">"
                MailBody.SelectedText = newhead
                SelectTag(newhead)
            ElseIf fullTag.StartsWith("<") And fullTag.EndsWith(">") Then
                newhead = "<h" & headinglist.SelectedIndex & ">" & fullTag & "</h" & headinglist.SelectedIndex & ">"
                MailBody.SelectedText = newhead
                SelectTag(newhead)
            Else
                ' Plain text is wrapped; a selection made only of whitespace and &nbsp; becomes a
                ' new heading through SelectNewTag instead.
                headtag = "<h" & headinglist.SelectedIndex & ">"
                Dim trimchars As Char() = {" "c, Chr(13), vbTab, vbLf, Chr(13)}
                Dim emptyCheck As String = fullTag.Trim(trimchars)
                ' A selection holding only &nbsp; also counts as empty. The new heading then gets
                ' &nbsp; so it is never empty.
                emptyCheck = emptyCheck.Replace("&nbsp;", "")
                If emptyCheck = "" Then
                    SelectNewTag(headtag & "&nbsp;" & "</h" & headinglist.SelectedIndex & ">")
                Else
                    headtag = headtag & fullTag & "</h" & headinglist.SelectedIndex & ">"
                    MailBody.SelectedText = headtag
                    SelectTag(headtag)
                End If
            End If
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        Else
            ' With index 0 and a heading selected, only the inner content is kept; with anything
            ' else selected, nothing happens and no undo point is set.
            If fullTag.StartsWith("<h") And fullTag.IndexOf("</h") > 0 Then
                i2 = fullTag.IndexOf(">") + 1
                tagout2 = Mid(fullTag, 1, i2)
                j2 = fullTag.Length - (tagout2.Length + 5)
                tagin2 = Mid(fullTag, tagout2.Length + 1, j2)
                SetUndo()
                MailBody.SelectedText = tagin2
                SelectTag(tagin2)
                WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Repeats the last insert recorded by SetLastInsert. The case names must match the strings
    ''' passed to SetLastInsert elsewhere; an unset or unknown value matches no case, and nothing
    ''' happens.
    ''' </summary>
    Private Sub btnInsertCode_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsertCode.ButtonClick
        Select Case lastinsert
            Case "img"
                InsertPicture()
            Case "table"
                InsTable()
            Case "row"
                AddTableRow()
            Case "col"
                InsTableColumn()
            Case "hr"
                ' The rule is inserted at the caret, replacing any selection, and the preview is
                ' not rebuilt here.
                SetUndo()
                MailBody.SelectedText = "<hr/>"
            Case "div"
                SelectNewTag(vbCr + "<div id=""" & GetIdName("Div") + """>" + vbCr + "&nbsp;" + vbCr + "</div>")
                ' The colour is set after SelectNewTag and applies to whatever MailBody has
                ' selected at that point.
                MailBody.SelectionColor = Color.Brown
            Case "sel"
                SelectHTML()
            Case "form"
                InsertForm()
            Case "button"
                SelectNewTag("<input id=""" & GetIdName("Button") & """ type=""button"" value=""Button"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "submit"
                SelectNewTag("<input id=""" & GetIdName("Submit") & """ type=""submit"" value=""Submit"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "reset"
                SelectNewTag("<input id=""" & GetIdName("Reset") & """ type=""reset"" value=""Reset"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "radio"
                SelectNewTag("<input id=""" & GetIdName("Radio") & """ checked=""checked"" name=""R1"" type=""radio"" value=""V1"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "text"
                SelectNewTag("<input id=""" & GetIdName("Text") & """ type=""text"" value=""Text"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "password"
                SelectNewTag("<input id=""" & GetIdName("Password") & """ type=""password"" value=""password"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "checkbox"
                SelectNewTag("<input id=""" & GetIdName("Checkbox") & """ type=""checkbox"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "hidden"
                SelectNewTag("<input id=""" & GetIdName("Hidden") & """ type=""hidden"" />")
                MailBody.SelectionColor = Color.BlueViolet
            Case "textarea"
                SelectNewTag("<textarea id=""" & GetIdName("TextArea") & """ cols=""20"" rows=""2"">[Type text here]</textarea>")
            Case "span"
                SelectNewTag("<span id=""" & GetIdName("label") + """>&nbsp;</span>")
                MailBody.SelectionColor = Color.Brown
        End Select
    End Sub

    Private Sub FormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormToolStripMenuItem.Click
        InsertForm()
    End Sub

    Private Sub ButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonToolStripMenuItem.Click
        ' Each menu insert handler inserts one fixed element with a fresh id from GetIdName,
        ' colours the selection and records its kind so that btnInsertCode can repeat it.
        SelectNewTag("<input id=""" & GetIdName("Button") & """ type=""button"" value=""button"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("button")
    End Sub

    Private Sub CheckboxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckboxToolStripMenuItem.Click
        SelectNewTag("<input id=""" & GetIdName("Checkbox") & """ type=""checkbox"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("checkbox")
    End Sub

    Private Sub SubmitButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitButtonToolStripMenuItem.Click
        SelectNewTag("<input id=""" & GetIdName("Submit") & """ type=""submit"" value=""submit"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("submit")
    End Sub

    Private Sub HiddenFieldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HiddenFieldToolStripMenuItem.Click
        SelectNewTag("<input id=""" & GetIdName("Hidden") & """ type=""hidden"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("hidden")
    End Sub

    Private Sub InputFieldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFieldToolStripMenuItem.Click
        SelectNewTag("<input id=""" & GetIdName("Text") & """ type=""text"" value=""Text"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("text")
    End Sub

    Private Sub PasswordFieldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordFieldToolStripMenuItem.Click
        SelectNewTag("<input id=""" & GetIdName("Password") & """ type=""password"" value=""password"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("password")
    End Sub

    Private Sub RadioButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonToolStripMenuItem.Click
        SelectNewTag("<input id=""" & GetIdName("Radio") & """ checked=""checked"" name=""R1"" type=""radio"" value=""V1"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("radio")
    End Sub

    Private Sub TextAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAreaToolStripMenuItem.Click
        SelectNewTag("<textarea id=""" & GetIdName("TextArea") & """ cols=""20"" rows=""2"">[Type text here]</textarea>")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("textarea")
    End Sub

    ''' <summary>
    ''' When a &lt;select&gt; is selected, an option is appended after its last "&lt;/option&gt;";
    ''' otherwise a new list with two options is inserted.
    ''' </summary>
    Private Sub SelectHTML()
        Dim fullTag As String
        fullTag = GetFullTag(MailBody.SelectedText)
        If fullTag.StartsWith("<select") And fullTag.EndsWith("</select>") Then
            ' "</option>" is nine characters long, so +10 also steps over the line break that
            ' follows it.
            Dim k As Integer = MailBody.SelectedText.LastIndexOf("</option>") + 10
            Dim insStr As String = MailBody.SelectedText.Insert(k, "    <option value=""item"">[" & GetIdName("item") & "]</option>" & vbCr)
            ' The undo point is taken after the new text is built but before MailBody changes.
            SetUndo()
            MailBody.SelectedText = insStr
            Dim f As Integer = MailBody.SelectionStart - insStr.Length
            MailBody.Select(f, insStr.Length)
        Else
            Dim s As String
            s = "<select id=""" & GetIdName("select") + """>" & vbCr & "    <option value=""item"">[" & _
            GetIdName("item") + "]</option>" & vbCr & "    <option value=""item"">[item]</option>" & vbCr & "</select>"
            SelectNewTag(s)
        End If
        ' Recording "sel" here covers both the menu item and the repeat button.
        SetLastInsert("sel")
    End Sub

    Private Sub DropDownListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropDownListToolStripMenuItem.Click
        SelectHTML()
    End Sub

    Private Sub ScriptTagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptTagToolStripMenuItem.Click
        ' The script tag is not recorded with SetLastInsert, so the repeat button keeps its
        ' previous command.
        SelectNewTag(vbCr + "<script type=""text/javascript"">" + vbCr + "</script>")
        MailBody.SelectionColor = Color.Red
    End Sub

    Private Sub PictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureToolStripMenuItem.Click, PictureToolStripMenuItem2.Click, PictureToolStripMenuItem1.Click
        InsertPicture()
    End Sub

    Private Sub TableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableToolStripMenuItem.Click
        InsTable()
    End Sub

    Private Sub RowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRowToolStripMenuItem.Click, RowToolStripMenuItem.Click
        AddTableRow()
    End Sub

    Private Sub ColumnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddColumnToolStripMenuItem.Click, ColumnToolStripMenuItem.Click
        InsTableColumn()
    End Sub

    Private Sub HorizontalLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalLineToolStripMenuItem.Click
        ' Works the same as the "hr" case of the repeat button, and also records the kind.
        SetUndo()
        MailBody.SelectedText = "<hr/>"
        SetLastInsert("hr")
    End Sub

    Private Sub ResetButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButtonToolStripMenuItem.Click
        SelectNewTag("<input id=""" & GetIdName("Reset") & """ type=""reset"" value=""Reset"" />")
        MailBody.SelectionColor = Color.BlueViolet
        SetLastInsert("reset")
    End Sub

    Private Sub DivisionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DivisionToolStripMenuItem.Click
        SelectNewTag(vbCr + "<div id=""" & GetIdName("Div") + """>" + vbCr + "&nbsp;" + vbCr + "</div>" + vbCr)
        MailBody.SelectionColor = Color.Brown
        SetLastInsert("div")
    End Sub

    Private Sub btnInsertParagraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertParagraph.Click
        InsertParagraph()
    End Sub

    Private Sub LabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelToolStripMenuItem.Click
        SelectNewTag("<span id=""" & GetIdName("label") + """>&nbsp;</span>")
        MailBody.SelectionColor = Color.Brown
        SetLastInsert("span")
    End Sub

    ''' <summary>
    ''' The picture markup comes from PictureDialog.Picture; cancelling inserts nothing and leaves
    ''' the recorded insert kind as it was.
    ''' </summary>
    Private Sub InsertPicture()
        Dim fullTag As String
        Dim t As DialogResult
        fullTag = GetTag(MailBody.SelectedText)
        Dim imageDg As New PictureDialog
        t = imageDg.ShowDialog()
        If t = DialogResult.OK Then
            SelectNewTag(imageDg.Picture)
            MailBody.SelectionColor = Color.Green
            SetLastInsert("img")
        End If
    End Sub

    Sub InsTable()
        Dim fullTag As String
        Dim t As DialogResult
        fullTag = MailBody.SelectedText
        Dim tableDg As New TableDialog
        t = tableDg.ShowDialog
        If t = DialogResult.OK Then
            ' Inserts the markup from TableDialog.mTable only when the dialog returns OK.
            SelectNewTag(tableDg.mTable)
            SetLastInsert("table")
        End If
    End Sub

    ''' <summary>
    ''' Appends a row to a selected table, with as many cells as its first row. An empty GetFullTag
    ''' result shows a message, and any other selection that is not a table does nothing.
    ''' </summary>
    Private Sub AddTableRow()
        Dim tagin As String
        Dim fullTag As String
        fullTag = GetFullTag(MailBody.SelectedText)
        If fullTag.Length > 0 Then
            If fullTag.StartsWith("<table") And fullTag.EndsWith("</table>") Then
                Dim startPos As Integer
                SetUndo()
                ' InStr is 1-based, matching Mid, so itemstr runs from the first "<tr" to just
                ' before the first "</tr>".
                startPos = InStr(fullTag, "<tr")
                Dim Length As Integer = InStr(fullTag, "</tr>") - startPos
                Dim itemstr As String = Mid(fullTag, startPos, Length)
                ' Cutting at the first ">" drops the "<tr ...>" attributes, so splitting on "<td"
                ' gives one piece per cell plus a leading remainder;
                ' "<tr><td>a</td><td>b</td></tr>" splits into three pieces, UBound 2, so the new
                ' row gets two cells.
                itemstr = Mid(itemstr, InStr(itemstr, ">"))
                Dim itemArray() As String = Split(itemstr, "<td")
                Dim newrowstring As String
                newrowstring = "    <tr>" & vbCr
                Dim k As Integer
                Dim newId As String
                newId = GetIdName("Insert")
                ' GetIdName("Td_") is expected to return "Td_" followed by a number; the digits
                ' are converted to Integer implicitly and become the first candidate cell id.
                k = GetIdName("Td_").Replace("Td_", "")
                Dim itr As Integer
                Dim found As Boolean
                For itr = 1 To UBound(itemArray)
                    found = False
                    ' The candidate id is raised until IdExist reports it free, and k then moves
                    ' past it so that cells in the same row never share an id.
                    Do
                        found = IdExist("Td_" & k)
                        If found Then k = k + 1
                    Loop Until found = False
                    newrowstring = newrowstring & "        <td id=""Td_" & k & """>&nbsp;</td>" & vbCr
                    k = k + 1
                Next
                newrowstring = newrowstring & "    </tr>" & vbCr
                ' As with list items, +6 steps past the last "</tr>" and the line break after it,
                ' so the new row goes after the final row.
                Dim p As Integer = fullTag.LastIndexOf("</tr>") + 6
                tagin = fullTag.Insert(p, newrowstring)
                ' Only the first occurrence of fullTag in the selection is replaced.
                MailBody.SelectedText = Replace(MailBody.SelectedText, fullTag, tagin, 1, 1)
                Dim j As Integer = MailBody.SelectionStart - tagin.Length
                ' The new selection starts one character before the inserted table and is one
                ' character longer than it.
                MailBody.Select(j - 1, tagin.Length + 1)
                SetLastInsert("row")
                WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            End If
        Else
            MsgBox("Select table to add rows -")
        End If

    End Sub

    ''' <summary>
    ''' Adds one cell to the end of every row of a selected table.
    ''' </summary>
    Private Sub InsTableColumn()
        Dim fullTag As String
        Dim tagin As String
        fullTag = GetFullTag(MailBody.SelectedText)
        If fullTag.StartsWith("<table") And fullTag.EndsWith("</table>") Then
            SetUndo()
            ' From the text before the first "<tr", only the opening <table ...> tag is kept;
            ' piece 0 of the split is not otherwise used.
            Dim tagout As String = Mid(fullTag, 1, fullTag.IndexOf(">") + 1)
            Dim itemArray() As String = Split(fullTag, "<tr")
            Dim m As Integer
            Dim n As Integer
            tagin = tagout & vbCr
            Dim k As Integer
            Dim found As Boolean
            m = GetIdName("Td_").Replace("Td_", "")
            For n = 1 To UBound(itemArray)
                ' Split removed the "<tr" separator, so it is put back before the cell is
                ' inserted.
                itemArray(n) = "<tr" + itemArray(n)
                ' The new cell goes before each piece's last "</tr>"; the final piece also holds
                ' "</table>", which stays after it.
                k = itemArray(n).LastIndexOf("</tr>")
                found = False
                Do
                    ' Ids are allocated the same way as in AddTableRow, with m shared across all
                    ' rows so that every new cell gets a distinct id.
                    found = IdExist("Td_" & m)
                    If found Then m = m + 1
                Loop Until found = False
                itemArray(n) = itemArray(n).Insert(k, "   <td id=""Td_" & m & """>&nbsp;</td>" & vbCr)
                m = m + 1
                tagin = tagin + itemArray(n)
            Next
            MailBody.SelectedText = Replace(MailBody.SelectedText, fullTag, tagin)
            Dim j As Integer = MailBody.SelectionStart - tagin.Length
            MailBody.Select(j, tagin.Length + 1)
            SetLastInsert("col")
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        Else
            ' This message appears for any selection that is not a whole table.
            MsgBox("Select row to add column")
        End If
    End Sub

    ''' <summary>
    ''' Toggles a paragraph: an existing &lt;p&gt; loses its opening tag and every "&lt;/p&gt;",
    ''' while any other element is wrapped in a new &lt;p&gt; with an id from GetIdName("para").
    ''' </summary>
    Private Sub InsertParagraph()
        Dim fullTag As String
        Dim tagout As String
        Dim tagin As String
        fullTag = GetFullTag(MailBody.SelectedText)
        SetUndo()
        If fullTag.StartsWith("<p") And fullTag.EndsWith("</p>") Then
            Dim i As Integer = fullTag.IndexOf(">") + 1
            tagout = Mid(fullTag, 1, i)
            tagin = Replace(fullTag, tagout, "", 1, 1)
            tagin = Replace(tagin, "</p>", "", 1, -1)
            MailBody.SelectedText = MailBody.SelectedText.Replace(fullTag, tagin)
            SelectTag(tagin)
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)

        ElseIf fullTag.StartsWith("<") And fullTag.EndsWith(">") Then
            tagin = "<p id=""" & GetIdName("para") & """>" & fullTag & "</p>"
            MailBody.SelectedText = Replace(MailBody.SelectedText, fullTag, tagin)
            SelectTag(tagin)
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        Else
            ' Plain selected text is not wrapped. A new paragraph holding &nbsp; goes in through
            ' SelectNewTag.
            tagin = "<p id=""" & GetIdName("para") & """>&nbsp;</p>"
            SelectNewTag(tagin)
        End If
    End Sub

    ''' <summary>
    ''' LinkDialog receives the selected text; on OK its htmlAnchor replaces the selection and is
    ''' selected again. Nothing happens outside HTML mode.
    ''' </summary>
    Private Sub InsertHyperLink()
        Dim linka As LinkDialog
        Dim ds As DialogResult
        If _MailHTML = True Then
            linka = New LinkDialog(MailBody.SelectedText)
            ds = linka.ShowDialog
            If ds = DialogResult.OK Then
                SetUndo()
                MailBody.SelectedText = linka.htmlAnchor
                Dim f As Integer = MailBody.SelectionStart - linka.htmlAnchor.Length
                MailBody.Select(f, linka.htmlAnchor.Length)
                WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the InsUnderline toggle, but only an opening tag written exactly as "&lt;b&gt;"
    ''' is recognised; a bold element with attributes falls into the second case and gets wrapped in
    ''' &lt;b&gt;.
    ''' </summary>
    Private Sub BoldText()
        Dim tagin As String
        If _MailHTML = True Then
            ' Here SetUndo runs before the selection is even examined.
            SetUndo()
            Dim fullTag As String
            fullTag = GetFullTag(MailBody.SelectedText)
            If fullTag.StartsWith("<b>") And fullTag.EndsWith("</b>") Then
                tagin = Replace(fullTag, "<b>", "", 1, 1)
                tagin = Replace(tagin, "</b>", "", 1, -1)
                MailBody.SelectedText = MailBody.SelectedText.Replace(fullTag, tagin)
                SelectTag(tagin)
            ElseIf fullTag.StartsWith("<") And fullTag.EndsWith(">") Then
                tagin = "<b>" & fullTag & "</b>"
                MailBody.SelectedText = Replace(MailBody.SelectedText, fullTag, tagin)
                SelectTag(tagin)
            Else
                tagin = "<b>" & MailBody.SelectedText & "</b>"
                MailBody.SelectedText = tagin
                SelectTag(tagin)
            End If
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If
    End Sub

    ''' <summary>
    ''' PropertySheet opens on the selected text, and on OK its TagString replaces the selection.
    ''' </summary>
    Sub InsertForm()
        Dim DR As DialogResult
        Dim fullTag As String
        fullTag = MailBody.SelectedText
        Dim formDialog As New PropertySheet(fullTag)
        DR = formDialog.ShowDialog()
        If DR = Windows.Forms.DialogResult.OK Then
            SetUndo()
            MailBody.SelectedText = formDialog.TagString
            ' j + 1 equals SelectionStart minus the tag length, and the selected length is one
            ' less than the tag, so all of the inserted tag except its last character is selected.
            Dim j As Integer = MailBody.SelectionStart - (formDialog.TagString.Length + 1)
            MailBody.Select(j + 1, formDialog.TagString.Length - 1)
            SetLastInsert("form")
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If
        ' This refresh runs whether or not the dialog was confirmed.
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

End Class
