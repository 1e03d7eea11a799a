' Handles the mail editor form's events: file drag-and-drop, closing with a save prompt, and the
' startup sequence that loads a message, builds the field-insertion menus and checks activation.
' Load picks the opening message from the command-line arguments or a blank template, then calls
' newsave(False) so the save controls start disabled. The enabled state of btnSave acts as the
' unsaved-changes flag that FormClosing reads. Menus built by InsertMailTextField route clicks to
' SenderField_Click and ReceiverField_Click, which write field codes into MailBody at the caret.
Imports iVesCmpgnMngr
Imports System.Windows.Forms

Partial Public Class mailallclients
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and writes the same _mailfile path that FormClosing uses for its prompt and Load sets
    ''' for new messages.
    ''' </summary>
    Public Property MailFileName() As String
        Get
            Return _mailfile
        End Get
        Set(ByVal value As String)
            _mailfile = value
        End Set
    End Property

    Private Sub mailallclients_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' If the data is a file 
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Because of Exit For, only the first dropped file is opened; an empty array opens
            ' nothing.
            For i As Integer = 0 To files.Length - 1
                OpenEmailFile(files(i))
                Exit For
            Next
        End If
    End Sub

    Private Sub mailallclients_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub mailallclients_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' A file drop keeps the effect set in DragEnter; anything else shows the no-drop cursor.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

        Else
            ' If the data does not contain a file, display the 'No' symbol.
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub mailallclients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim response As Microsoft.VisualBasic.MsgBoxResult

        ' btnSave is enabled only after newsave(True), so the prompt appears only while there are
        ' unsaved changes.
        If btnSave.Enabled() Then
            Dim stringSplit As String() = _mailfile.Split("\"c)

            ' After reversing, index 0 holds the last path segment, e.g. "C:\docs\news.htm" gives
            ' "news.htm"; a path without a backslash yields the whole string.
            Array.Reverse(stringSplit)

            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the Yes/No/Cancel button set. Cancel
            ' keeps the form open, Yes saves first, and No closes without saving.
            response = MsgBox("Save changes to " & stringSplit(0) & " before exit?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore, "caldaRel Mailer")

            If response = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf response = MsgBoxResult.Yes Then
                saveMail()
            End If
        End If

        ' Each process in appslist that is still running is asked to close its main window; exited
        ' ones are skipped.
        For Each mProc As Process In appslist
            If mProc.HasExited = False Then
                mProc.CloseMainWindow()
            End If
        Next
    End Sub

    Private Sub mailallclients_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mcAppEvent As New System.Net.Mail.MailMessage
        ' mcAttach holds the Attachments collection of a fresh MailMessage, giving the form an
        ' empty attachment list to fill.
        mcAttach = mcAppEvent.Attachments

        SetMailHTML(True)
        init()

        ' Clears the save flag before any message is loaded; each load path below clears it again
        ' after filling MailBody.
        newsave(False)
        headinglist.SelectedIndex = 0
        MenuStrip1.Visible = False


        'load email style
        cssstyles.Items.Add("Style Names")

        cssstyles.SelectedIndex = 0


        If My.Application.CommandLineArgs.Count > 0 Then

            For Each arg As String In My.Application.CommandLineArgs
                ' Each argument is handled in order, so several file arguments open one after
                ' another.
                Select Case arg.ToLower
                    Case "/new"
                        _mailfile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\caldaRelMailer\Campaigns\Emails\untitled.htm"
                        Dim response As DialogResult
                        response = CreateNewMail.ShowDialog
                        If response = Windows.Forms.DialogResult.OK Then
                            ' The dialog's TempFile is read as Unicode text; if the dialog is not
                            ' confirmed, the whole application exits.
                            MailBody.Text = IO.File.ReadAllText(CreateNewMail.TempFile, System.Text.Encoding.Unicode)
                            HighlightIns()
                            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
                            newsave(False)
                        Else
                            System.Windows.Forms.Application.Exit()
                        End If

                    Case Else
                        ' A "+" in an argument is turned back into a space before the path is
                        ' opened.
                        OpenEmailFile(arg.Replace("+", " "))
                End Select
            Next
        Else
            _mailfile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\caldaRelMailer\Campaigns\Emails\untitled.htm"
            MailBody.Text = IO.File.ReadAllText(Application.StartupPath & "\templates\blanks\a-empty.htm", System.Text.Encoding.Unicode)
            HighlightIns()
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
            newsave(False)
        End If

        ' InsertMailTextField is called once per menu because a ToolStripMenuItem can belong to
        ' only one item collection; adding one item twice would move it.
        InsertToolStripMenuItem.DropDownItems.Add(InsertMailTextField())
        InsertToolStripMenuItem1.DropDownItems.Add(InsertMailTextField())


        btnInsertCode.DropDownItems.Add(InsertMailTextField())

        Dim ivu As New cynefen.caldaRelULA(My.Application.Info.CompanyName, "caldaRel Mailer", My.Settings.ProductCode)
        ' The Buy button shows only while the product is not activated; after the trial expires,
        ' cancelling the activation dialog closes the form.
        btnBuy.Visible = Not ivu.isActivated

        If ivu.isActivated = False Then
            If ivu.Trial.Expired Then
                Dim response As DialogResult
                response = ActivationForm.ShowDialog
                If response = System.Windows.Forms.DialogResult.Cancel Then
                    Me.Close()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds a fresh menu tree on every call: a sender submenu built from the iVes fields whose
    ''' code contains "Send_", and a receiver submenu with two fixed items.
    ''' </summary>
    Public Function InsertMailTextField()
        Dim MenuItem As New ToolStripMenuItem("Custom Text Field")
        Dim SubMenuItem As ToolStripMenuItem


        Dim SenderMenuItem As New ToolStripMenuItem("Sender's Info")

        For Each field As MailTextField In iVes.GetTextField()
            If field.Code.Contains("Send_") Then
                ' A field code such as "{Send_Name}" appears as the menu text "Name";
                ' SenderField_Click relies on this to find the code again.
                Dim caption As String = field.Code.Replace("Send_", "")
                caption = caption.Replace("{", "")
                caption = caption.Replace("}", "")

                SubMenuItem = New ToolStripMenuItem(caption)

                AddHandler SubMenuItem.Click, AddressOf SenderField_Click

                SenderMenuItem.DropDownItems.Add(SubMenuItem)
            End If
        Next

        MenuItem.DropDownItems.Add(SenderMenuItem)

        SubMenuItem = New ToolStripMenuItem("Reciever Info")
        Dim receiverItem As New ToolStripMenuItem("Name")
        AddHandler receiverItem.Click, AddressOf ReceiverField_Click

        SubMenuItem.DropDownItems.Add(receiverItem)

        receiverItem = New ToolStripMenuItem("Email Address")
        AddHandler receiverItem.Click, AddressOf ReceiverField_Click
        SubMenuItem.DropDownItems.Add(receiverItem)

        MenuItem.DropDownItems.Add(SubMenuItem)

        Return MenuItem
    End Function

    Public Sub ReceiverField_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' A sender that is not a menu item leaves item as Nothing, and the click is ignored.
        Dim item As ToolStripMenuItem = sender

        If item Is Nothing Then Exit Sub

        ' SetUndo runs before the selection is replaced, so the insertion can be undone.
        SetUndo()

        ' These captions must match the texts created in InsertMailTextField exactly, or nothing
        ' is inserted.
        If item.Text = "Name" Then
            MailBody.SelectedText = "{Recvr_Name}"
        ElseIf item.Text = "Email Address" Then
            MailBody.SelectedText = "{Recvr_Email}"
        End If
    End Sub

    Public Sub SenderField_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim item As ToolStripMenuItem = sender

        If item Is Nothing Then Exit Sub

        ' The field list is fetched again on each click, and every matching code is inserted in
        ' turn.
        Dim fields As List(Of MailTextField) = iVes.GetTextField()
        For Each field As MailTextField In fields
            ' The field whose code holds "Send_" plus the caption and its closing brace is inserted,
            ' after its own SetUndo call.
            If field.Code.Contains("Send_" & item.Text & "}") = True Then
                SetUndo()
                MailBody.SelectedText = field.Code
            End If
        Next

    End Sub

    Public Sub SetupMailHost()

        ' Writes fixed site and image addresses into the mail host settings through
        ' UpdateMailHost.
        Dim mh As New iVesCnfg.mcMailHost
        mh.WebSite = "http://mailcenter.example/"
        mh.ImageUrl = "http://mailcenter.example/images/"
        iVesCnfg.iVesSettings.UpdateMailHost(mh)
    End Sub

    Public Sub newsave(setsave As Boolean)
        ' True enables both the toolbar and the menu save controls, and False disables both, so
        ' the two always stay in step.
        If setsave Then
            btnSave.Enabled = True
            SaveToolStripMenuItem.Enabled = True
        Else
            btnSave.Enabled = False
            SaveToolStripMenuItem.Enabled = False
        End If

    End Sub
End Class
