Partial Class mailallclients
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mailallclients))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnOpen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.btnSaveAs = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MailBodyFormat = New System.Windows.Forms.ToolStripSplitButton
        Me.HTMLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TextToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSplitView = New System.Windows.Forms.ToolStripSplitButton
        Me.DesignBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitViewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MailCenterBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.btnImageHostPanel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.UserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivationKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextZoom = New System.Windows.Forms.ToolStripComboBox
        Me.btnBuy = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewMailMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindNextToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HTMLTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ParentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CurrentTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChildTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.TagContentToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.CurrentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ParentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ChildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SourceCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DesignerViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HTMLToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DesignerToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageHostPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MailCenterUserGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMailCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivateSoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.btnunderline = New System.Windows.Forms.ToolStripButton
        Me.btnItalic = New System.Windows.Forms.ToolStripButton
        Me.btnBold = New System.Windows.Forms.ToolStripButton
        Me.btnInsertParagraph = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.headinglist = New System.Windows.Forms.ToolStripComboBox
        Me.btnHeader = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFont = New System.Windows.Forms.ToolStripButton
        Me.btnTextColor = New System.Windows.Forms.ToolStripButton
        Me.BackgroundColor = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.btnStyle = New System.Windows.Forms.ToolStripDropDownButton
        Me.InlineStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cssstyles = New System.Windows.Forms.ToolStripComboBox
        Me.btncssStyle = New System.Windows.Forms.ToolStripDropDownButton
        Me.ModifyStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplyStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.btnBullet = New System.Windows.Forms.ToolStripButton
        Me.btnNumbering = New System.Windows.Forms.ToolStripButton
        Me.btnHyperLink = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.btnTagProperty = New System.Windows.Forms.ToolStripButton
        Me.btnInsertCode = New System.Windows.Forms.ToolStripSplitButton
        Me.PictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HorizontalLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DivisionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SubmitButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RadioButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InputFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasswordFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HiddenFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DropDownListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScriptTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.btnFind = New System.Windows.Forms.ToolStripButton
        Me.btnReplace = New System.Windows.Forms.ToolStripButton
        Me.btnUndo = New System.Windows.Forms.ToolStripButton
        Me.btnRedo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.MailBody = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AddRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HyperLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertToHyperlinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveHyperlinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BreakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BulletToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.statusmsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PropertyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectContentsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TagContainerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertHyperlinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertToHyperlinkToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveHyperlinkToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.HTMLViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InternetExplorerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TagInnerText = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ParentLabel = New System.Windows.Forms.ToolStripSplitButton
        Me.TagContentToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.taglabel = New System.Windows.Forms.ToolStripSplitButton
        Me.TagContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NextSiblingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChildLabel = New System.Windows.Forms.ToolStripSplitButton
        Me.TagContentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NextSibblingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.begintag = New System.Windows.Forms.ToolStripButton
        Me.endtag = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1176, 49)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleDescription = "Main Tool bar"
        Me.ToolStrip1.AccessibleName = "toolbar"
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HelpProvider1.SetHelpKeyword(Me.ToolStrip1, "EmailBuilderToolbars.htm")
        Me.HelpProvider1.SetHelpNavigator(Me.ToolStrip1, System.Windows.Forms.HelpNavigator.Topic)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.btnNew, Me.btnOpen, Me.ToolStripSeparator3, Me.btnSave, Me.btnSaveAs, Me.ToolStripSeparator2, Me.MailBodyFormat, Me.ToolStripSeparator9, Me.btnSplitView, Me.ToolStripSeparator10, Me.btnImageHostPanel, Me.ToolStripSeparator21, Me.HelpToolStripButton, Me.TextZoom, Me.btnBuy})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip1, True)
        Me.ToolStrip1.Size = New System.Drawing.Size(1176, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.TabStop = True
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnNew
        '
        Me.btnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(23, 22)
        Me.btnNew.Text = " New Mail Message"
        '
        'btnOpen
        '
        Me.btnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(23, 22)
        Me.btnOpen.Text = "Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(23, 22)
        Me.btnSave.Text = "Save"
        '
        'btnSaveAs
        '
        Me.btnSaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveAs.Image = CType(resources.GetObject("btnSaveAs.Image"), System.Drawing.Image)
        Me.btnSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(23, 22)
        Me.btnSaveAs.Text = "SaveAs"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'MailBodyFormat
        '
        Me.MailBodyFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTMLToolStripMenuItem1, Me.TextToolStripMenuItem1})
        Me.MailBodyFormat.Image = CType(resources.GetObject("MailBodyFormat.Image"), System.Drawing.Image)
        Me.MailBodyFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MailBodyFormat.Name = "MailBodyFormat"
        Me.MailBodyFormat.Size = New System.Drawing.Size(84, 22)
        Me.MailBodyFormat.Text = "Mail Body"
        Me.MailBodyFormat.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'HTMLToolStripMenuItem1
        '
        Me.HTMLToolStripMenuItem1.Checked = True
        Me.HTMLToolStripMenuItem1.CheckOnClick = True
        Me.HTMLToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HTMLToolStripMenuItem1.Image = CType(resources.GetObject("HTMLToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.HTMLToolStripMenuItem1.Name = "HTMLToolStripMenuItem1"
        Me.HTMLToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.HTMLToolStripMenuItem1.Text = "&HTML"
        Me.HTMLToolStripMenuItem1.ToolTipText = "Send Email in HTML Format"
        '
        'TextToolStripMenuItem1
        '
        Me.TextToolStripMenuItem1.CheckOnClick = True
        Me.TextToolStripMenuItem1.Image = CType(resources.GetObject("TextToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.TextToolStripMenuItem1.Name = "TextToolStripMenuItem1"
        Me.TextToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.TextToolStripMenuItem1.Text = "&Text"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'btnSplitView
        '
        Me.btnSplitView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesignBoxToolStripMenuItem, Me.TextOnlyToolStripMenuItem, Me.SplitViewsToolStripMenuItem, Me.PreviewToolStripMenuItem1})
        Me.btnSplitView.Image = CType(resources.GetObject("btnSplitView.Image"), System.Drawing.Image)
        Me.btnSplitView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplitView.Name = "btnSplitView"
        Me.btnSplitView.Size = New System.Drawing.Size(61, 22)
        Me.btnSplitView.Text = "View"
        Me.btnSplitView.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'DesignBoxToolStripMenuItem
        '
        Me.DesignBoxToolStripMenuItem.Image = CType(resources.GetObject("DesignBoxToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DesignBoxToolStripMenuItem.Name = "DesignBoxToolStripMenuItem"
        Me.DesignBoxToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.DesignBoxToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.DesignBoxToolStripMenuItem.Text = "Design Box"
        '
        'TextOnlyToolStripMenuItem
        '
        Me.TextOnlyToolStripMenuItem.Image = CType(resources.GetObject("TextOnlyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TextOnlyToolStripMenuItem.Name = "TextOnlyToolStripMenuItem"
        Me.TextOnlyToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.TextOnlyToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.TextOnlyToolStripMenuItem.Text = "Text Only"
        '
        'SplitViewsToolStripMenuItem
        '
        Me.SplitViewsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HorizontalToolStripMenuItem, Me.VerticalToolStripMenuItem})
        Me.SplitViewsToolStripMenuItem.Image = CType(resources.GetObject("SplitViewsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SplitViewsToolStripMenuItem.Name = "SplitViewsToolStripMenuItem"
        Me.SplitViewsToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SplitViewsToolStripMenuItem.Text = "Split Views"
        '
        'HorizontalToolStripMenuItem
        '
        Me.HorizontalToolStripMenuItem.CheckOnClick = True
        Me.HorizontalToolStripMenuItem.Image = CType(resources.GetObject("HorizontalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HorizontalToolStripMenuItem.Name = "HorizontalToolStripMenuItem"
        Me.HorizontalToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.HorizontalToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.HorizontalToolStripMenuItem.Text = "Horizontal"
        '
        'VerticalToolStripMenuItem
        '
        Me.VerticalToolStripMenuItem.CheckOnClick = True
        Me.VerticalToolStripMenuItem.Image = CType(resources.GetObject("VerticalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerticalToolStripMenuItem.Name = "VerticalToolStripMenuItem"
        Me.VerticalToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.VerticalToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.VerticalToolStripMenuItem.Text = "Vertical"
        '
        'PreviewToolStripMenuItem1
        '
        Me.PreviewToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MailCenterBrowserToolStripMenuItem})
        Me.PreviewToolStripMenuItem1.Image = CType(resources.GetObject("PreviewToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.PreviewToolStripMenuItem1.Name = "PreviewToolStripMenuItem1"
        Me.PreviewToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.PreviewToolStripMenuItem1.Text = "Preview"
        '
        'MailCenterBrowserToolStripMenuItem
        '
        Me.MailCenterBrowserToolStripMenuItem.Name = "MailCenterBrowserToolStripMenuItem"
        Me.MailCenterBrowserToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.MailCenterBrowserToolStripMenuItem.Text = "caldaRel Mail Viewer"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'btnImageHostPanel
        '
        Me.btnImageHostPanel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImageHostPanel.Image = Global.welriVo.My.Resources.Resources.actionConnect
        Me.btnImageHostPanel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnImageHostPanel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImageHostPanel.Name = "btnImageHostPanel"
        Me.btnImageHostPanel.Size = New System.Drawing.Size(30, 22)
        Me.btnImageHostPanel.Text = "Image Host Panel"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserManualToolStripMenuItem, Me.ActivationKeyToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(29, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'UserManualToolStripMenuItem
        '
        Me.UserManualToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.help_manual
        Me.UserManualToolStripMenuItem.Name = "UserManualToolStripMenuItem"
        Me.UserManualToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UserManualToolStripMenuItem.Text = "User Manual"
        '
        'ActivationKeyToolStripMenuItem
        '
        Me.ActivationKeyToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.application_key
        Me.ActivationKeyToolStripMenuItem.Name = "ActivationKeyToolStripMenuItem"
        Me.ActivationKeyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ActivationKeyToolStripMenuItem.Text = "Activation Key"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.ivmailcenterlogo
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'TextZoom
        '
        Me.TextZoom.AccessibleDescription = "zoom text"
        Me.TextZoom.AccessibleName = "dropdown"
        Me.TextZoom.Items.AddRange(New Object() {"10%", "25%", "50%", "75%", "100%", "125%", "150%", "200%", "400%", "800%", "1600%", "2400%", "3600%"})
        Me.TextZoom.Name = "TextZoom"
        Me.TextZoom.Size = New System.Drawing.Size(75, 25)
        Me.TextZoom.Text = "100%"
        Me.TextZoom.ToolTipText = "Zoom Text"
        '
        'btnBuy
        '
        Me.btnBuy.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnBuy.Image = Global.welriVo.My.Resources.Resources.BuyNowGreenButton
        Me.btnBuy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(45, 22)
        Me.btnBuy.Text = "Buy"
        Me.btnBuy.ToolTipText = "Buy caldaRel Mailer"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AccessibleDescription = "Menu toolstrip"
        Me.MenuStrip1.AccessibleName = "Menustrip"
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.HTMLTagToolStripMenuItem, Me.WindowsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1176, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.TabStop = True
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.AccessibleDescription = "File Menu"
        Me.FileToolStripMenuItem.AccessibleName = "menuitem"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMailMessageToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewMailMessageToolStripMenuItem
        '
        Me.NewMailMessageToolStripMenuItem.Image = CType(resources.GetObject("NewMailMessageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewMailMessageToolStripMenuItem.Name = "NewMailMessageToolStripMenuItem"
        Me.NewMailMessageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewMailMessageToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NewMailMessageToolStripMenuItem.Text = "New Mail Message"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Image = CType(resources.GetObject("SaveAsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.AccessibleDescription = "Edit Menu items"
        Me.EditToolStripMenuItem.AccessibleName = "menuitem"
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem1, Me.RedoToolStripMenuItem1, Me.CopyToolStripMenuItem, Me.CutToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem1, Me.FindToolStripMenuItem, Me.FindNextToolStripMenuItem1, Me.ReplaceToolStripMenuItem, Me.SelectAllToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem1
        '
        Me.UndoToolStripMenuItem1.Name = "UndoToolStripMenuItem1"
        Me.UndoToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.UndoToolStripMenuItem1.Text = "Undo"
        '
        'RedoToolStripMenuItem1
        '
        Me.RedoToolStripMenuItem1.Name = "RedoToolStripMenuItem1"
        Me.RedoToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.RedoToolStripMenuItem1.Text = "Redo"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.DeleteToolStripMenuItem1.Text = "Delete"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'FindNextToolStripMenuItem1
        '
        Me.FindNextToolStripMenuItem1.Name = "FindNextToolStripMenuItem1"
        Me.FindNextToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.FindNextToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.FindNextToolStripMenuItem1.Text = "Find Next"
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripMenuItem1})
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.RefreshToolStripMenuItem.Text = "&View"
        '
        'RefreshToolStripMenuItem1
        '
        Me.RefreshToolStripMenuItem1.Name = "RefreshToolStripMenuItem1"
        Me.RefreshToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RefreshToolStripMenuItem1.Size = New System.Drawing.Size(131, 22)
        Me.RefreshToolStripMenuItem1.Text = "Refresh"
        '
        'HTMLTagToolStripMenuItem
        '
        Me.HTMLTagToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParentToolStripMenuItem, Me.CurrentTagToolStripMenuItem, Me.ChildTagToolStripMenuItem, Me.ToolStripSeparator14, Me.TagContentToolStripMenuItem3})
        Me.HTMLTagToolStripMenuItem.Name = "HTMLTagToolStripMenuItem"
        Me.HTMLTagToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.HTMLTagToolStripMenuItem.Text = "HTML &Tag"
        '
        'ParentToolStripMenuItem
        '
        Me.ParentToolStripMenuItem.Name = "ParentToolStripMenuItem"
        Me.ParentToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.ParentToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ParentToolStripMenuItem.Text = "&Parent Tag"
        '
        'CurrentTagToolStripMenuItem
        '
        Me.CurrentTagToolStripMenuItem.Name = "CurrentTagToolStripMenuItem"
        Me.CurrentTagToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.CurrentTagToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CurrentTagToolStripMenuItem.Text = "&Current Tag"
        '
        'ChildTagToolStripMenuItem
        '
        Me.ChildTagToolStripMenuItem.Name = "ChildTagToolStripMenuItem"
        Me.ChildTagToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.ChildTagToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ChildTagToolStripMenuItem.Text = "C&hild Tag"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(175, 6)
        '
        'TagContentToolStripMenuItem3
        '
        Me.TagContentToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentToolStripMenuItem, Me.ParentToolStripMenuItem1, Me.ChildToolStripMenuItem})
        Me.TagContentToolStripMenuItem3.Name = "TagContentToolStripMenuItem3"
        Me.TagContentToolStripMenuItem3.Size = New System.Drawing.Size(178, 22)
        Me.TagContentToolStripMenuItem3.Text = "T&ag Content"
        '
        'CurrentToolStripMenuItem
        '
        Me.CurrentToolStripMenuItem.Name = "CurrentToolStripMenuItem"
        Me.CurrentToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.CurrentToolStripMenuItem.Text = "&Current"
        '
        'ParentToolStripMenuItem1
        '
        Me.ParentToolStripMenuItem1.Name = "ParentToolStripMenuItem1"
        Me.ParentToolStripMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ParentToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.ParentToolStripMenuItem1.Text = "&Parent"
        '
        'ChildToolStripMenuItem
        '
        Me.ChildToolStripMenuItem.Name = "ChildToolStripMenuItem"
        Me.ChildToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ChildToolStripMenuItem.Text = "C&hild"
        '
        'WindowsToolStripMenuItem
        '
        Me.WindowsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SourceCodeToolStripMenuItem, Me.DesignerViewToolStripMenuItem, Me.MainToolbarToolStripMenuItem, Me.HTMLToolbarToolStripMenuItem, Me.DesignerToolbarToolStripMenuItem, Me.ImageHostPanelToolStripMenuItem})
        Me.WindowsToolStripMenuItem.Name = "WindowsToolStripMenuItem"
        Me.WindowsToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.WindowsToolStripMenuItem.Text = "&Windows"
        '
        'SourceCodeToolStripMenuItem
        '
        Me.SourceCodeToolStripMenuItem.Name = "SourceCodeToolStripMenuItem"
        Me.SourceCodeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SourceCodeToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.SourceCodeToolStripMenuItem.Text = "&Source Code"
        '
        'DesignerViewToolStripMenuItem
        '
        Me.DesignerViewToolStripMenuItem.Name = "DesignerViewToolStripMenuItem"
        Me.DesignerViewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DesignerViewToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DesignerViewToolStripMenuItem.Text = "&Designer View"
        '
        'MainToolbarToolStripMenuItem
        '
        Me.MainToolbarToolStripMenuItem.Name = "MainToolbarToolStripMenuItem"
        Me.MainToolbarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.MainToolbarToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.MainToolbarToolStripMenuItem.Text = "Main Toolbar"
        '
        'HTMLToolbarToolStripMenuItem
        '
        Me.HTMLToolbarToolStripMenuItem.Name = "HTMLToolbarToolStripMenuItem"
        Me.HTMLToolbarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.HTMLToolbarToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.HTMLToolbarToolStripMenuItem.Text = "HTML Toolbar"
        '
        'DesignerToolbarToolStripMenuItem
        '
        Me.DesignerToolbarToolStripMenuItem.Name = "DesignerToolbarToolStripMenuItem"
        Me.DesignerToolbarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.DesignerToolbarToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DesignerToolbarToolStripMenuItem.Text = "Designer Toolbar"
        '
        'ImageHostPanelToolStripMenuItem
        '
        Me.ImageHostPanelToolStripMenuItem.Name = "ImageHostPanelToolStripMenuItem"
        Me.ImageHostPanelToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ImageHostPanelToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ImageHostPanelToolStripMenuItem.Text = "Image Host Panel"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.AccessibleDescription = "Help Menu items"
        Me.HelpToolStripMenuItem.AccessibleName = "menuitem"
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MailCenterUserGuideToolStripMenuItem, Me.AboutMailCenterToolStripMenuItem, Me.ActivateSoftwareToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'MailCenterUserGuideToolStripMenuItem
        '
        Me.MailCenterUserGuideToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.help_manual
        Me.MailCenterUserGuideToolStripMenuItem.Name = "MailCenterUserGuideToolStripMenuItem"
        Me.MailCenterUserGuideToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.MailCenterUserGuideToolStripMenuItem.Text = "caldaRel Mailer UserGuide"
        '
        'AboutMailCenterToolStripMenuItem
        '
        Me.AboutMailCenterToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.ivmailcenterlogo
        Me.AboutMailCenterToolStripMenuItem.Name = "AboutMailCenterToolStripMenuItem"
        Me.AboutMailCenterToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.AboutMailCenterToolStripMenuItem.Text = "About caldaRel MailEditor"
        '
        'ActivateSoftwareToolStripMenuItem
        '
        Me.ActivateSoftwareToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.application_key
        Me.ActivateSoftwareToolStripMenuItem.Name = "ActivateSoftwareToolStripMenuItem"
        Me.ActivateSoftwareToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ActivateSoftwareToolStripMenuItem.Text = "Activate Software"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.AccessibleDescription = "HTMLTag Toolbar"
        Me.ToolStrip6.AccessibleName = "tag toolbar"
        Me.ToolStrip6.AutoSize = False
        Me.HelpProvider1.SetHelpKeyword(Me.ToolStrip6, "EmailBuilderToolbars.htm")
        Me.HelpProvider1.SetHelpNavigator(Me.ToolStrip6, System.Windows.Forms.HelpNavigator.Topic)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator12, Me.NewToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator, Me.btnunderline, Me.btnItalic, Me.btnBold, Me.btnInsertParagraph, Me.ToolStripSeparator18, Me.headinglist, Me.btnHeader, Me.ToolStripSeparator6, Me.btnFont, Me.btnTextColor, Me.BackgroundColor, Me.ToolStripSeparator20, Me.btnStyle, Me.cssstyles, Me.btncssStyle, Me.ToolStripSeparator13, Me.btnBullet, Me.btnNumbering, Me.btnHyperLink, Me.ToolStripSeparator11, Me.btnTagProperty, Me.btnInsertCode, Me.ToolStripSeparator1, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.btnFind, Me.btnReplace, Me.btnUndo, Me.btnRedo, Me.ToolStripSeparator8, Me.btnRefresh})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip6, True)
        Me.ToolStrip6.Size = New System.Drawing.Size(1176, 25)
        Me.ToolStrip6.TabIndex = 3
        Me.ToolStrip6.TabStop = True
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'btnunderline
        '
        Me.btnunderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnunderline.Image = CType(resources.GetObject("btnunderline.Image"), System.Drawing.Image)
        Me.btnunderline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnunderline.Name = "btnunderline"
        Me.btnunderline.Size = New System.Drawing.Size(23, 22)
        Me.btnunderline.Text = "underline"
        '
        'btnItalic
        '
        Me.btnItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnItalic.Image = CType(resources.GetObject("btnItalic.Image"), System.Drawing.Image)
        Me.btnItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnItalic.Name = "btnItalic"
        Me.btnItalic.Size = New System.Drawing.Size(23, 22)
        Me.btnItalic.Text = "Italic"
        '
        'btnBold
        '
        Me.btnBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBold.Image = CType(resources.GetObject("btnBold.Image"), System.Drawing.Image)
        Me.btnBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBold.Name = "btnBold"
        Me.btnBold.Size = New System.Drawing.Size(23, 22)
        Me.btnBold.Text = "Bold"
        '
        'btnInsertParagraph
        '
        Me.btnInsertParagraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInsertParagraph.Image = Global.welriVo.My.Resources.Resources.text_dropcaps
        Me.btnInsertParagraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInsertParagraph.Name = "btnInsertParagraph"
        Me.btnInsertParagraph.Size = New System.Drawing.Size(23, 22)
        Me.btnInsertParagraph.Text = "Paragraph"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'headinglist
        '
        Me.headinglist.AccessibleDescription = "Headings Tag list"
        Me.headinglist.AccessibleName = "drop down list"
        Me.headinglist.Items.AddRange(New Object() {"Headings", "Heading1", "Heading2", "Heading3", "Heading4", "Heading5", "Heading6", "Heading7"})
        Me.headinglist.Name = "headinglist"
        Me.headinglist.Size = New System.Drawing.Size(75, 25)
        Me.headinglist.ToolTipText = "Headings Tag"
        '
        'btnHeader
        '
        Me.btnHeader.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHeader.Image = CType(resources.GetObject("btnHeader.Image"), System.Drawing.Image)
        Me.btnHeader.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHeader.Name = "btnHeader"
        Me.btnHeader.Size = New System.Drawing.Size(23, 22)
        Me.btnHeader.Text = "Header"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnFont
        '
        Me.btnFont.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFont.Image = CType(resources.GetObject("btnFont.Image"), System.Drawing.Image)
        Me.btnFont.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(23, 22)
        Me.btnFont.Text = "Font"
        '
        'btnTextColor
        '
        Me.btnTextColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextColor.Image = CType(resources.GetObject("btnTextColor.Image"), System.Drawing.Image)
        Me.btnTextColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextColor.Name = "btnTextColor"
        Me.btnTextColor.Size = New System.Drawing.Size(23, 22)
        Me.btnTextColor.Text = "Text Color"
        '
        'BackgroundColor
        '
        Me.BackgroundColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BackgroundColor.Image = CType(resources.GetObject("BackgroundColor.Image"), System.Drawing.Image)
        Me.BackgroundColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BackgroundColor.Name = "BackgroundColor"
        Me.BackgroundColor.Size = New System.Drawing.Size(23, 22)
        Me.BackgroundColor.Text = "Background Color"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'btnStyle
        '
        Me.btnStyle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InlineStyleToolStripMenuItem, Me.NewStyleToolStripMenuItem})
        Me.btnStyle.Image = CType(resources.GetObject("btnStyle.Image"), System.Drawing.Image)
        Me.btnStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnStyle.Name = "btnStyle"
        Me.btnStyle.Size = New System.Drawing.Size(29, 22)
        Me.btnStyle.Text = "Style"
        '
        'InlineStyleToolStripMenuItem
        '
        Me.InlineStyleToolStripMenuItem.Name = "InlineStyleToolStripMenuItem"
        Me.InlineStyleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.InlineStyleToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.InlineStyleToolStripMenuItem.Text = "&Inline Style"
        '
        'NewStyleToolStripMenuItem
        '
        Me.NewStyleToolStripMenuItem.Name = "NewStyleToolStripMenuItem"
        Me.NewStyleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.NewStyleToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NewStyleToolStripMenuItem.Text = "&New Style"
        '
        'cssstyles
        '
        Me.cssstyles.AccessibleDescription = "CSS Styles list"
        Me.cssstyles.AccessibleName = "dropdown list"
        Me.cssstyles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cssstyles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cssstyles.Name = "cssstyles"
        Me.cssstyles.Size = New System.Drawing.Size(100, 25)
        '
        'btncssStyle
        '
        Me.btncssStyle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btncssStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyStyleToolStripMenuItem, Me.ApplyStyleToolStripMenuItem, Me.RemoveStyleToolStripMenuItem})
        Me.btncssStyle.Image = Global.welriVo.My.Resources.Resources.css
        Me.btncssStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncssStyle.Name = "btncssStyle"
        Me.btncssStyle.Size = New System.Drawing.Size(29, 22)
        Me.btncssStyle.Text = "CSS Styles"
        '
        'ModifyStyleToolStripMenuItem
        '
        Me.ModifyStyleToolStripMenuItem.Name = "ModifyStyleToolStripMenuItem"
        Me.ModifyStyleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.ModifyStyleToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ModifyStyleToolStripMenuItem.Text = "Modify Style"
        '
        'ApplyStyleToolStripMenuItem
        '
        Me.ApplyStyleToolStripMenuItem.Name = "ApplyStyleToolStripMenuItem"
        Me.ApplyStyleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ApplyStyleToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ApplyStyleToolStripMenuItem.Text = "Apply Style"
        '
        'RemoveStyleToolStripMenuItem
        '
        Me.RemoveStyleToolStripMenuItem.Name = "RemoveStyleToolStripMenuItem"
        Me.RemoveStyleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.RemoveStyleToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.RemoveStyleToolStripMenuItem.Text = "Remove Style"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'btnBullet
        '
        Me.btnBullet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBullet.Image = CType(resources.GetObject("btnBullet.Image"), System.Drawing.Image)
        Me.btnBullet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBullet.Name = "btnBullet"
        Me.btnBullet.Size = New System.Drawing.Size(23, 22)
        Me.btnBullet.Text = "Bullet"
        '
        'btnNumbering
        '
        Me.btnNumbering.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNumbering.Image = CType(resources.GetObject("btnNumbering.Image"), System.Drawing.Image)
        Me.btnNumbering.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNumbering.Name = "btnNumbering"
        Me.btnNumbering.Size = New System.Drawing.Size(23, 22)
        Me.btnNumbering.Text = "Numbering"
        '
        'btnHyperLink
        '
        Me.btnHyperLink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHyperLink.Image = CType(resources.GetObject("btnHyperLink.Image"), System.Drawing.Image)
        Me.btnHyperLink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHyperLink.Name = "btnHyperLink"
        Me.btnHyperLink.Size = New System.Drawing.Size(23, 22)
        Me.btnHyperLink.Text = "Hyper Link"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'btnTagProperty
        '
        Me.btnTagProperty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTagProperty.Image = CType(resources.GetObject("btnTagProperty.Image"), System.Drawing.Image)
        Me.btnTagProperty.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTagProperty.Name = "btnTagProperty"
        Me.btnTagProperty.Size = New System.Drawing.Size(23, 22)
        Me.btnTagProperty.Text = "Tag Property"
        '
        'btnInsertCode
        '
        Me.btnInsertCode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PictureToolStripMenuItem, Me.TableToolStripMenuItem, Me.RowToolStripMenuItem, Me.ColumnToolStripMenuItem, Me.HorizontalLineToolStripMenuItem, Me.DivisionToolStripMenuItem, Me.FormsToolStripMenuItem, Me.DropDownListToolStripMenuItem, Me.ScriptTagToolStripMenuItem, Me.LabelToolStripMenuItem})
        Me.btnInsertCode.Image = CType(resources.GetObject("btnInsertCode.Image"), System.Drawing.Image)
        Me.btnInsertCode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInsertCode.Name = "btnInsertCode"
        Me.btnInsertCode.Size = New System.Drawing.Size(68, 22)
        Me.btnInsertCode.Text = "&Insert"
        Me.btnInsertCode.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnInsertCode.ToolTipText = "Insert Code"
        '
        'PictureToolStripMenuItem
        '
        Me.PictureToolStripMenuItem.Image = CType(resources.GetObject("PictureToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PictureToolStripMenuItem.Name = "PictureToolStripMenuItem"
        Me.PictureToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.PictureToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.PictureToolStripMenuItem.Text = "Picture"
        '
        'TableToolStripMenuItem
        '
        Me.TableToolStripMenuItem.Image = CType(resources.GetObject("TableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TableToolStripMenuItem.Name = "TableToolStripMenuItem"
        Me.TableToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.TableToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.TableToolStripMenuItem.Text = "Table"
        '
        'RowToolStripMenuItem
        '
        Me.RowToolStripMenuItem.Image = CType(resources.GetObject("RowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RowToolStripMenuItem.Name = "RowToolStripMenuItem"
        Me.RowToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.RowToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.RowToolStripMenuItem.Text = "Row"
        '
        'ColumnToolStripMenuItem
        '
        Me.ColumnToolStripMenuItem.Image = CType(resources.GetObject("ColumnToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ColumnToolStripMenuItem.Name = "ColumnToolStripMenuItem"
        Me.ColumnToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.ColumnToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ColumnToolStripMenuItem.Text = "Column"
        '
        'HorizontalLineToolStripMenuItem
        '
        Me.HorizontalLineToolStripMenuItem.Image = CType(resources.GetObject("HorizontalLineToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HorizontalLineToolStripMenuItem.Name = "HorizontalLineToolStripMenuItem"
        Me.HorizontalLineToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.HorizontalLineToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.HorizontalLineToolStripMenuItem.Text = "&Horizontal Line"
        '
        'DivisionToolStripMenuItem
        '
        Me.DivisionToolStripMenuItem.Image = CType(resources.GetObject("DivisionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DivisionToolStripMenuItem.Name = "DivisionToolStripMenuItem"
        Me.DivisionToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DivisionToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.DivisionToolStripMenuItem.Text = "&Division"
        '
        'FormsToolStripMenuItem
        '
        Me.FormsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormToolStripMenuItem, Me.ButtonToolStripMenuItem, Me.SubmitButtonToolStripMenuItem, Me.RadioButtonToolStripMenuItem, Me.ResetButtonToolStripMenuItem, Me.InputFieldToolStripMenuItem, Me.PasswordFieldToolStripMenuItem, Me.CheckboxToolStripMenuItem, Me.HiddenFieldToolStripMenuItem, Me.TextAreaToolStripMenuItem})
        Me.FormsToolStripMenuItem.Image = CType(resources.GetObject("FormsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FormsToolStripMenuItem.Name = "FormsToolStripMenuItem"
        Me.FormsToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.FormsToolStripMenuItem.Text = "&Forms"
        '
        'FormToolStripMenuItem
        '
        Me.FormToolStripMenuItem.Image = CType(resources.GetObject("FormToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FormToolStripMenuItem.Name = "FormToolStripMenuItem"
        Me.FormToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.FormToolStripMenuItem.Text = "Insert Form"
        '
        'ButtonToolStripMenuItem
        '
        Me.ButtonToolStripMenuItem.Image = CType(resources.GetObject("ButtonToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ButtonToolStripMenuItem.Name = "ButtonToolStripMenuItem"
        Me.ButtonToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ButtonToolStripMenuItem.Text = "Button"
        '
        'SubmitButtonToolStripMenuItem
        '
        Me.SubmitButtonToolStripMenuItem.Image = CType(resources.GetObject("SubmitButtonToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SubmitButtonToolStripMenuItem.Name = "SubmitButtonToolStripMenuItem"
        Me.SubmitButtonToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.SubmitButtonToolStripMenuItem.Text = "Submit Button"
        '
        'RadioButtonToolStripMenuItem
        '
        Me.RadioButtonToolStripMenuItem.Image = CType(resources.GetObject("RadioButtonToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RadioButtonToolStripMenuItem.Name = "RadioButtonToolStripMenuItem"
        Me.RadioButtonToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.RadioButtonToolStripMenuItem.Text = "Radio Button"
        '
        'ResetButtonToolStripMenuItem
        '
        Me.ResetButtonToolStripMenuItem.Image = CType(resources.GetObject("ResetButtonToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ResetButtonToolStripMenuItem.Name = "ResetButtonToolStripMenuItem"
        Me.ResetButtonToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ResetButtonToolStripMenuItem.Text = "Reset Button"
        '
        'InputFieldToolStripMenuItem
        '
        Me.InputFieldToolStripMenuItem.Image = CType(resources.GetObject("InputFieldToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InputFieldToolStripMenuItem.Name = "InputFieldToolStripMenuItem"
        Me.InputFieldToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.InputFieldToolStripMenuItem.Text = "Input Field"
        '
        'PasswordFieldToolStripMenuItem
        '
        Me.PasswordFieldToolStripMenuItem.Image = CType(resources.GetObject("PasswordFieldToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasswordFieldToolStripMenuItem.Name = "PasswordFieldToolStripMenuItem"
        Me.PasswordFieldToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.PasswordFieldToolStripMenuItem.Text = "Password Field"
        '
        'CheckboxToolStripMenuItem
        '
        Me.CheckboxToolStripMenuItem.Image = CType(resources.GetObject("CheckboxToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckboxToolStripMenuItem.Name = "CheckboxToolStripMenuItem"
        Me.CheckboxToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.CheckboxToolStripMenuItem.Text = "Checkbox"
        '
        'HiddenFieldToolStripMenuItem
        '
        Me.HiddenFieldToolStripMenuItem.Image = CType(resources.GetObject("HiddenFieldToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HiddenFieldToolStripMenuItem.Name = "HiddenFieldToolStripMenuItem"
        Me.HiddenFieldToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.HiddenFieldToolStripMenuItem.Text = "Hidden Field"
        '
        'TextAreaToolStripMenuItem
        '
        Me.TextAreaToolStripMenuItem.Image = CType(resources.GetObject("TextAreaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TextAreaToolStripMenuItem.Name = "TextAreaToolStripMenuItem"
        Me.TextAreaToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.TextAreaToolStripMenuItem.Text = "Text Area"
        '
        'DropDownListToolStripMenuItem
        '
        Me.DropDownListToolStripMenuItem.Image = CType(resources.GetObject("DropDownListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DropDownListToolStripMenuItem.Name = "DropDownListToolStripMenuItem"
        Me.DropDownListToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.DropDownListToolStripMenuItem.Text = "Drop Down &List"
        '
        'ScriptTagToolStripMenuItem
        '
        Me.ScriptTagToolStripMenuItem.Image = CType(resources.GetObject("ScriptTagToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScriptTagToolStripMenuItem.Name = "ScriptTagToolStripMenuItem"
        Me.ScriptTagToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ScriptTagToolStripMenuItem.Text = "Script Tag"
        '
        'LabelToolStripMenuItem
        '
        Me.LabelToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.text_lowercase
        Me.LabelToolStripMenuItem.Name = "LabelToolStripMenuItem"
        Me.LabelToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.LabelToolStripMenuItem.Text = "L&abel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CutToolStripButton.Text = "C&ut"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopyToolStripButton.Text = "&Copy"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PasteToolStripButton.Text = "&Paste"
        '
        'btnFind
        '
        Me.btnFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFind.Image = CType(resources.GetObject("btnFind.Image"), System.Drawing.Image)
        Me.btnFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(23, 22)
        Me.btnFind.Text = "Find"
        '
        'btnReplace
        '
        Me.btnReplace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnReplace.Image = CType(resources.GetObject("btnReplace.Image"), System.Drawing.Image)
        Me.btnReplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(23, 22)
        Me.btnReplace.Text = "Replace"
        '
        'btnUndo
        '
        Me.btnUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUndo.Image = CType(resources.GetObject("btnUndo.Image"), System.Drawing.Image)
        Me.btnUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(23, 22)
        Me.btnUndo.Text = "Undo"
        '
        'btnRedo
        '
        Me.btnRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRedo.Image = CType(resources.GetObject("btnRedo.Image"), System.Drawing.Image)
        Me.btnRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(23, 22)
        Me.btnRedo.Text = "Redo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = Global.welriVo.My.Resources.Resources.page_refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "Refresh"
        '
        'MailBody
        '
        Me.MailBody.AccessibleDescription = "HTML Source Code Text Editer"
        Me.MailBody.AccessibleName = "Text Editor"
        Me.MailBody.ContextMenuStrip = Me.ContextMenuStrip1
        Me.MailBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailBody.EnableAutoDragDrop = True
        Me.HelpProvider1.SetHelpKeyword(Me.MailBody, "usingsourcecode.htm")
        Me.HelpProvider1.SetHelpNavigator(Me.MailBody, System.Windows.Forms.HelpNavigator.Topic)
        Me.MailBody.Location = New System.Drawing.Point(0, 0)
        Me.MailBody.Name = "MailBody"
        Me.HelpProvider1.SetShowHelp(Me.MailBody, True)
        Me.MailBody.Size = New System.Drawing.Size(503, 593)
        Me.MailBody.TabIndex = 5
        Me.MailBody.Text = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.AccessibleDescription = "Text Editer Context Menu"
        Me.ContextMenuStrip1.AccessibleName = " Context Menu"
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem1, Me.CutToolStripMenuItem1, Me.PasteToolStripMenuItem1, Me.DeleteToolStripMenuItem, Me.PropertyToolStripMenuItem, Me.FontToolStripMenuItem, Me.InsertToolStripMenuItem, Me.HyperLinkToolStripMenuItem, Me.LineToolStripMenuItem, Me.SelectContentsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(151, 224)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Image = CType(resources.GetObject("CopyToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'CutToolStripMenuItem1
        '
        Me.CutToolStripMenuItem1.Image = CType(resources.GetObject("CutToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem1.Name = "CutToolStripMenuItem1"
        Me.CutToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.CutToolStripMenuItem1.Text = "Cut"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Image = CType(resources.GetObject("PasteToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.PasteToolStripMenuItem1.Text = "Paste"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'PropertyToolStripMenuItem
        '
        Me.PropertyToolStripMenuItem.Image = CType(resources.GetObject("PropertyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PropertyToolStripMenuItem.Name = "PropertyToolStripMenuItem"
        Me.PropertyToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.PropertyToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.PropertyToolStripMenuItem.Text = "Property"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Image = CType(resources.GetObject("FontToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FontToolStripMenuItem.Text = "Font"
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PictureToolStripMenuItem1, Me.TableToolStripMenuItem1, Me.AddRowToolStripMenuItem, Me.AddColumnToolStripMenuItem})
        Me.InsertToolStripMenuItem.Image = CType(resources.GetObject("InsertToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.InsertToolStripMenuItem.Text = "Insert"
        '
        'PictureToolStripMenuItem1
        '
        Me.PictureToolStripMenuItem1.Name = "PictureToolStripMenuItem1"
        Me.PictureToolStripMenuItem1.Size = New System.Drawing.Size(131, 22)
        Me.PictureToolStripMenuItem1.Text = "Picture"
        '
        'TableToolStripMenuItem1
        '
        Me.TableToolStripMenuItem1.Name = "TableToolStripMenuItem1"
        Me.TableToolStripMenuItem1.Size = New System.Drawing.Size(131, 22)
        Me.TableToolStripMenuItem1.Text = "Table"
        '
        'AddRowToolStripMenuItem
        '
        Me.AddRowToolStripMenuItem.Name = "AddRowToolStripMenuItem"
        Me.AddRowToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.AddRowToolStripMenuItem.Text = "Add Row"
        '
        'AddColumnToolStripMenuItem
        '
        Me.AddColumnToolStripMenuItem.Name = "AddColumnToolStripMenuItem"
        Me.AddColumnToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.AddColumnToolStripMenuItem.Text = "Add Column"
        '
        'HyperLinkToolStripMenuItem
        '
        Me.HyperLinkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertToHyperlinkToolStripMenuItem, Me.RemoveHyperlinkToolStripMenuItem})
        Me.HyperLinkToolStripMenuItem.Image = CType(resources.GetObject("HyperLinkToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HyperLinkToolStripMenuItem.Name = "HyperLinkToolStripMenuItem"
        Me.HyperLinkToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.HyperLinkToolStripMenuItem.Text = "Hyper Link"
        '
        'ConvertToHyperlinkToolStripMenuItem
        '
        Me.ConvertToHyperlinkToolStripMenuItem.Name = "ConvertToHyperlinkToolStripMenuItem"
        Me.ConvertToHyperlinkToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ConvertToHyperlinkToolStripMenuItem.Text = "Convert to Hyperlink"
        '
        'RemoveHyperlinkToolStripMenuItem
        '
        Me.RemoveHyperlinkToolStripMenuItem.Name = "RemoveHyperlinkToolStripMenuItem"
        Me.RemoveHyperlinkToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.RemoveHyperlinkToolStripMenuItem.Text = "Remove Hyperlink"
        '
        'LineToolStripMenuItem
        '
        Me.LineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BreakToolStripMenuItem, Me.BulletToolStripMenuItem, Me.NumberToolStripMenuItem})
        Me.LineToolStripMenuItem.Name = "LineToolStripMenuItem"
        Me.LineToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.LineToolStripMenuItem.Text = "Line"
        '
        'BreakToolStripMenuItem
        '
        Me.BreakToolStripMenuItem.Name = "BreakToolStripMenuItem"
        Me.BreakToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.BreakToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.BreakToolStripMenuItem.Text = "Break"
        '
        'BulletToolStripMenuItem
        '
        Me.BulletToolStripMenuItem.Name = "BulletToolStripMenuItem"
        Me.BulletToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.BulletToolStripMenuItem.Text = "Bullet"
        '
        'NumberToolStripMenuItem
        '
        Me.NumberToolStripMenuItem.Name = "NumberToolStripMenuItem"
        Me.NumberToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.NumberToolStripMenuItem.Text = "Number"
        '
        'SelectContentsToolStripMenuItem
        '
        Me.SelectContentsToolStripMenuItem.Name = "SelectContentsToolStripMenuItem"
        Me.SelectContentsToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SelectContentsToolStripMenuItem.Text = "Select Contents"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusmsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 667)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1176, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusmsg
        '
        Me.statusmsg.Name = "statusmsg"
        Me.statusmsg.Size = New System.Drawing.Size(35, 17)
        Me.statusmsg.Text = "ready"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AccessibleDescription = "Designer Edit View"
        Me.WebBrowser1.AccessibleName = "Designer View"
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpProvider1.SetHelpKeyword(Me.WebBrowser1, "usingdesignview.htm")
        Me.HelpProvider1.SetHelpNavigator(Me.WebBrowser1, System.Windows.Forms.HelpNavigator.Topic)
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.HelpProvider1.SetShowHelp(Me.WebBrowser1, True)
        Me.WebBrowser1.Size = New System.Drawing.Size(669, 568)
        Me.WebBrowser1.TabIndex = 6
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.AccessibleDescription = "Designer View Context Menu"
        Me.ContextMenuStrip2.AccessibleName = " Context Menu"
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PropertyToolStripMenuItem1, Me.SelectToolStripMenuItem, Me.CopyToolStripMenuItem2, Me.CutToolStripMenuItem2, Me.PasteToolStripMenuItem2, Me.DeleteToolStripMenuItem2, Me.InsertToolStripMenuItem1, Me.InsertHyperlinkToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(119, 180)
        '
        'PropertyToolStripMenuItem1
        '
        Me.PropertyToolStripMenuItem1.Name = "PropertyToolStripMenuItem1"
        Me.PropertyToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.PropertyToolStripMenuItem1.Text = "Property"
        '
        'SelectToolStripMenuItem
        '
        Me.SelectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectTagToolStripMenuItem, Me.SelectContentsToolStripMenuItem1, Me.TagContainerToolStripMenuItem})
        Me.SelectToolStripMenuItem.Name = "SelectToolStripMenuItem"
        Me.SelectToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.SelectToolStripMenuItem.Text = "Select"
        '
        'SelectTagToolStripMenuItem
        '
        Me.SelectTagToolStripMenuItem.Name = "SelectTagToolStripMenuItem"
        Me.SelectTagToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SelectTagToolStripMenuItem.Text = "Tag"
        '
        'SelectContentsToolStripMenuItem1
        '
        Me.SelectContentsToolStripMenuItem1.Name = "SelectContentsToolStripMenuItem1"
        Me.SelectContentsToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.SelectContentsToolStripMenuItem1.Text = "Tag Contents"
        '
        'TagContainerToolStripMenuItem
        '
        Me.TagContainerToolStripMenuItem.Name = "TagContainerToolStripMenuItem"
        Me.TagContainerToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.TagContainerToolStripMenuItem.Text = "Tag Container"
        '
        'CopyToolStripMenuItem2
        '
        Me.CopyToolStripMenuItem2.Name = "CopyToolStripMenuItem2"
        Me.CopyToolStripMenuItem2.Size = New System.Drawing.Size(118, 22)
        Me.CopyToolStripMenuItem2.Text = "Copy"
        '
        'CutToolStripMenuItem2
        '
        Me.CutToolStripMenuItem2.Name = "CutToolStripMenuItem2"
        Me.CutToolStripMenuItem2.Size = New System.Drawing.Size(118, 22)
        Me.CutToolStripMenuItem2.Text = "Cut"
        '
        'PasteToolStripMenuItem2
        '
        Me.PasteToolStripMenuItem2.Name = "PasteToolStripMenuItem2"
        Me.PasteToolStripMenuItem2.Size = New System.Drawing.Size(118, 22)
        Me.PasteToolStripMenuItem2.Text = "Paste"
        '
        'DeleteToolStripMenuItem2
        '
        Me.DeleteToolStripMenuItem2.Name = "DeleteToolStripMenuItem2"
        Me.DeleteToolStripMenuItem2.Size = New System.Drawing.Size(118, 22)
        Me.DeleteToolStripMenuItem2.Text = "Delete"
        '
        'InsertToolStripMenuItem1
        '
        Me.InsertToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PictureToolStripMenuItem2})
        Me.InsertToolStripMenuItem1.Name = "InsertToolStripMenuItem1"
        Me.InsertToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.InsertToolStripMenuItem1.Text = "Insert "
        '
        'PictureToolStripMenuItem2
        '
        Me.PictureToolStripMenuItem2.Name = "PictureToolStripMenuItem2"
        Me.PictureToolStripMenuItem2.Size = New System.Drawing.Size(107, 22)
        Me.PictureToolStripMenuItem2.Text = "Picture"
        '
        'InsertHyperlinkToolStripMenuItem
        '
        Me.InsertHyperlinkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertToHyperlinkToolStripMenuItem1, Me.RemoveHyperlinkToolStripMenuItem1})
        Me.InsertHyperlinkToolStripMenuItem.Name = "InsertHyperlinkToolStripMenuItem"
        Me.InsertHyperlinkToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.InsertHyperlinkToolStripMenuItem.Text = "Hyperlink"
        '
        'ConvertToHyperlinkToolStripMenuItem1
        '
        Me.ConvertToHyperlinkToolStripMenuItem1.Name = "ConvertToHyperlinkToolStripMenuItem1"
        Me.ConvertToHyperlinkToolStripMenuItem1.Size = New System.Drawing.Size(173, 22)
        Me.ConvertToHyperlinkToolStripMenuItem1.Text = "Convert to Hyperlink"
        '
        'RemoveHyperlinkToolStripMenuItem1
        '
        Me.RemoveHyperlinkToolStripMenuItem1.Name = "RemoveHyperlinkToolStripMenuItem1"
        Me.RemoveHyperlinkToolStripMenuItem1.Size = New System.Drawing.Size(173, 22)
        Me.RemoveHyperlinkToolStripMenuItem1.Text = "Remove Hyperlink"
        '
        'SplitContainer6
        '
        Me.SplitContainer6.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.MailBody)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer6.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer6.Size = New System.Drawing.Size(1176, 593)
        Me.SplitContainer6.SplitterDistance = 503
        Me.SplitContainer6.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.WebBrowser1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 25)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(669, 568)
        Me.Panel4.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(669, 25)
        Me.Panel3.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AccessibleDescription = "Designer Toolbar"
        Me.ToolStrip2.AccessibleName = "toolbar"
        Me.HelpProvider1.SetHelpKeyword(Me.ToolStrip2, "EmailBuilderToolbars.htm")
        Me.HelpProvider1.SetHelpNavigator(Me.ToolStrip2, System.Windows.Forms.HelpNavigator.Topic)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator5, Me.PrintToolStripButton1, Me.ToolStripSeparator17, Me.ToolStripDropDownButton1, Me.ToolStripSeparator15, Me.ToolStripLabel1, Me.TagInnerText, Me.ToolStripSeparator16, Me.ParentLabel, Me.taglabel, Me.ChildLabel, Me.ToolStripSeparator7, Me.begintag, Me.endtag})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip2, True)
        Me.ToolStrip2.Size = New System.Drawing.Size(669, 25)
        Me.ToolStrip2.TabIndex = 4
        Me.ToolStrip2.TabStop = True
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton1
        '
        Me.PrintToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton1.Image = CType(resources.GetObject("PrintToolStripButton1.Image"), System.Drawing.Image)
        Me.PrintToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton1.Name = "PrintToolStripButton1"
        Me.PrintToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton1.Text = "&Print"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTMLViewerToolStripMenuItem, Me.InternetExplorerToolStripMenuItem1, Me.DefaultBrowserToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = Global.welriVo.My.Resources.Resources.page_white_world
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "Preview"
        '
        'HTMLViewerToolStripMenuItem
        '
        Me.HTMLViewerToolStripMenuItem.Image = Global.welriVo.My.Resources.Resources.application_view_gallery
        Me.HTMLViewerToolStripMenuItem.Name = "HTMLViewerToolStripMenuItem"
        Me.HTMLViewerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.HTMLViewerToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.HTMLViewerToolStripMenuItem.Text = "HTML &Viewer"
        '
        'InternetExplorerToolStripMenuItem1
        '
        Me.InternetExplorerToolStripMenuItem1.Name = "InternetExplorerToolStripMenuItem1"
        Me.InternetExplorerToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.InternetExplorerToolStripMenuItem1.Text = "Internet Explorer"
        '
        'DefaultBrowserToolStripMenuItem
        '
        Me.DefaultBrowserToolStripMenuItem.Name = "DefaultBrowserToolStripMenuItem"
        Me.DefaultBrowserToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DefaultBrowserToolStripMenuItem.Text = "Default Browser"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(58, 22)
        Me.ToolStripLabel1.Text = "Inner Text"
        '
        'TagInnerText
        '
        Me.TagInnerText.AccessibleDescription = "HTML Tag innertext modifer Textbox"
        Me.TagInnerText.AccessibleName = "Innertext Textbox"
        Me.TagInnerText.Name = "TagInnerText"
        Me.TagInnerText.Size = New System.Drawing.Size(250, 25)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'ParentLabel
        '
        Me.ParentLabel.AccessibleDescription = "Go to Parent tag"
        Me.ParentLabel.AccessibleName = "tag button "
        Me.ParentLabel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TagContentToolStripMenuItem2})
        Me.ParentLabel.Name = "ParentLabel"
        Me.ParentLabel.Size = New System.Drawing.Size(71, 22)
        Me.ParentLabel.Text = "<parent>"
        '
        'TagContentToolStripMenuItem2
        '
        Me.TagContentToolStripMenuItem2.Name = "TagContentToolStripMenuItem2"
        Me.TagContentToolStripMenuItem2.Size = New System.Drawing.Size(134, 22)
        Me.TagContentToolStripMenuItem2.Text = "T&ag Content"
        '
        'taglabel
        '
        Me.taglabel.AccessibleDescription = "Current tag"
        Me.taglabel.AccessibleName = "tag button"
        Me.taglabel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TagContentToolStripMenuItem, Me.NextSiblingToolStripMenuItem})
        Me.taglabel.Name = "taglabel"
        Me.taglabel.Size = New System.Drawing.Size(57, 22)
        Me.taglabel.Text = "<Tag>"
        '
        'TagContentToolStripMenuItem
        '
        Me.TagContentToolStripMenuItem.Name = "TagContentToolStripMenuItem"
        Me.TagContentToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.TagContentToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TagContentToolStripMenuItem.Text = "&Tag Content"
        '
        'NextSiblingToolStripMenuItem
        '
        Me.NextSiblingToolStripMenuItem.Name = "NextSiblingToolStripMenuItem"
        Me.NextSiblingToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.NextSiblingToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NextSiblingToolStripMenuItem.Text = "Next Sibling"
        '
        'ChildLabel
        '
        Me.ChildLabel.AccessibleDescription = "Go to child tag"
        Me.ChildLabel.AccessibleName = "tag button"
        Me.ChildLabel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TagContentToolStripMenuItem1, Me.NextSibblingToolStripMenuItem})
        Me.ChildLabel.Name = "ChildLabel"
        Me.ChildLabel.Size = New System.Drawing.Size(60, 22)
        Me.ChildLabel.Text = "<child>"
        '
        'TagContentToolStripMenuItem1
        '
        Me.TagContentToolStripMenuItem1.Name = "TagContentToolStripMenuItem1"
        Me.TagContentToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.TagContentToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.TagContentToolStripMenuItem1.Text = "Tag &Content"
        '
        'NextSibblingToolStripMenuItem
        '
        Me.NextSibblingToolStripMenuItem.Name = "NextSibblingToolStripMenuItem"
        Me.NextSibblingToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.NextSibblingToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.NextSibblingToolStripMenuItem.Text = "&Next Sibling"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'begintag
        '
        Me.begintag.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.begintag.Image = CType(resources.GetObject("begintag.Image"), System.Drawing.Image)
        Me.begintag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.begintag.Name = "begintag"
        Me.begintag.Size = New System.Drawing.Size(23, 22)
        Me.begintag.Text = "|<"
        Me.begintag.ToolTipText = "Move cursor to the beginning of current tag"
        '
        'endtag
        '
        Me.endtag.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.endtag.Image = CType(resources.GetObject("endtag.Image"), System.Drawing.Image)
        Me.endtag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.endtag.Name = "endtag"
        Me.endtag.Size = New System.Drawing.Size(23, 22)
        Me.endtag.Text = ">|"
        Me.endtag.ToolTipText = "Move cursor to the end of current tag"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer7.Panel1Collapsed = True
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ToolStrip6)
        Me.SplitContainer7.Size = New System.Drawing.Size(1176, 618)
        Me.SplitContainer7.SplitterDistance = 40
        Me.SplitContainer7.TabIndex = 0
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "caldaRelMailer.chm"
        '
        'mailallclients
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1176, 689)
        Me.Controls.Add(Me.SplitContainer7)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(785, 400)
        Me.Name = "mailallclients"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "caldaRel Mailer Email Editor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
