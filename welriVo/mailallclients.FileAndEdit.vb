Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Web
Imports iVesCnfg
Imports iVesCmpgnMngr

Partial Public Class mailallclients
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the given file after offering to save pending changes. btnSave being enabled serves as
    ''' the unsaved-changes flag.
    ''' </summary>
    Sub OpenEmailFile(ByVal filepath As String)
        If btnSave.Enabled Then
            Dim f = Path.GetFileName(filepath)
            Dim _opnmail = MsgBox("Save changes to " & f & "?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "caldaRel Mail Builder")
            ' Cancel keeps the current file open. Only Yes saves, and any other answer drops the
            ' edits.
            If _opnmail = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If _opnmail = MsgBoxResult.Yes Then
                saveMail()
            End If
        End If

        _mailfile = filepath
        undoText.Clear()
        redoText.Clear()
        Dim ext = Path.GetExtension(_mailfile)
        If LCase(ext) = ".htm" Or LCase(ext) = ".html" Then
            ' HTML is loaded as plain Unicode text so the tags stay visible and editable as
            ' source.
            MailBody.Text = IO.File.ReadAllText(_mailfile, System.Text.Encoding.Unicode)
            SetMailHTML(True)
            SplitContainer6.Panel2Collapsed = False
            Call HighlightIns()
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            ' Loading raises TextChanged, which calls newsave(True). newsave(False) must
            ' therefore come after loading so the fresh file is not marked as changed.
            newsave(False)
        ElseIf LCase(ext) = ".rtf" Then
            MailBody.LoadFile(_mailfile, RichTextBoxStreamType.RichText)
            SetMailHTML(False)
            SplitContainer6.Panel2Collapsed = True
            newsave(False)
        ElseIf LCase(ext) = ".txt" Then
            MailBody.LoadFile(_mailfile, RichTextBoxStreamType.PlainText)
            SetMailHTML(False)
            SplitContainer6.Panel2Collapsed = True
            newsave(False)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a path and saves the body in the format named by its extension. The chosen path
    ''' becomes the current mail file.
    ''' </summary>
    Sub saveAsMail()
        If FileIO.FileSystem.FileExists(_mailfile) Then
            ' The default extension is the file name's own: "offer.rtf" gives "rtf".
            SaveFileDialog1.DefaultExt = Path.GetExtension(_mailfile).TrimStart("."c)
        Else
            ' A path that does not exist yet, such as the untitled placeholder, defaults to HTML.
            SaveFileDialog1.DefaultExt = "htm"
        End If
        SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(_mailfile)
        SaveFileDialog1.Filter = "HTML files (*.htm *.html)|*.htm;*.html|Rich Text files (*.rtf)|*.rtf|Text files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.AddExtension = True

        Dim _savemailas = SaveFileDialog1.ShowDialog
        If _savemailas = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' The current file is switched before writing, so later Save calls go to the new path.
        _mailfile = SaveFileDialog1.FileName

        Dim ext = Path.GetExtension(_mailfile)
        If LCase(ext) = ".htm" Or LCase(ext) = ".html" Then
            ' HTML is kept as source text in the editor, so its text is written as it stands, in
            ' UTF-16 (Encoding.Unicode) as it is loaded, rather than RTF.
            IO.File.WriteAllText(_mailfile, MailBody.Text, System.Text.Encoding.Unicode)
            newsave(False)
        ElseIf LCase(ext) = ".rtf" Then
            MailBody.SaveFile(_mailfile, RichTextBoxStreamType.RichText)
            newsave(False)
        ElseIf LCase(ext) = ".txt" Then
            ' UTF-8, which LoadFile(PlainText) reads back.
            IO.File.WriteAllText(_mailfile, MailBody.Text)
            newsave(False)
        End If

    End Sub

    ''' <summary>
    ''' Saves to the current path in the format given by its extension, and sends placeholder names
    ''' to Save As.
    ''' </summary>
    Sub saveMail()
        Dim ext = LCase(Path.GetExtension(_mailfile))
        ' Names such as "untitled.htm" from NewMail go through Save As, so the placeholder is not
        ' overwritten by a plain Save.
        If LCase(Path.GetFileNameWithoutExtension(_mailfile)) = "untitled" Then
            saveAsMail()
        Else
            If ext = ".htm" Or ext = ".html" Then
                IO.File.WriteAllText(_mailfile, MailBody.Text, System.Text.Encoding.Unicode)
                newsave(False)
            ElseIf ext = ".rtf" Then
                MailBody.SaveFile(_mailfile, RichTextBoxStreamType.RichText)
                newsave(False)
            ElseIf ext = ".txt" Then
                IO.File.WriteAllText(_mailfile, MailBody.Text)
                newsave(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same save prompt as OpenEmailFile, then lets the user pick the file to open.
    ''' </summary>
    Sub openMail()

        If btnSave.Enabled Then
            Dim _opnmail = MsgBox("Save changes to " & Path.GetFileName(_mailfile) & "?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "caldaRel Mail Builder")
            If _opnmail = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If _opnmail = MsgBoxResult.Yes Then
                saveMail()
            End If
        End If

        undoText.Clear()
        redoText.Clear()
        OpenFileDialog1.FileName = _mailfile
        OpenFileDialog1.DefaultExt = "htm"
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.Title = "Open caldaRel Mail Builder File"
        OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(_mailfile)
        OpenFileDialog1.Filter = "HTML files (*.htm *.html)|*.htm;*.html|Rich Text files (*.rtf)|*.rtf|Text files (*.txt)|*.txt|All files (*.*)|*.*"

        Dim _opnmail1 = OpenFileDialog1.ShowDialog
        ' DialogResult.Cancel and MsgBoxResult.Cancel share the value 2, so this still catches a
        ' cancelled dialog.
        If _opnmail1 = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        _mailfile = OpenFileDialog1.FileName
        Dim ext = Path.GetExtension(_mailfile)
        If LCase(ext) = ".htm" Or LCase(ext) = ".html" Then
            MailBody.Text = IO.File.ReadAllText(_mailfile, System.Text.Encoding.Unicode)
            SetMailHTML(True)
            SplitContainer6.Panel2Collapsed = False
            Call HighlightIns()
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            newsave(False)
        ElseIf LCase(ext) = ".rtf" Then
            MailBody.LoadFile(_mailfile, RichTextBoxStreamType.RichText)
            SetMailHTML(False)
            SplitContainer6.Panel2Collapsed = True
            newsave(False)
        Else
            MailBody.LoadFile(_mailfile, RichTextBoxStreamType.PlainText)
            SetMailHTML(False)
            SplitContainer6.Panel2Collapsed = True
            newsave(False)
        End If


    End Sub

    Sub NewMail()

        If btnSave.Enabled Then
            Dim _wbfile = _mailfile.Split("\")
            Array.Reverse(_wbfile)
            Dim _nwmail = MsgBox("Save changes to " & _wbfile(0) & "?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "caldaRel Mailer")
            If _nwmail = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If _nwmail = MsgBoxResult.Yes Then
                saveMail()
            End If
        End If

        ' The "untitled" name is what makes saveMail route the first save through Save As.
        _mailfile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\caldaRelMailer\untitled.htm"
        undoText.Clear()
        redoText.Clear()

        ' In HTML mode the new body comes from CreateNewMail's temporary file. Cancelling that
        ' dialog leaves the editor text as it was.
        If _MailHTML Then
            Dim _createmail = CreateNewMail.ShowDialog
            If _createmail = Windows.Forms.DialogResult.OK Then
                MailBody.Text = IO.File.ReadAllText(CreateNewMail.TempFile, System.Text.Encoding.Unicode)
                Call HighlightIns()
                WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
                newsave(False)
            End If
        Else
            MailBody.Text = String.Empty
        End If
        MailBody.Focus()

    End Sub

    Private Sub btnSaveAs_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveAs.Click, SaveAsToolStripMenuItem.Click
        saveAsMail()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click, SaveToolStripMenuItem.Click
        saveMail()
    End Sub

    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click, NewMailMessageToolStripMenuItem.Click, NewToolStripButton.Click
        NewMail()
    End Sub

    Private Sub btnOpen_Click(sender As System.Object, e As System.EventArgs) Handles btnOpen.Click, OpenToolStripMenuItem.Click
        openMail()
    End Sub

    ''' <summary>
    ''' Returns the 1-based position of ext in the list, or 0 when it is absent. ext has no leading
    ''' dot and is compared case-insensitively, so "PDF" gives 6.
    ''' </summary>
    Function getIcon(ByVal ext As String) As Integer
        Dim t As Integer
        Dim _exticon() As String = {"doc", "docx", "rtf", "txt", "xls", "pdf", "jpg", "gif", "bmp", "png", "mp3", "zip"}
        t = 0
        For y = 0 To UBound(_exticon)
            If LCase(ext) = _exticon(y) Then
                t = y + 1
                Exit For
            End If
        Next
        getIcon = t
    End Function

    ''' <summary>
    ''' Setting goes through SetMailHTML so the menu checks, icon, preview pane and code button stay
    ''' in step with the flag.
    ''' </summary>
    Public Property MailHTML() As Boolean
        Get
            Return _MailHTML
        End Get
        Set(value As Boolean)
            SetMailHTML(value)
        End Set
    End Property

    ''' <summary>
    ''' The preview pane and code insertion are available only in HTML mode.
    ''' </summary>
    Sub SetMailHTML(ByVal isHTML As Boolean)
        If isHTML Then
            HTMLToolStripMenuItem1.Checked = True
            TextToolStripMenuItem1.Checked = False
            MailBodyFormat.Image = My.Resources.html
            _MailHTML = True
            SplitContainer6.Panel2Collapsed = False
            MailBody.DetectUrls = True
            btnInsertCode.Enabled = True
        Else
            HTMLToolStripMenuItem1.Checked = False
            TextToolStripMenuItem1.Checked = True
            MailBodyFormat.Image = My.Resources.text_dropcaps
            _MailHTML = False
            SplitContainer6.Panel2Collapsed = True
            MailBody.DetectUrls = True
            btnInsertCode.Enabled = False
        End If
    End Sub

    Private Sub HTMLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HTMLToolStripMenuItem1.Click
        SetMailHTML(True)
    End Sub

    Private Sub TextToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TextToolStripMenuItem1.Click
        SetMailHTML(False)
    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles MailCenterBrowserToolStripMenuItem.Click

        If btnSave.Enabled Then
            Dim _opnmail = MsgBox("Save changes to " & Path.GetFileName(_mailfile) & "?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "caldaRel Mail Editor")
            If _opnmail = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If _opnmail = MsgBoxResult.Yes Then
                saveMail()
            End If
        End If
        Dim _previewmail = StartNew(New ProcessStartInfo("iVesHTMLViewer.exe", New System.Uri(_mailfile).AbsoluteUri))

    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Seeds the find dialog with the selected text and runs one search over the whole body.
    ''' </summary>
    Public Sub goFind()

        findDialog.FindText.Text = MailBody.SelectedText
        Dim _find = findDialog.ShowDialog
        Dim found As Integer = -1
        If _find = Windows.Forms.DialogResult.OK Then
            If findDialog.CheckBox1.Checked Then
                If findDialog.RadioButtonDown.Checked Then
                    found = MailBody.Find(findDialog.FindText.Text, RichTextBoxFinds.MatchCase)
                Else
                    ' The flags are distinct bits, combined with Or.
                    found = MailBody.Find(findDialog.FindText.Text, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.Reverse)
                End If
            Else
                If findDialog.RadioButtonDown.Checked Then
                    found = MailBody.Find(findDialog.FindText.Text)
                Else
                    found = MailBody.Find(findDialog.FindText.Text, RichTextBoxFinds.Reverse)
                End If
            End If
        End If
        ' Find returns the match's index; selecting it here does not depend on Find highlighting it.
        If found > -1 Then MailBody.Select(found, findDialog.FindText.Text.Length)

    End Sub

    Public Sub goFindNext()

        Dim found As Integer
        If findDialog.CheckBox1.Checked Then
            If findDialog.RadioButtonDown.Checked Then
                ' Searching from the end of the current selection keeps the match already selected
                ' from being found again.
                found = MailBody.Find(findDialog.FindText.Text, MailBody.SelectionStart + MailBody.SelectionLength, RichTextBoxFinds.MatchCase)
            Else
                ' Up searches the text before the current selection, from its end.
                found = MailBody.Find(findDialog.FindText.Text, 0, MailBody.SelectionStart, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.Reverse)
            End If
        Else
            If findDialog.RadioButtonDown.Checked Then
                found = MailBody.Find(findDialog.FindText.Text, MailBody.SelectionStart + MailBody.SelectionLength, RichTextBoxFinds.None)
            Else
                found = MailBody.Find(findDialog.FindText.Text, 0, MailBody.SelectionStart, RichTextBoxFinds.Reverse)
            End If
        End If
        If found > -1 Then MailBody.Select(found, findDialog.FindText.Text.Length)

    End Sub

    Public Sub frtext()

        Dim found As Integer
        If FindReplace.CheckBox1.Checked Then
            If FindReplace.RadioButtonDown.Checked Then
                found = MailBody.Find(FindReplace.FindText.Text, MailBody.SelectionStart + MailBody.SelectionLength, RichTextBoxFinds.MatchCase)
            Else
                found = MailBody.Find(FindReplace.FindText.Text, 0, MailBody.SelectionStart, RichTextBoxFinds.MatchCase Or RichTextBoxFinds.Reverse)
            End If
        Else
            If FindReplace.RadioButtonDown.Checked Then
                found = MailBody.Find(FindReplace.FindText.Text, MailBody.SelectionStart + MailBody.SelectionLength, RichTextBoxFinds.None)
            Else
                found = MailBody.Find(FindReplace.FindText.Text, 0, MailBody.SelectionStart, RichTextBoxFinds.Reverse)
            End If
        End If
        If found > -1 Then MailBody.Select(found, FindReplace.FindText.Text.Length)

    End Sub

    Public Sub FindReplaceText()

        ' Replacement applies only after a find has left a match selected.
        If MailBody.SelectionLength > 0 Then
            MailBody.SelectedText = FindReplace.ReplaceText.Text
        End If

    End Sub

    Private Sub CutToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles CutToolStripButton.Click, CutToolStripMenuItem.Click, CutToolStripMenuItem1.Click, CutToolStripMenuItem2.Click
        ' SetUndo runs before the edit so the saved state is the text as it was. The preview is
        ' rebuilt afterwards because the source changed.
        SetUndo()
        MailBody.Cut()
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

    Private Sub CopyToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripButton.Click, CopyToolStripMenuItem.Click, CopyToolStripMenuItem1.Click, CopyToolStripMenuItem2.Click
        ' Copying leaves the text unchanged, so no undo state or preview refresh is needed.
        MailBody.Copy()
    End Sub

    Private Sub PasteToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PasteToolStripButton.Click, PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click, PasteToolStripMenuItem2.Click
        SetUndo()
        ' The editor holds the mail's source, so the clipboard's text is pasted, not its RTF.
        MailBody.Paste(DataFormats.GetFormat(DataFormats.Text))
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        MailBody.SelectAll()
    End Sub

    Private Sub UndoToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles UndoToolStripMenuItem1.Click
        MailBody.Undo()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteToolStripMenuItem.Click, DeleteToolStripMenuItem1.Click
        SetUndo()
        MailBody.SelectedText = ""
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

    ''' <summary>
    ''' Applies the font dialog's family, size and color to the selection as inline CSS. A span's
    ''' style is edited in place, and anything else is wrapped in a new span with a generated id. A
    ''' cancelled dialog changes nothing.
    ''' </summary>
    Public Sub ChangeFont()
        Dim ftag = GetFullTag(MailBody.SelectedText)
        FontDialog1.ShowColor = True
        FontDialog1.ShowEffects = True
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If ftag.StartsWith("<span") And ftag.EndsWith("</span>") Then
                ' pos is the 1-based length of the opening tag. For <span id="x">hi</span> the ">"
                ' sits at index 12, so pos is 13 and ptag is the whole <span id="x">.
                Dim pos = ftag.IndexOf(">") + 1
                Dim ptag = Mid(ftag, 1, pos)
                Dim spos = ptag.IndexOf("style=")
                Dim newtag As String = ""
                ' IndexOf gives -1 when there is no style attribute, and position 0 is always the
                ' "<", so only a positive value means the attribute exists.
                If spos > 0 Then
                    ' fstyle is the value between the quotes of style=, without a trailing ";". For
                    ' <span style="a:b;"> spos is 6 and fstyle is "a:b", so the trailing ";" stays
                    ' in the tag.
                    Dim fstyle = Mid(ptag, spos + 8, ptag.IndexOf("""", spos + 7) - (spos + 7)).TrimEnd(";"c)
                    Dim tagstyle = fstyle.Split(";")
                    tagstyle = SetStyleProperty(tagstyle, "font-family", FontDialog1.Font.FontFamily.Name)
                    tagstyle = SetStyleProperty(tagstyle, "font-size", FontDialog1.Font.Size & "px")
                    tagstyle = SetStyleProperty(tagstyle, "color", FontDialog1.Color.Name)
                    For i = 0 To UBound(tagstyle)
                        newtag = newtag & tagstyle(i) & ";"
                    Next
                    ' Trailing ";" is trimmed because the original final ";" after fstyle is still
                    ' in place once the new value is swapped in.
                    newtag = newtag.Trim(";")
                    ' Only the first match of fstyle inside the span is replaced, which is the
                    ' style value read above.
                    Dim nptag = Replace(ftag, fstyle, newtag, 1, 1)
                    MailBody.SelectedText = Replace(MailBody.SelectedText, ftag, nptag)
                    SelectTag(nptag)
                Else
                    newtag = " style=""font-family: " & FontDialog1.Font.FontFamily.Name & ";font-size:" & FontDialog1.Font.Size & "px;color:" & FontDialog1.Color.Name & ";"""
                    ' pos - 1 is the 0-based index of the opening tag's ">", so the new style
                    ' attribute goes just before it.
                    Dim ntag = ftag.Insert(pos - 1, newtag)
                    MailBody.SelectedText = Replace(MailBody.SelectedText, ftag, ntag)
                    SelectTag(ntag)
                End If
            ElseIf ftag.StartsWith("<") And ftag.EndsWith(">") Then
                Dim nftag = "<span id=""" & GetIdName("Label") & """ style=""font-family: " & FontDialog1.Font.FontFamily.Name & ";font-size: " & FontDialog1.Font.Size & "px;color: " & FontDialog1.Color.Name & ";"">" & ftag & "</span>"
                MailBody.SelectedText = Replace(MailBody.SelectedText, ftag, nftag)
                SelectTag(nftag)
            Else
                Dim nftag As String = "<span id=""" & GetIdName("Label") & """ style=""font-family: " & FontDialog1.Font.FontFamily.Name & ";font-size: " & FontDialog1.Font.Size & "px;color: " & FontDialog1.Color.Name & ";"">" & MailBody.SelectedText & "</span>"
                MailBody.SelectedText = nftag
                SelectTag(nftag)
            End If
        End If
    End Sub

    Private Sub btnFind_Click(sender As System.Object, e As System.EventArgs) Handles FindToolStripMenuItem.Click, btnFind.Click
        goFind()
    End Sub

    Private Sub btnReplace_Click(sender As System.Object, e As System.EventArgs) Handles ReplaceToolStripMenuItem.Click, btnReplace.Click
        GoReplace()
    End Sub

    Public Sub GoReplace()
        FindReplace.FindText.Text = MailBody.SelectedText
        Dim _find = FindReplace.ShowDialog
        ' OK from the dialog means find the next match.
        If _find = Windows.Forms.DialogResult.OK Then
            Call frtext()
        End If
        ' Yes means replace the current selection.
        If _find = Windows.Forms.DialogResult.Yes Then
            Call FindReplaceText()
        End If
    End Sub

    Private Sub btnRedo_Click(sender As System.Object, e As System.EventArgs) Handles RedoToolStripMenuItem1.Click
        MailBody.Redo()
    End Sub

    Private Sub FindNextToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles FindNextToolStripMenuItem1.Click
        Call goFindNext()
    End Sub

    Private Sub MailBody_Click(sender As System.Object, e As System.EventArgs) Handles MailBody.Click
        GetTagElements()
    End Sub

    ''' <summary>
    ''' Maps the tag selected in the HTML source to the matching element in the preview DOM. It
    ''' records that element with its parent and first child, outlines it and reports it in the
    ''' status bar.
    ''' </summary>
    Public Sub GetTagElements()
        statusmsg.Text = ""
        Dim findElement As Boolean = False
        ' The DOM lookups below need a loaded preview document, so rich-text and plain-text bodies
        ' are skipped.
        If IsMailBodyHtml() AndAlso WebBrowser1.Document IsNot Nothing Then
            GetSelectedTag()
            If MailBody.SelectedText.StartsWith("<") And MailBody.SelectedText.EndsWith(">") Then
                Dim tag = tgcon.loadTagProperty(MailBody.SelectedText)
                ClearElements()
                findElement = False
                If tag.Property.Count > 0 Then
                    For Each p In tag.Property
                        ' Only the first id attribute is checked. An empty id leaves findElement
                        ' False, so the positional lookup below runs instead.
                        If p.Name = "id" Then
                            If p.Value.Length > 0 Then
                                _CurrentElement = WebBrowser1.Document.GetElementById(p.Value)
                                findElement = True
                            End If
                            Exit For
                        End If
                    Next
                End If
                If tag.Property.Count = 0 Or findElement = False Then
                    Dim t = WebBrowser1.Document.GetElementsByTagName(tag.TagName)
                    ' d counts the "<tagname" openings up to the caret, starting from -1, so it
                    ' ends as the 0-based index of the selected tag among elements with that name.
                    Dim d As Integer = -1
                    Dim dx = -1
                    Do
                        ' Start dx + 1 plus this count ends the search window at SelectionStart +
                        ' TagName.Length + 3, or at the end of the text, so a tag opening at the
                        ' caret is still counted. For "p" with the caret at 40, every search stops
                        ' before index 44. A longer name that starts with this one is not counted.
                        dx = MailBody.Text.IndexOf("<" & tag.TagName, dx + 1, Math.Min(MailBody.SelectionStart - dx + tag.TagName.Length + 2, MailBody.Text.Length - dx - 1))
                        If dx > -1 AndAlso Not Mid(MailBody.Text, dx + tag.TagName.Length + 2, 1) Like "[A-Za-z0-9]" Then
                            d = d + 1
                        End If
                    Loop Until dx < 0
                    ' The element is taken only when the counted index exists in the preview's
                    ' collection for that tag name.
                    If t.Count > 0 And d < t.Count Then
                        _CurrentElement = t(d)
                    End If
                End If
                If _CurrentElement IsNot Nothing Then
                    If _CurrentElement.Parent IsNot Nothing Then
                        _ParentElement = _CurrentElement.Parent
                    End If
                    If _CurrentElement.CanHaveChildren = True And _CurrentElement.Children.Count > 0 Then
                        If _CurrentElement.Children.Count > 0 Then
                            If _CurrentElement.Children(0).CanHaveChildren Then
                                If _CurrentElement.Children(0).Children.Count > 0 Then
                                    ' When the first child is a TBODY, its own first child is
                                    ' taken instead.
                                    If _CurrentElement.Children(0).TagName = "TBODY" Then
                                        _ChildElement = _CurrentElement.Children(0).Children(0)
                                    Else
                                        _ChildElement = _CurrentElement.Children(0)
                                    End If
                                Else
                                    _ChildElement = _CurrentElement.FirstChild
                                End If
                            Else
                                ' A leading BR is not recorded as the child element.
                                If _CurrentElement.Children(0).TagName <> "BR" Then _ChildElement = _CurrentElement.Children(0)
                            End If
                        Else
                            _ChildElement = Nothing
                        End If
                    Else
                        _ChildElement = Nothing
                    End If
                    Call UpdateTagLabel()
                    ' The border outlines the element in the preview only, and the source text is
                    ' not changed.
                    _CurrentElement.Style = "border:thin solid gray;"
                    statusmsg.Text = "Selected Tag: <" & _CurrentElement.TagName.ToLower & ">"
                    If _CurrentElement.Id IsNot Nothing Then
                        statusmsg.Text = statusmsg.Text & " ID=" & _CurrentElement.Id
                    End If
                Else
                    statusmsg.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub MailBody_TextChanged(sender As System.Object, e As System.EventArgs) Handles MailBody.TextChanged
        ' Every edit marks the mail unsaved and flags the preview for refresh.
        newsave(True)
        updPreview = True
    End Sub
    Private Sub MailBody_SelectionChanged(sender As Object, e As EventArgs) Handles MailBody.SelectionChanged
        init()
    End Sub

    Private Sub MailBodyFormat_ButtonClick(sender As System.Object, e As System.EventArgs) Handles MailBodyFormat.ButtonClick
        If _MailHTML Then
            _MailHTML = False
        Else
            _MailHTML = True
        End If
        SetMailHTML(_MailHTML)
    End Sub

    ''' <summary>
    ''' Matches undo and redo, paste, and copy, cut and delete to the editor state and clipboard. It
    ''' runs on every selection change.
    ''' </summary>
    Public Sub init()

        UndoToolStripMenuItem1.Enabled = MailBody.CanUndo
        RedoToolStripMenuItem1.Enabled = MailBody.CanRedo

        If Clipboard.ContainsText Then
            PasteToolStripButton.Enabled = True
            PasteToolStripMenuItem.Enabled = True
            PasteToolStripMenuItem1.Enabled = True
        Else
            PasteToolStripButton.Enabled = False
            PasteToolStripMenuItem.Enabled = False
            PasteToolStripMenuItem1.Enabled = False
        End If

        If MailBody.SelectionLength > 0 Then
            CopyToolStripMenuItem.Enabled = True
            CopyToolStripMenuItem1.Enabled = True
            CopyToolStripButton.Enabled = True
            CutToolStripMenuItem.Enabled = True
            CutToolStripButton.Enabled = True
            CutToolStripMenuItem1.Enabled = True
            DeleteToolStripMenuItem.Enabled = True
            DeleteToolStripMenuItem1.Enabled = True
        Else
            CopyToolStripMenuItem.Enabled = False
            CopyToolStripMenuItem1.Enabled = False
            CopyToolStripButton.Enabled = False
            CutToolStripMenuItem.Enabled = False
            CutToolStripMenuItem1.Enabled = False
            CutToolStripButton.Enabled = False
            DeleteToolStripMenuItem.Enabled = False
            DeleteToolStripMenuItem1.Enabled = False
        End If
    End Sub

    Private Sub MailBody_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles MailBody.DragDrop
        If e.Data.GetDataPresent(DataFormats.Text) Then
            Dim varContents As Object = e.Data.GetData(DataFormats.Text)
            MailBody.SelectionLength = 0
            MailBody.SelectedText = CStr(varContents)
        End If
    End Sub

    Private Sub MailBody_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles MailBody.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub MailBody_PreviewKeyDown(sender As System.Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles MailBody.PreviewKeyDown
        ' Ctrl+Shift with this key repeats the click-time tag lookup from the keyboard.
        If e.Control And e.Shift And e.KeyValue = 219 Then
            GetTagElements()
        End If
    End Sub

    Private Sub btnHyperLink_Click(sender As System.Object, e As System.EventArgs) Handles btnHyperLink.Click _
, ConvertToHyperlinkToolStripMenuItem.Click, ConvertToHyperlinkToolStripMenuItem1.Click
        InsertHyperLink()
    End Sub


    Private Sub btnBold_Click(sender As Object, e As EventArgs) Handles btnBold.Click
        BoldText()
    End Sub

    Private Sub btnItalic_Click(sender As Object, e As EventArgs) Handles btnItalic.Click
        InsItalic()
    End Sub

    Private Sub btnBullet_Click(sender As Object, e As EventArgs) Handles btnBullet.Click, BulletToolStripMenuItem.Click
        ' HTML mode uses InsBullet, while the other modes toggle the RichTextBox's own bullet on
        ' the selection.
        If _MailHTML Then
            Call InsBullet()
        Else
            If MailBody.SelectionBullet Then
                MailBody.SelectionBullet = False
            Else
                MailBody.SelectionBullet = True
            End If
        End If
    End Sub

End Class
