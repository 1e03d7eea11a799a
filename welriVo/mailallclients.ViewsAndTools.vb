Imports System.ComponentModel
Imports iVesCmpgnMngr
Imports System.IO
Imports System.Security.Cryptography
Imports TrackingApp
Imports Microsoft.Win32


Partial Public Class mailallclients
    Inherits System.Windows.Forms.Form


    Public Sub UpdateTagLabel()
        clearTagLabel()
        If Not _ParentElement Is Nothing Then
            ParentLabel.Text = "<" & _ParentElement.TagName.ToLower & ">"
            If Not _ParentElement.Id Is Nothing Then
                ParentLabel.ToolTipText = _ParentElement.Id
            End If
        End If
        If Not _CurrentElement Is Nothing Then
            taglabel.Text = "<" & _CurrentElement.TagName.ToLower & ">"
            If Not _CurrentElement.Id Is Nothing Then
                taglabel.ToolTipText = _CurrentElement.Id
            End If
        End If
        If Not _ChildElement Is Nothing Then
            ChildLabel.Text = "<" & _ChildElement.TagName.ToLower & ">"
            If Not _ChildElement.Id Is Nothing Then
                ChildLabel.ToolTipText = _ChildElement.Id
            End If
            ChildLabel.Visible = True
        Else
            ChildLabel.Visible = False
        End If
    End Sub

    Private Sub ParentLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParentLabel.ButtonClick, ParentToolStripMenuItem.Click
        ClearElements()
        clearTagLabel()
        If Not _ParentElement Is Nothing Then
            If Not _ParentElement.Parent Is Nothing Then
                _ChildElement = _CurrentElement
                _CurrentElement = _ParentElement
                If _ParentElement.Parent.TagName.ToLower = "tbody" Then
                    _ParentElement = _ParentElement.Parent.Parent
                Else
                    _ParentElement = _CurrentElement.Parent
                End If

                FindCurrentTag(_CurrentElement)
                _CurrentElement.Style = "border:thin solid gray;"
                _CurrentElement.ScrollIntoView(True)
            Else
                FindCurrentTag(_ParentElement)
                _ParentElement.Style = "border:thin solid gray;"
                _ParentElement.ScrollIntoView(True)
            End If
        End If
        UpdateTagLabel()
    End Sub

    Private Sub ChildLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChildLabel.ButtonClick, ChildTagToolStripMenuItem.Click
        If Not _ChildElement Is Nothing Then
            If Not _ChildElement.Children.Count <= 0 Then
                _ParentElement = _CurrentElement
                _CurrentElement = _ChildElement
                If _CurrentElement.CanHaveChildren AndAlso _CurrentElement.Children.Count > 0 Then
                    If _CurrentElement.Children(0).CanHaveChildren Then
                        If _CurrentElement.Children(0).Children.Count > 0 Then
                            If _CurrentElement.FirstChild.TagName.ToLower = "tbody" Then
                                _ChildElement = _CurrentElement.Children(0).Children(0)
                            Else
                                _ChildElement = _CurrentElement.Children(0)
                            End If
                        Else
                            _ChildElement = _CurrentElement.Children(0)
                        End If
                    ElseIf _CurrentElement.Children(0).TagName <> "BR" Then
                        _ChildElement = _CurrentElement.Children(0)
                    End If
                End If
                FindCurrentTag(_CurrentElement)
            Else
                FindCurrentTag(_ChildElement)
            End If
            ClearElements()
            UpdateTagLabel()
            _ChildElement.Style = "border:thin solid gray;"
            _ChildElement.ScrollIntoView(True)
        End If
    End Sub

    Private Sub taglabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles taglabel.ButtonClick, CurrentTagToolStripMenuItem.Click
        FindCurrentTag(_CurrentElement)
    End Sub

    Private Sub TagContentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagContentToolStripMenuItem.Click, TagContentToolStripMenuItem1.Click, TagContentToolStripMenuItem2.Click, CurrentToolStripMenuItem.Click, ParentToolStripMenuItem1.Click, ChildToolStripMenuItem.Click
        ClearElements()
        Dim tsi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If tsi.Name = "TagContentToolStripMenuItem" Or tsi.Name = "CurrentToolStripMenuItem" Then
            If Not _CurrentElement Is Nothing Then
                findText(_CurrentElement)
                _CurrentElement.Style = "border:thin solid gray;"
            End If
        ElseIf tsi.Name = "TagContentToolStripMenuItem1" Or tsi.Name = "ChildToolStripMenuItem" Then
            If Not _ChildElement Is Nothing Then
                findText(_ChildElement)
                _ChildElement.Style = "border:thin solid gray;"
            End If
        ElseIf tsi.Name = "TagContentToolStripMenuItem2" Or tsi.Name = "ParentToolStripMenuItem1" Then
            If Not _ParentElement Is Nothing Then
                findText(_ParentElement)
                _ParentElement.Style = "border:thin solid gray;"
            End If
        End If
    End Sub

    Private Sub NextSiblingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextSiblingToolStripMenuItem.Click, NextSibblingToolStripMenuItem.Click
        ClearElements()
        Dim skip As String = "uUbBiI"
        Dim tsi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If tsi.Name = "NextSiblingToolStripMenuItem" Then
            If Not _CurrentElement Is Nothing AndAlso _CurrentElement.NextSibling IsNot Nothing Then
                _CurrentElement = _CurrentElement.NextSibling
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
                                _ChildElement = _CurrentElement.Children(0)
                            End If
                        ElseIf _CurrentElement.Children(0).TagName <> "BR" Then
                            _ChildElement = _CurrentElement.Children(0)
                        End If
                    Else
                        _ChildElement = Nothing
                    End If
                Else
                    _ChildElement = Nothing
                End If
                If skip.Contains(_CurrentElement.TagName) Then
                    MailBody.SelectionStart += MailBody.SelectionLength
                    GetSelectedTag()
                    MailBody.Focus()
                ElseIf "hrHRbrBR".Contains(_CurrentElement.TagName) Then
                    MailBody.SelectionStart += MailBody.SelectionLength
                    GetSelectedTag()
                    MailBody.Focus()
                Else
                    FindCurrentTag(_CurrentElement)
                End If
                UpdateTagLabel()
                _CurrentElement.Style = "border:thin solid gray;"
            ElseIf Not _CurrentElement Is Nothing AndAlso Not _CurrentElement.Parent Is Nothing Then
                If Not _CurrentElement.Parent.FirstChild Is Nothing Then
                    _CurrentElement = _CurrentElement.Parent.FirstChild
                ElseIf _CurrentElement.Parent.Children.Count > 0 Then
                    _CurrentElement = _CurrentElement.Parent.Children(0)
                End If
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
                                _ChildElement = _CurrentElement.Children(0)
                            End If
                        ElseIf _CurrentElement.Children(0).TagName <> "BR" Then
                            _ChildElement = _CurrentElement.Children(0)
                        End If
                    Else
                        _ChildElement = Nothing
                    End If
                End If
                UpdateTagLabel()
                FindCurrentTag(_CurrentElement)
                _CurrentElement.Style = "border:thin solid gray;"
            End If
        ElseIf tsi.Name = "NextSibblingToolStripMenuItem" Then
            If Not _ChildElement Is Nothing AndAlso _ChildElement.NextSibling IsNot Nothing Then
                If "hrHRbrBR".Contains(_ChildElement.NextSibling.TagName) Then
                    If MailBody.SelectedText.StartsWith("<" & _ChildElement.TagName.ToLower) Then
                        MailBody.SelectionStart += MailBody.SelectionLength
                    Else
                        MailBody.SelectionStart = MailBody.Text.IndexOf("<" & _ChildElement.NextSibling.TagName.ToLower, MailBody.SelectionStart + 1)
                    End If
                    _ChildElement = _ChildElement.NextSibling
                    GetSelectedTag()
                    MailBody.Focus()
                ElseIf "uUbBiI".Contains(_ChildElement.NextSibling.TagName) Then
                    _ChildElement = _ChildElement.NextSibling
                    MailBody.SelectionStart += MailBody.SelectionLength
                    GetSelectedTag()
                    MailBody.Focus()
                Else
                    _ChildElement = _ChildElement.NextSibling
                    FindCurrentTag(_ChildElement)
                End If
                UpdateTagLabel()
                _ChildElement.Style = "border:thin solid gray;"
            ElseIf Not _ChildElement Is Nothing AndAlso Not _ChildElement.Parent Is Nothing Then
                If _ChildElement.Parent.Children.Count > 0 Then
                    _ChildElement = _ChildElement.Parent.Children(0)
                    UpdateTagLabel()
                    FindCurrentTag(_ChildElement)
                    _ChildElement.Style = "border:thin solid gray;"
                End If
            End If
        End If
    End Sub

    Private Sub TagContainerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagContainerToolStripMenuItem.Click
        ClearElements()
        FindCurrentTag(_ParentElement)
        If Not _ParentElement Is Nothing Then
            _ParentElement.Style = "border:thin solid gray;"
        End If
    End Sub

    Private Sub SelectTagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectTagToolStripMenuItem.Click
        ClearElements()
        If Not _CurrentElement Is Nothing Then
            FindCurrentTag(_CurrentElement)
            _CurrentElement.Style = "border:thin solid gray;"
        End If
    End Sub

    Private Sub SelectContentsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectContentsToolStripMenuItem1.Click
        ClearElements()
        If Not _CurrentElement Is Nothing Then
            _CurrentElement.Style = "border:thin solid gray;"
            findText(_CurrentElement)
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem2.Click
        SetUndo()
        MailBody.SelectedText = ""
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
    End Sub

    Private Sub MailCenterUserGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailCenterUserGuideToolStripMenuItem.Click, UserManualToolStripMenuItem.Click
        Help.ShowHelp(Me, "caldaRelmailer.chm", "EmailBuilder.htm")
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click

    End Sub

    Private Sub TextZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextZoom.SelectedIndexChanged
        Dim strZoom As String
        Dim dblZoom As Double
        Dim dblNewZoom As Double
        strZoom = TextZoom.Text
        dblZoom = Double.Parse(strZoom.Trim("%"c))
        dblNewZoom = dblZoom / 100
        MailBody.ZoomFactor = 1
        MailBody.ZoomFactor = dblNewZoom
    End Sub

    Private Sub HTMLViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTMLViewerToolStripMenuItem.Click
        If btnSave.Enabled Then
            Dim answer As MsgBoxResult = MsgBox("Save changes to " & Path.GetFileName(_mailfile) & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "caldaRel Mail Editor")
            If answer = MsgBoxResult.Cancel Then Exit Sub
            If answer = MsgBoxResult.Yes Then saveMail()
        End If

        appslist.Add(StartNew(New ProcessStartInfo("iVesHTMLViewer.exe", New Uri(_mailfile).AbsoluteUri)))
    End Sub

    Public Function StartNew(ByVal startinfo As ProcessStartInfo) As Process
        Dim procStart As New Process
        procStart.StartInfo = startinfo
        procStart.Start()
        Return procStart
    End Function

    Private Sub InternetExplorerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetExplorerToolStripMenuItem1.Click
        If btnSave.Enabled Then
            Dim answer As MsgBoxResult = MsgBox("Save changes to " & Path.GetFileName(_mailfile) & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "caldaRel Mail Editor")
            If answer = MsgBoxResult.Cancel Then Exit Sub
            If answer = MsgBoxResult.Yes Then saveMail()
        End If
        Dim temp As String = Application.StartupPath & "\Temp"
        If Not Directory.Exists(temp) Then Directory.CreateDirectory(temp)
        File.WriteAllText(temp & "\" & Path.GetFileName(_mailfile), iVes.BuildEmail(MailBody.Text))

        Dim procStart As Process = StartNew(New ProcessStartInfo("IExplore.exe", New Uri(temp & "\" & Path.GetFileName(_mailfile)).LocalPath))
        procStart.EnableRaisingEvents = True
        AddHandler procStart.Exited, AddressOf Preview_Exited 'hook up the exited event
        appslist.Add(procStart)
    End Sub
    Private Sub Preview_Exited(ByVal sender As Object, ByVal e As EventArgs)
        Dim preview As Process = CType(sender, Process)
        Dim tempFile As String = preview.StartInfo.Arguments
        If tempFile = "" Then tempFile = preview.StartInfo.FileName
        System.IO.File.Delete(tempFile)
    End Sub

    Private Sub DefaultBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultBrowserToolStripMenuItem.Click
        If btnSave.Enabled Then
            Dim answer As MsgBoxResult = MsgBox("Save changes to " & Path.GetFileName(_mailfile) & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "caldaRel Mail Editor")
            If answer = MsgBoxResult.Cancel Then Exit Sub
            If answer = MsgBoxResult.Yes Then saveMail()
        End If
        If Not Directory.Exists("Temp") Then Directory.CreateDirectory("Temp")
        File.WriteAllText("Temp\" & Path.GetFileName(_mailfile), iVes.BuildEmail(MailBody.Text))

        Dim procStart As Process = StartNew(New ProcessStartInfo(Application.StartupPath & "\Temp\" & Path.GetFileName(_mailfile)))
        procStart.EnableRaisingEvents = True
        AddHandler procStart.Exited, AddressOf Preview_Exited 'hook up the exited event
    End Sub

    Public Function IsMailBodyHtml() As Boolean
        Dim text As String = MailBody.Text.Trim(" "c, vbCr, vbCr, vbLf, vbCr).ToLower
        If text.StartsWith("<html") And text.EndsWith("</html>") Then
            Return True
        End If
        Return False
    End Function

    Private Sub TagInnerText_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TagInnerText.KeyPress
        If e.KeyChar = vbCr Then
            WebBrowser1.Focus()
        End If
    End Sub

    Private Sub TagInnerText_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagInnerText.LostFocus

        If TagInnerText.Text.Trim = "" Then TagInnerText.Text = "&nbsp;"
        SetUndo()
        MailBody.SelectedText = TagInnerText.Text
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)

    End Sub

    Private Sub MenuStrip1_MenuActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStrip1.MenuActivate
        MenuStrip1.Visible = True
    End Sub

    Private Sub MenuStrip1_MenuDeactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStrip1.MenuDeactivate
        MenuStrip1.Visible = False
    End Sub

    Private Sub MainToolbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainToolbarToolStripMenuItem.Click
        ToolStrip1.Focus()
    End Sub

    Private Sub HTMLToolbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTMLToolbarToolStripMenuItem.Click
        ToolStrip6.Focus()
    End Sub

    Private Sub DesignerToolbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignerToolbarToolStripMenuItem.Click
        ToolStrip2.Focus()
    End Sub

    Private Sub RefreshToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem1.Click
        HighlightIns()
        WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        updPreview = False
    End Sub

    Private Sub begintag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles begintag.Click
        MailBody.SelectionLength = 0
        statusmsg.Text = ""
    End Sub

    Private Sub endtag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles endtag.Click
        MailBody.SelectionStart += MailBody.SelectionLength
        MailBody.SelectionLength = 0
        statusmsg.Text = ""
    End Sub

    Public Sub AddToUndo(ByVal utxt As String)
        undoText.Add(utxt)
        btnUndo.Enabled = True
        Do While undoText.Count > 20
            undoText.RemoveAt(0)
        Loop
    End Sub

    Public Sub AddToRedo(ByVal utxt As String)
        redoText.Add(utxt)
        btnRedo.Enabled = True
        Do While redoText.Count > 20
            redoText.RemoveAt(0)
        Loop
    End Sub

    Public Sub SetUndo()
        AddToUndo(MailBody.Text)
        If redoText.Count > 0 Then
            redoText.Clear()
            btnRedo.Enabled = False
        End If
    End Sub

    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        If undoText.Count > 0 Then
            AddToRedo(MailBody.Text)
            MailBody.Text = undoText(undoText.Count - 1)
            undoText.RemoveAt(undoText.Count - 1)
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If
        If undoText.Count = 0 Then
            btnUndo.Enabled = False
        End If
    End Sub


    Private Sub btnRedo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedo.Click
        If redoText.Count > 0 Then
            AddToUndo(MailBody.Text)
            MailBody.Text = redoText(redoText.Count - 1)
            redoText.RemoveAt(redoText.Count - 1)
            WebBrowser1.DocumentText = iVes.SetMailTextField(MailBody.Text)
        End If
        If redoText.Count = 0 Then
            btnRedo.Enabled = False
        End If
    End Sub

    Private Sub btnImageHostPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImageHostPanel.Click, ImageHostPanelToolStripMenuItem.Click
        Me.Hide()
        BannerHTML.Show()
    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        Dim url As String
        url = AffiliateTracking.regGetBuyURL("caldaRel", "caldaRel Mailer", "0")
        If url Is Nothing Then
            url = "http://shop.example/default.aspx"
        End If
        Process.Start(url)
    End Sub

    Private Sub ActivationKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivationKeyToolStripMenuItem.Click, ActivateSoftwareToolStripMenuItem.Click
        Dim key As DialogResult = ActivationForm.ShowDialog()
    End Sub
End Class


Public Class StyleAttribute
    Public Property Name As String
    Public Property Text As String
    Public Property Location As String
End Class

Public Class MailUser
    Private regkey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Dralaria Enterprise\CSE Mail Center\User")
#Region "iMail Login"

    Private _UserName As String
    Public Property UserName() As String
        Get
            _UserName = regkey.GetValue("Name")
            Return _UserName
        End Get
        Set(ByVal Value As String)
            _UserName = Value
            regkey.SetValue("Name", _UserName)
        End Set
    End Property
    Private _PassID As String
    Public Property PassID() As String
        Get
            _PassID = regkey.GetValue("Password")
            Return _PassID
        End Get
        Set(ByVal Value As String)
            _PassID = Value
            regkey.SetValue("Password", _PassID)
        End Set
    End Property

    Private _remember As Boolean
    Public Property Remember() As Boolean
        Get
            _remember = regkey.GetValue("Remember", 0)
            Return _remember
        End Get
        Set(ByVal Value As Boolean)
            _remember = Value
            regkey.SetValue("Remember", _remember)
        End Set
    End Property
    Private _Autologin As Boolean
    Public Property Autologin() As Boolean
        Get
            _Autologin = regkey.GetValue("Autologin", 0)
            Return _Autologin
        End Get
        Set(ByVal Value As Boolean)
            _Autologin = Value
            regkey.SetValue("Autologin", _Autologin)
        End Set
    End Property
#End Region
#Region "Private Some Facts about me"
    Private _UserStatus As String
    Public Property UserStatus() As String
        Get
            _UserStatus = regkey.GetValue("UserStatus")
            Return _UserStatus
        End Get
        Set(ByVal Value As String)
            _UserStatus = Value
            regkey.SetValue("UserStatus", _UserStatus)
        End Set
    End Property
#End Region
End Class
