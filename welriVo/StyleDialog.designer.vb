Partial Class StyleDialog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.StyleBoxString = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Tabfont = New System.Windows.Forms.TabPage
        Me.font_color = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.font_variant = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.font_style = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.font_weight = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.fontSizeUnit = New System.Windows.Forms.ComboBox
        Me.font_size = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FontDropList = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.overline_check = New System.Windows.Forms.CheckBox
        Me.blink = New System.Windows.Forms.CheckBox
        Me.underline_Check = New System.Windows.Forms.CheckBox
        Me.Text_dec_none = New System.Windows.Forms.CheckBox
        Me.line_through = New System.Windows.Forms.CheckBox
        Me.TabBlock = New System.Windows.Forms.TabPage
        Me.letterspacingUnit = New System.Windows.Forms.ComboBox
        Me.wordspaceUnit = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.VerticalAlignUnit = New System.Windows.Forms.ComboBox
        Me.textIndentUnit = New System.Windows.Forms.ComboBox
        Me.lineHeightUnit = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.lineHeight = New System.Windows.Forms.ComboBox
        Me.letterspacing = New System.Windows.Forms.ComboBox
        Me.wordspace = New System.Windows.Forms.ComboBox
        Me.whitespace = New System.Windows.Forms.ComboBox
        Me.textIndent = New System.Windows.Forms.ComboBox
        Me.TextAlign = New System.Windows.Forms.ComboBox
        Me.VerticalAlign = New System.Windows.Forms.ComboBox
        Me.TabBorder = New System.Windows.Forms.TabPage
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.btnBorderColorRight = New System.Windows.Forms.Button
        Me.BorderWidthRightUnit = New System.Windows.Forms.ComboBox
        Me.BorderColorRight = New System.Windows.Forms.ComboBox
        Me.BorderWidthRight = New System.Windows.Forms.ComboBox
        Me.BorderStyleRight = New System.Windows.Forms.ComboBox
        Me.btnBorderColorBottom = New System.Windows.Forms.Button
        Me.BorderWidthBottomUnit = New System.Windows.Forms.ComboBox
        Me.BorderColorBottom = New System.Windows.Forms.ComboBox
        Me.BorderWidthBottom = New System.Windows.Forms.ComboBox
        Me.BorderStyleBottom = New System.Windows.Forms.ComboBox
        Me.btnBorderColorLeft = New System.Windows.Forms.Button
        Me.BorderWidthLeftUnit = New System.Windows.Forms.ComboBox
        Me.BorderColorLeft = New System.Windows.Forms.ComboBox
        Me.BorderWidthLeft = New System.Windows.Forms.ComboBox
        Me.BorderStyleLeft = New System.Windows.Forms.ComboBox
        Me.btnBorderColorTop = New System.Windows.Forms.Button
        Me.BorderWidthTopUnit = New System.Windows.Forms.ComboBox
        Me.BorderColor = New System.Windows.Forms.CheckBox
        Me.BorderWidth = New System.Windows.Forms.CheckBox
        Me.BorderStyle = New System.Windows.Forms.CheckBox
        Me.BorderColorTop = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.BorderWidthTop = New System.Windows.Forms.ComboBox
        Me.BorderStyleTop = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabBackground = New System.Windows.Forms.TabPage
        Me.backgroundyPosition = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.backgroundxPosition = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.backgroundAttachment = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.backgroundRepeat = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnbackgroundImage = New System.Windows.Forms.Button
        Me.mcbackgroundImage = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnbackgroundcolor = New System.Windows.Forms.Button
        Me.BackgroundColor = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPosition = New System.Windows.Forms.TabPage
        Me.PositionBottom = New System.Windows.Forms.ComboBox
        Me.PositionTop = New System.Windows.Forms.ComboBox
        Me.PositionRight = New System.Windows.Forms.ComboBox
        Me.PositionLeft = New System.Windows.Forms.ComboBox
        Me.PositionHeight = New System.Windows.Forms.ComboBox
        Me.PositionWidth = New System.Windows.Forms.ComboBox
        Me.z_indexUnit = New System.Windows.Forms.ComboBox
        Me.PositionRightUnit = New System.Windows.Forms.ComboBox
        Me.PositionLeftUnit = New System.Windows.Forms.ComboBox
        Me.PositionBottomUnit = New System.Windows.Forms.ComboBox
        Me.PositionTopUnit = New System.Windows.Forms.ComboBox
        Me.PositionHeightUnit = New System.Windows.Forms.ComboBox
        Me.PositionWidthUnit = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.z_index = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.position = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabLayout = New System.Windows.Forms.TabPage
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.layoutRightUnit = New System.Windows.Forms.ComboBox
        Me.layoutRight = New System.Windows.Forms.ComboBox
        Me.layoutBottomUnit = New System.Windows.Forms.ComboBox
        Me.layoutBottom = New System.Windows.Forms.ComboBox
        Me.layoutLeftUnit = New System.Windows.Forms.ComboBox
        Me.layoutLeft = New System.Windows.Forms.ComboBox
        Me.layoutTopUnit = New System.Windows.Forms.ComboBox
        Me.layoutTop = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.overflow = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.mccursor = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.layoutDisplay = New System.Windows.Forms.ComboBox
        Me.float = New System.Windows.Forms.ComboBox
        Me.clear = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.visibility = New System.Windows.Forms.ComboBox
        Me.TabBox = New System.Windows.Forms.TabPage
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.BoxMargin = New System.Windows.Forms.CheckBox
        Me.BoxPadding = New System.Windows.Forms.CheckBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.BoxMarginRightUnit = New System.Windows.Forms.ComboBox
        Me.BoxMarginRight = New System.Windows.Forms.ComboBox
        Me.BoxMarginBottomUnit = New System.Windows.Forms.ComboBox
        Me.BoxMarginBottom = New System.Windows.Forms.ComboBox
        Me.BoxMarginLeftUnit = New System.Windows.Forms.ComboBox
        Me.BoxMarginLeft = New System.Windows.Forms.ComboBox
        Me.BoxMarginTopUnit = New System.Windows.Forms.ComboBox
        Me.BoxMarginTop = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.BoxPaddingRightUnit = New System.Windows.Forms.ComboBox
        Me.BoxPaddingRight = New System.Windows.Forms.ComboBox
        Me.BoxPaddingBottomUnit = New System.Windows.Forms.ComboBox
        Me.BoxPaddingBottom = New System.Windows.Forms.ComboBox
        Me.BoxPaddingLeftUnit = New System.Windows.Forms.ComboBox
        Me.BoxPaddingLeft = New System.Windows.Forms.ComboBox
        Me.BoxPaddingTopUnit = New System.Windows.Forms.ComboBox
        Me.BoxPaddingTop = New System.Windows.Forms.ComboBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Label59 = New System.Windows.Forms.Label
        Me.csstype = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.StyleName = New System.Windows.Forms.ComboBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Tabfont.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabBlock.SuspendLayout()
        Me.TabBorder.SuspendLayout()
        Me.TabBackground.SuspendLayout()
        Me.TabPosition.SuspendLayout()
        Me.TabLayout.SuspendLayout()
        Me.TabBox.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(321, 325)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 16
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 17
        Me.Cancel_Button.Text = "Cancel"
        '
        'StyleBoxString
        '
        Me.StyleBoxString.BackColor = System.Drawing.Color.White
        Me.StyleBoxString.Location = New System.Drawing.Point(70, 271)
        Me.StyleBoxString.Multiline = True
        Me.StyleBoxString.Name = "StyleBoxString"
        Me.StyleBoxString.ReadOnly = True
        Me.StyleBoxString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.StyleBoxString.Size = New System.Drawing.Size(394, 44)
        Me.StyleBoxString.TabIndex = 0
        Me.StyleBoxString.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Style String:"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(72, 191)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(392, 74)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Preview:"
        '
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = "Style Category Tabs, use Control left and right to change tab"
        Me.TabControl1.AccessibleName = "Tab Control"
        Me.TabControl1.Controls.Add(Me.Tabfont)
        Me.TabControl1.Controls.Add(Me.TabBlock)
        Me.TabControl1.Controls.Add(Me.TabBorder)
        Me.TabControl1.Controls.Add(Me.TabBackground)
        Me.TabControl1.Controls.Add(Me.TabPosition)
        Me.TabControl1.Controls.Add(Me.TabLayout)
        Me.TabControl1.Controls.Add(Me.TabBox)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(479, 185)
        Me.TabControl1.TabIndex = 1
        '
        'Tabfont
        '
        Me.Tabfont.BackColor = System.Drawing.Color.Transparent
        Me.Tabfont.Controls.Add(Me.font_color)
        Me.Tabfont.Controls.Add(Me.Button1)
        Me.Tabfont.Controls.Add(Me.Label8)
        Me.Tabfont.Controls.Add(Me.font_variant)
        Me.Tabfont.Controls.Add(Me.Label7)
        Me.Tabfont.Controls.Add(Me.font_style)
        Me.Tabfont.Controls.Add(Me.Label6)
        Me.Tabfont.Controls.Add(Me.font_weight)
        Me.Tabfont.Controls.Add(Me.Label5)
        Me.Tabfont.Controls.Add(Me.fontSizeUnit)
        Me.Tabfont.Controls.Add(Me.font_size)
        Me.Tabfont.Controls.Add(Me.Label4)
        Me.Tabfont.Controls.Add(Me.Label1)
        Me.Tabfont.Controls.Add(Me.FontDropList)
        Me.Tabfont.Controls.Add(Me.GroupBox1)
        Me.Tabfont.Location = New System.Drawing.Point(4, 22)
        Me.Tabfont.Name = "Tabfont"
        Me.Tabfont.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabfont.Size = New System.Drawing.Size(471, 159)
        Me.Tabfont.TabIndex = 0
        Me.Tabfont.Text = "Font"
        '
        'font_color
        '
        Me.font_color.FormattingEnabled = True
        Me.font_color.Items.AddRange(New Object() {"aqua", "beige", "black", "blue", "brown", "cyan", "fuchsia", "gray", "green", "magenta", "maroon", "navy", "olive", "orange", "pink", "purple", "red", "silver", "tan", "teal", "white", "yellow"})
        Me.font_color.Location = New System.Drawing.Point(283, 36)
        Me.font_color.Name = "font_color"
        Me.font_color.Size = New System.Drawing.Size(121, 21)
        Me.font_color.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.color_swatch_2
        Me.Button1.Location = New System.Drawing.Point(410, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 22)
        Me.Button1.TabIndex = 7
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(219, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Font Color:"
        '
        'font_variant
        '
        Me.font_variant.FormattingEnabled = True
        Me.font_variant.Items.AddRange(New Object() {"normal", "small-caps", "inherit"})
        Me.font_variant.Location = New System.Drawing.Point(75, 128)
        Me.font_variant.Name = "font_variant"
        Me.font_variant.Size = New System.Drawing.Size(81, 21)
        Me.font_variant.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Font variant:"
        '
        'font_style
        '
        Me.font_style.FormattingEnabled = True
        Me.font_style.Items.AddRange(New Object() {"italic", "normal", "oblique", "inherit"})
        Me.font_style.Location = New System.Drawing.Point(77, 95)
        Me.font_style.Name = "font_style"
        Me.font_style.Size = New System.Drawing.Size(79, 21)
        Me.font_style.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Font Style:"
        '
        'font_weight
        '
        Me.font_weight.FormattingEnabled = True
        Me.font_weight.Items.AddRange(New Object() {"normal", "bold", "lighter", "bolder", "100", "200", "300", "400", "500", "600", "700", "800", "900"})
        Me.font_weight.Location = New System.Drawing.Point(77, 64)
        Me.font_weight.Name = "font_weight"
        Me.font_weight.Size = New System.Drawing.Size(79, 21)
        Me.font_weight.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Font Weight:"
        '
        'fontSizeUnit
        '
        Me.fontSizeUnit.Enabled = False
        Me.fontSizeUnit.FormattingEnabled = True
        Me.fontSizeUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.fontSizeUnit.Location = New System.Drawing.Point(162, 36)
        Me.fontSizeUnit.Name = "fontSizeUnit"
        Me.fontSizeUnit.Size = New System.Drawing.Size(42, 21)
        Me.fontSizeUnit.TabIndex = 5
        Me.fontSizeUnit.Text = "px"
        '
        'font_size
        '
        Me.font_size.FormattingEnabled = True
        Me.font_size.Items.AddRange(New Object() {"xx-small", "x-small", "small", "medium", "large", "x-large", "xx-large", "smaller", "larger"})
        Me.font_size.Location = New System.Drawing.Point(77, 36)
        Me.font_size.Name = "font_size"
        Me.font_size.Size = New System.Drawing.Size(79, 21)
        Me.font_size.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Font Size:"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = "Font tab"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Font Family:"
        '
        'FontDropList
        '
        Me.FontDropList.FormattingEnabled = True
        Me.FontDropList.Location = New System.Drawing.Point(77, 6)
        Me.FontDropList.Name = "FontDropList"
        Me.FontDropList.Size = New System.Drawing.Size(308, 21)
        Me.FontDropList.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.overline_check)
        Me.GroupBox1.Controls.Add(Me.blink)
        Me.GroupBox1.Controls.Add(Me.underline_Check)
        Me.GroupBox1.Controls.Add(Me.Text_dec_none)
        Me.GroupBox1.Controls.Add(Me.line_through)
        Me.GroupBox1.Location = New System.Drawing.Point(239, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(191, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Text-Decoration"
        '
        'overline_check
        '
        Me.overline_check.AutoSize = True
        Me.overline_check.Location = New System.Drawing.Point(105, 21)
        Me.overline_check.Name = "overline_check"
        Me.overline_check.Size = New System.Drawing.Size(63, 17)
        Me.overline_check.TabIndex = 12
        Me.overline_check.Text = "overline"
        Me.overline_check.UseVisualStyleBackColor = True
        '
        'blink
        '
        Me.blink.AutoSize = True
        Me.blink.Location = New System.Drawing.Point(105, 44)
        Me.blink.Name = "blink"
        Me.blink.Size = New System.Drawing.Size(48, 17)
        Me.blink.TabIndex = 14
        Me.blink.Text = "blink"
        Me.blink.UseVisualStyleBackColor = True
        '
        'underline_Check
        '
        Me.underline_Check.AutoSize = True
        Me.underline_Check.Location = New System.Drawing.Point(18, 21)
        Me.underline_Check.Name = "underline_Check"
        Me.underline_Check.Size = New System.Drawing.Size(69, 17)
        Me.underline_Check.TabIndex = 11
        Me.underline_Check.Text = "underline"
        Me.underline_Check.UseVisualStyleBackColor = True
        '
        'Text_dec_none
        '
        Me.Text_dec_none.AutoSize = True
        Me.Text_dec_none.Location = New System.Drawing.Point(18, 67)
        Me.Text_dec_none.Name = "Text_dec_none"
        Me.Text_dec_none.Size = New System.Drawing.Size(50, 17)
        Me.Text_dec_none.TabIndex = 15
        Me.Text_dec_none.Text = "none"
        Me.Text_dec_none.UseVisualStyleBackColor = True
        '
        'line_through
        '
        Me.line_through.AutoSize = True
        Me.line_through.Location = New System.Drawing.Point(18, 44)
        Me.line_through.Name = "line_through"
        Me.line_through.Size = New System.Drawing.Size(81, 17)
        Me.line_through.TabIndex = 13
        Me.line_through.Text = "line-through"
        Me.line_through.UseVisualStyleBackColor = True
        '
        'TabBlock
        '
        Me.TabBlock.AccessibleDescription = "block tab"
        Me.TabBlock.AccessibleName = "tab"
        Me.TabBlock.BackColor = System.Drawing.Color.Transparent
        Me.TabBlock.Controls.Add(Me.letterspacingUnit)
        Me.TabBlock.Controls.Add(Me.wordspaceUnit)
        Me.TabBlock.Controls.Add(Me.Label57)
        Me.TabBlock.Controls.Add(Me.VerticalAlignUnit)
        Me.TabBlock.Controls.Add(Me.textIndentUnit)
        Me.TabBlock.Controls.Add(Me.lineHeightUnit)
        Me.TabBlock.Controls.Add(Me.Label56)
        Me.TabBlock.Controls.Add(Me.Label55)
        Me.TabBlock.Controls.Add(Me.Label54)
        Me.TabBlock.Controls.Add(Me.Label53)
        Me.TabBlock.Controls.Add(Me.Label52)
        Me.TabBlock.Controls.Add(Me.Label51)
        Me.TabBlock.Controls.Add(Me.lineHeight)
        Me.TabBlock.Controls.Add(Me.letterspacing)
        Me.TabBlock.Controls.Add(Me.wordspace)
        Me.TabBlock.Controls.Add(Me.whitespace)
        Me.TabBlock.Controls.Add(Me.textIndent)
        Me.TabBlock.Controls.Add(Me.TextAlign)
        Me.TabBlock.Controls.Add(Me.VerticalAlign)
        Me.TabBlock.Location = New System.Drawing.Point(4, 22)
        Me.TabBlock.Name = "TabBlock"
        Me.TabBlock.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBlock.Size = New System.Drawing.Size(471, 159)
        Me.TabBlock.TabIndex = 1
        Me.TabBlock.Text = "Block"
        '
        'letterspacingUnit
        '
        Me.letterspacingUnit.Enabled = False
        Me.letterspacingUnit.FormattingEnabled = True
        Me.letterspacingUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.letterspacingUnit.Location = New System.Drawing.Point(424, 79)
        Me.letterspacingUnit.Name = "letterspacingUnit"
        Me.letterspacingUnit.Size = New System.Drawing.Size(40, 21)
        Me.letterspacingUnit.TabIndex = 29
        Me.letterspacingUnit.Text = "px"
        '
        'wordspaceUnit
        '
        Me.wordspaceUnit.Enabled = False
        Me.wordspaceUnit.FormattingEnabled = True
        Me.wordspaceUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.wordspaceUnit.Location = New System.Drawing.Point(424, 52)
        Me.wordspaceUnit.Name = "wordspaceUnit"
        Me.wordspaceUnit.Size = New System.Drawing.Size(40, 21)
        Me.wordspaceUnit.TabIndex = 27
        Me.wordspaceUnit.Text = "px"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(250, 82)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(73, 13)
        Me.Label57.TabIndex = 53
        Me.Label57.Text = "letter-spacing:"
        '
        'VerticalAlignUnit
        '
        Me.VerticalAlignUnit.Enabled = False
        Me.VerticalAlignUnit.FormattingEnabled = True
        Me.VerticalAlignUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.VerticalAlignUnit.Location = New System.Drawing.Point(164, 49)
        Me.VerticalAlignUnit.Name = "VerticalAlignUnit"
        Me.VerticalAlignUnit.Size = New System.Drawing.Size(40, 21)
        Me.VerticalAlignUnit.TabIndex = 21
        Me.VerticalAlignUnit.Text = "px"
        '
        'textIndentUnit
        '
        Me.textIndentUnit.Enabled = False
        Me.textIndentUnit.FormattingEnabled = True
        Me.textIndentUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.textIndentUnit.Location = New System.Drawing.Point(164, 103)
        Me.textIndentUnit.Name = "textIndentUnit"
        Me.textIndentUnit.Size = New System.Drawing.Size(40, 21)
        Me.textIndentUnit.TabIndex = 24
        Me.textIndentUnit.Text = "px"
        '
        'lineHeightUnit
        '
        Me.lineHeightUnit.Enabled = False
        Me.lineHeightUnit.FormattingEnabled = True
        Me.lineHeightUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.lineHeightUnit.Location = New System.Drawing.Point(164, 22)
        Me.lineHeightUnit.Name = "lineHeightUnit"
        Me.lineHeightUnit.Size = New System.Drawing.Size(40, 21)
        Me.lineHeightUnit.TabIndex = 19
        Me.lineHeightUnit.Text = "px"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(256, 25)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(67, 13)
        Me.Label56.TabIndex = 12
        Me.Label56.Text = "white-space:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(250, 55)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(73, 13)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "word-spacing:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(15, 106)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 13)
        Me.Label54.TabIndex = 10
        Me.Label54.Text = "text-indent:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(23, 79)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(52, 13)
        Me.Label53.TabIndex = 9
        Me.Label53.Text = "text-align:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 52)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(69, 13)
        Me.Label52.TabIndex = 8
        Me.Label52.Text = "vertical-align:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(17, 25)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(58, 13)
        Me.Label51.TabIndex = 7
        Me.Label51.Text = "line-height:"
        '
        'lineHeight
        '
        Me.lineHeight.FormattingEnabled = True
        Me.lineHeight.Items.AddRange(New Object() {"auto", "inherit"})
        Me.lineHeight.Location = New System.Drawing.Point(77, 22)
        Me.lineHeight.Name = "lineHeight"
        Me.lineHeight.Size = New System.Drawing.Size(81, 21)
        Me.lineHeight.TabIndex = 18
        '
        'letterspacing
        '
        Me.letterspacing.FormattingEnabled = True
        Me.letterspacing.Items.AddRange(New Object() {"normal", "inherit"})
        Me.letterspacing.Location = New System.Drawing.Point(326, 79)
        Me.letterspacing.Name = "letterspacing"
        Me.letterspacing.Size = New System.Drawing.Size(92, 21)
        Me.letterspacing.TabIndex = 28
        '
        'wordspace
        '
        Me.wordspace.FormattingEnabled = True
        Me.wordspace.Items.AddRange(New Object() {"normal", "inherit"})
        Me.wordspace.Location = New System.Drawing.Point(326, 52)
        Me.wordspace.Name = "wordspace"
        Me.wordspace.Size = New System.Drawing.Size(92, 21)
        Me.wordspace.TabIndex = 26
        '
        'whitespace
        '
        Me.whitespace.FormattingEnabled = True
        Me.whitespace.Items.AddRange(New Object() {"normal", "nowrap", "pre", "pre-line", "pre-wrap", "inherit"})
        Me.whitespace.Location = New System.Drawing.Point(326, 22)
        Me.whitespace.Name = "whitespace"
        Me.whitespace.Size = New System.Drawing.Size(92, 21)
        Me.whitespace.TabIndex = 25
        '
        'textIndent
        '
        Me.textIndent.FormattingEnabled = True
        Me.textIndent.Items.AddRange(New Object() {"inherit", "normal"})
        Me.textIndent.Location = New System.Drawing.Point(77, 103)
        Me.textIndent.Name = "textIndent"
        Me.textIndent.Size = New System.Drawing.Size(81, 21)
        Me.textIndent.TabIndex = 23
        '
        'TextAlign
        '
        Me.TextAlign.FormattingEnabled = True
        Me.TextAlign.Items.AddRange(New Object() {"center", "justify", "left", "right", "inherit"})
        Me.TextAlign.Location = New System.Drawing.Point(77, 76)
        Me.TextAlign.Name = "TextAlign"
        Me.TextAlign.Size = New System.Drawing.Size(81, 21)
        Me.TextAlign.TabIndex = 22
        '
        'VerticalAlign
        '
        Me.VerticalAlign.FormattingEnabled = True
        Me.VerticalAlign.Items.AddRange(New Object() {"baseline", "bottom", "middle", "sub", "super", "text-bottom", "text-top", "top", "normal", "inherit"})
        Me.VerticalAlign.Location = New System.Drawing.Point(77, 49)
        Me.VerticalAlign.Name = "VerticalAlign"
        Me.VerticalAlign.Size = New System.Drawing.Size(81, 21)
        Me.VerticalAlign.TabIndex = 20
        '
        'TabBorder
        '
        Me.TabBorder.AccessibleDescription = "Border Tab"
        Me.TabBorder.BackColor = System.Drawing.Color.Transparent
        Me.TabBorder.Controls.Add(Me.Label29)
        Me.TabBorder.Controls.Add(Me.Label28)
        Me.TabBorder.Controls.Add(Me.Label27)
        Me.TabBorder.Controls.Add(Me.btnBorderColorRight)
        Me.TabBorder.Controls.Add(Me.BorderWidthRightUnit)
        Me.TabBorder.Controls.Add(Me.BorderColorRight)
        Me.TabBorder.Controls.Add(Me.BorderWidthRight)
        Me.TabBorder.Controls.Add(Me.BorderStyleRight)
        Me.TabBorder.Controls.Add(Me.btnBorderColorBottom)
        Me.TabBorder.Controls.Add(Me.BorderWidthBottomUnit)
        Me.TabBorder.Controls.Add(Me.BorderColorBottom)
        Me.TabBorder.Controls.Add(Me.BorderWidthBottom)
        Me.TabBorder.Controls.Add(Me.BorderStyleBottom)
        Me.TabBorder.Controls.Add(Me.btnBorderColorLeft)
        Me.TabBorder.Controls.Add(Me.BorderWidthLeftUnit)
        Me.TabBorder.Controls.Add(Me.BorderColorLeft)
        Me.TabBorder.Controls.Add(Me.BorderWidthLeft)
        Me.TabBorder.Controls.Add(Me.BorderStyleLeft)
        Me.TabBorder.Controls.Add(Me.btnBorderColorTop)
        Me.TabBorder.Controls.Add(Me.BorderWidthTopUnit)
        Me.TabBorder.Controls.Add(Me.BorderColor)
        Me.TabBorder.Controls.Add(Me.BorderWidth)
        Me.TabBorder.Controls.Add(Me.BorderStyle)
        Me.TabBorder.Controls.Add(Me.BorderColorTop)
        Me.TabBorder.Controls.Add(Me.Label26)
        Me.TabBorder.Controls.Add(Me.Label25)
        Me.TabBorder.Controls.Add(Me.Label24)
        Me.TabBorder.Controls.Add(Me.BorderWidthTop)
        Me.TabBorder.Controls.Add(Me.BorderStyleTop)
        Me.TabBorder.Controls.Add(Me.Label23)
        Me.TabBorder.Location = New System.Drawing.Point(4, 22)
        Me.TabBorder.Name = "TabBorder"
        Me.TabBorder.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBorder.Size = New System.Drawing.Size(471, 159)
        Me.TabBorder.TabIndex = 2
        Me.TabBorder.Text = "Border"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(34, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 13)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "left:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(17, 105)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 13)
        Me.Label28.TabIndex = 52
        Me.Label28.Text = "bottom:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(25, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 51
        Me.Label27.Text = "right:"
        '
        'btnBorderColorRight
        '
        Me.btnBorderColorRight.FlatAppearance.BorderSize = 0
        Me.btnBorderColorRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorderColorRight.Image = My.Resources.Resources.color_swatch_2
        Me.btnBorderColorRight.Location = New System.Drawing.Point(412, 73)
        Me.btnBorderColorRight.Name = "btnBorderColorRight"
        Me.btnBorderColorRight.Size = New System.Drawing.Size(28, 23)
        Me.btnBorderColorRight.TabIndex = 50
        Me.btnBorderColorRight.UseVisualStyleBackColor = True
        '
        'BorderWidthRightUnit
        '
        Me.BorderWidthRightUnit.FormattingEnabled = True
        Me.BorderWidthRightUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BorderWidthRightUnit.Location = New System.Drawing.Point(243, 73)
        Me.BorderWidthRightUnit.Name = "BorderWidthRightUnit"
        Me.BorderWidthRightUnit.Size = New System.Drawing.Size(40, 21)
        Me.BorderWidthRightUnit.TabIndex = 49
        Me.BorderWidthRightUnit.Text = "px"
        '
        'BorderColorRight
        '
        Me.BorderColorRight.FormattingEnabled = True
        Me.BorderColorRight.Items.AddRange(New Object() {"aqua", "beige", "black", "blue", "brown", "cyan", "fuchsia", "gray", "green", "magenta", "maroon", "navy", "olive", "orange", "pink", "purple", "red", "silver", "tan", "teal", "white", "yellow"})
        Me.BorderColorRight.Location = New System.Drawing.Point(298, 73)
        Me.BorderColorRight.Name = "BorderColorRight"
        Me.BorderColorRight.Size = New System.Drawing.Size(108, 21)
        Me.BorderColorRight.TabIndex = 48
        '
        'BorderWidthRight
        '
        Me.BorderWidthRight.FormattingEnabled = True
        Me.BorderWidthRight.Items.AddRange(New Object() {"thin", "medium", "thick", "inherit"})
        Me.BorderWidthRight.Location = New System.Drawing.Point(161, 73)
        Me.BorderWidthRight.Name = "BorderWidthRight"
        Me.BorderWidthRight.Size = New System.Drawing.Size(76, 21)
        Me.BorderWidthRight.TabIndex = 47
        '
        'BorderStyleRight
        '
        Me.BorderStyleRight.FormattingEnabled = True
        Me.BorderStyleRight.Items.AddRange(New Object() {"solid", "inset", "outset", "dotted", "double", "groove", "dashed", "ridge", "hidden", "none", "inherit"})
        Me.BorderStyleRight.Location = New System.Drawing.Point(61, 73)
        Me.BorderStyleRight.Name = "BorderStyleRight"
        Me.BorderStyleRight.Size = New System.Drawing.Size(81, 21)
        Me.BorderStyleRight.TabIndex = 46
        '
        'btnBorderColorBottom
        '
        Me.btnBorderColorBottom.FlatAppearance.BorderSize = 0
        Me.btnBorderColorBottom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorderColorBottom.Image = My.Resources.Resources.color_swatch_2
        Me.btnBorderColorBottom.Location = New System.Drawing.Point(412, 100)
        Me.btnBorderColorBottom.Name = "btnBorderColorBottom"
        Me.btnBorderColorBottom.Size = New System.Drawing.Size(28, 23)
        Me.btnBorderColorBottom.TabIndex = 45
        Me.btnBorderColorBottom.UseVisualStyleBackColor = True
        '
        'BorderWidthBottomUnit
        '
        Me.BorderWidthBottomUnit.FormattingEnabled = True
        Me.BorderWidthBottomUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BorderWidthBottomUnit.Location = New System.Drawing.Point(243, 100)
        Me.BorderWidthBottomUnit.Name = "BorderWidthBottomUnit"
        Me.BorderWidthBottomUnit.Size = New System.Drawing.Size(40, 21)
        Me.BorderWidthBottomUnit.TabIndex = 44
        Me.BorderWidthBottomUnit.Text = "px"
        '
        'BorderColorBottom
        '
        Me.BorderColorBottom.FormattingEnabled = True
        Me.BorderColorBottom.Items.AddRange(New Object() {"aqua", "beige", "black", "blue", "brown", "cyan", "fuchsia", "gray", "green", "magenta", "maroon", "navy", "olive", "orange", "pink", "purple", "red", "silver", "tan", "teal", "white", "yellow"})
        Me.BorderColorBottom.Location = New System.Drawing.Point(298, 100)
        Me.BorderColorBottom.Name = "BorderColorBottom"
        Me.BorderColorBottom.Size = New System.Drawing.Size(108, 21)
        Me.BorderColorBottom.TabIndex = 43
        '
        'BorderWidthBottom
        '
        Me.BorderWidthBottom.FormattingEnabled = True
        Me.BorderWidthBottom.Items.AddRange(New Object() {"thin", "medium", "thick", "inherit"})
        Me.BorderWidthBottom.Location = New System.Drawing.Point(161, 100)
        Me.BorderWidthBottom.Name = "BorderWidthBottom"
        Me.BorderWidthBottom.Size = New System.Drawing.Size(76, 21)
        Me.BorderWidthBottom.TabIndex = 42
        '
        'BorderStyleBottom
        '
        Me.BorderStyleBottom.FormattingEnabled = True
        Me.BorderStyleBottom.Items.AddRange(New Object() {"solid", "inset", "outset", "dotted", "double", "groove", "dashed", "ridge", "hidden", "none", "inherit"})
        Me.BorderStyleBottom.Location = New System.Drawing.Point(61, 100)
        Me.BorderStyleBottom.Name = "BorderStyleBottom"
        Me.BorderStyleBottom.Size = New System.Drawing.Size(81, 21)
        Me.BorderStyleBottom.TabIndex = 41
        '
        'btnBorderColorLeft
        '
        Me.btnBorderColorLeft.FlatAppearance.BorderSize = 0
        Me.btnBorderColorLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorderColorLeft.Image = My.Resources.Resources.color_swatch_2
        Me.btnBorderColorLeft.Location = New System.Drawing.Point(412, 128)
        Me.btnBorderColorLeft.Name = "btnBorderColorLeft"
        Me.btnBorderColorLeft.Size = New System.Drawing.Size(28, 23)
        Me.btnBorderColorLeft.TabIndex = 40
        Me.btnBorderColorLeft.UseVisualStyleBackColor = True
        '
        'BorderWidthLeftUnit
        '
        Me.BorderWidthLeftUnit.FormattingEnabled = True
        Me.BorderWidthLeftUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BorderWidthLeftUnit.Location = New System.Drawing.Point(243, 128)
        Me.BorderWidthLeftUnit.Name = "BorderWidthLeftUnit"
        Me.BorderWidthLeftUnit.Size = New System.Drawing.Size(40, 21)
        Me.BorderWidthLeftUnit.TabIndex = 39
        Me.BorderWidthLeftUnit.Text = "px"
        '
        'BorderColorLeft
        '
        Me.BorderColorLeft.FormattingEnabled = True
        Me.BorderColorLeft.Items.AddRange(New Object() {"aqua", "beige", "black", "blue", "brown", "cyan", "fuchsia", "gray", "green", "magenta", "maroon", "navy", "olive", "orange", "pink", "purple", "red", "silver", "tan", "teal", "white", "yellow"})
        Me.BorderColorLeft.Location = New System.Drawing.Point(298, 128)
        Me.BorderColorLeft.Name = "BorderColorLeft"
        Me.BorderColorLeft.Size = New System.Drawing.Size(108, 21)
        Me.BorderColorLeft.TabIndex = 38
        '
        'BorderWidthLeft
        '
        Me.BorderWidthLeft.FormattingEnabled = True
        Me.BorderWidthLeft.Items.AddRange(New Object() {"thin", "medium", "thick", "inherit"})
        Me.BorderWidthLeft.Location = New System.Drawing.Point(161, 128)
        Me.BorderWidthLeft.Name = "BorderWidthLeft"
        Me.BorderWidthLeft.Size = New System.Drawing.Size(76, 21)
        Me.BorderWidthLeft.TabIndex = 37
        '
        'BorderStyleLeft
        '
        Me.BorderStyleLeft.FormattingEnabled = True
        Me.BorderStyleLeft.Items.AddRange(New Object() {"solid", "inset", "outset", "dotted", "double", "groove", "dashed", "ridge", "hidden", "none", "inherit"})
        Me.BorderStyleLeft.Location = New System.Drawing.Point(61, 128)
        Me.BorderStyleLeft.Name = "BorderStyleLeft"
        Me.BorderStyleLeft.Size = New System.Drawing.Size(81, 21)
        Me.BorderStyleLeft.TabIndex = 36
        '
        'btnBorderColorTop
        '
        Me.btnBorderColorTop.FlatAppearance.BorderSize = 0
        Me.btnBorderColorTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorderColorTop.Image = My.Resources.Resources.color_swatch_2
        Me.btnBorderColorTop.Location = New System.Drawing.Point(412, 46)
        Me.btnBorderColorTop.Name = "btnBorderColorTop"
        Me.btnBorderColorTop.Size = New System.Drawing.Size(28, 23)
        Me.btnBorderColorTop.TabIndex = 35
        Me.btnBorderColorTop.UseVisualStyleBackColor = True
        '
        'BorderWidthTopUnit
        '
        Me.BorderWidthTopUnit.FormattingEnabled = True
        Me.BorderWidthTopUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BorderWidthTopUnit.Location = New System.Drawing.Point(243, 46)
        Me.BorderWidthTopUnit.Name = "BorderWidthTopUnit"
        Me.BorderWidthTopUnit.Size = New System.Drawing.Size(40, 21)
        Me.BorderWidthTopUnit.TabIndex = 34
        Me.BorderWidthTopUnit.Text = "px"
        '
        'BorderColor
        '
        Me.BorderColor.AutoSize = True
        Me.BorderColor.Checked = True
        Me.BorderColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BorderColor.Location = New System.Drawing.Point(298, 24)
        Me.BorderColor.Name = "BorderColor"
        Me.BorderColor.Size = New System.Drawing.Size(81, 17)
        Me.BorderColor.TabIndex = 9
        Me.BorderColor.Text = "Same for all"
        Me.BorderColor.UseVisualStyleBackColor = True
        '
        'BorderWidth
        '
        Me.BorderWidth.AutoSize = True
        Me.BorderWidth.Checked = True
        Me.BorderWidth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BorderWidth.Location = New System.Drawing.Point(161, 24)
        Me.BorderWidth.Name = "BorderWidth"
        Me.BorderWidth.Size = New System.Drawing.Size(81, 17)
        Me.BorderWidth.TabIndex = 8
        Me.BorderWidth.Text = "Same for all"
        Me.BorderWidth.UseVisualStyleBackColor = True
        '
        'BorderStyle
        '
        Me.BorderStyle.AutoSize = True
        Me.BorderStyle.Checked = True
        Me.BorderStyle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BorderStyle.Location = New System.Drawing.Point(61, 23)
        Me.BorderStyle.Name = "BorderStyle"
        Me.BorderStyle.Size = New System.Drawing.Size(81, 17)
        Me.BorderStyle.TabIndex = 7
        Me.BorderStyle.Text = "Same for all"
        Me.BorderStyle.UseVisualStyleBackColor = True
        '
        'BorderColorTop
        '
        Me.BorderColorTop.FormattingEnabled = True
        Me.BorderColorTop.Items.AddRange(New Object() {"aqua", "beige", "black", "blue", "brown", "cyan", "fuchsia", "gray", "green", "magenta", "maroon", "navy", "olive", "orange", "pink", "purple", "red", "silver", "tan", "teal", "white", "yellow"})
        Me.BorderColorTop.Location = New System.Drawing.Point(298, 46)
        Me.BorderColorTop.Name = "BorderColorTop"
        Me.BorderColorTop.Size = New System.Drawing.Size(108, 21)
        Me.BorderColorTop.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(34, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "top:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(295, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Border-color"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(58, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Border-style"
        '
        'BorderWidthTop
        '
        Me.BorderWidthTop.FormattingEnabled = True
        Me.BorderWidthTop.Items.AddRange(New Object() {"thin", "medium", "thick", "inherit"})
        Me.BorderWidthTop.Location = New System.Drawing.Point(161, 46)
        Me.BorderWidthTop.Name = "BorderWidthTop"
        Me.BorderWidthTop.Size = New System.Drawing.Size(76, 21)
        Me.BorderWidthTop.TabIndex = 2
        '
        'BorderStyleTop
        '
        Me.BorderStyleTop.FormattingEnabled = True
        Me.BorderStyleTop.Items.AddRange(New Object() {"solid", "inset", "outset", "dotted", "double", "groove", "dashed", "ridge", "hidden", "none", "inherit"})
        Me.BorderStyleTop.Location = New System.Drawing.Point(61, 46)
        Me.BorderStyleTop.Name = "BorderStyleTop"
        Me.BorderStyleTop.Size = New System.Drawing.Size(81, 21)
        Me.BorderStyleTop.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(171, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Border-width"
        '
        'TabBackground
        '
        Me.TabBackground.AccessibleDescription = "background tab"
        Me.TabBackground.AccessibleName = "tab"
        Me.TabBackground.BackColor = System.Drawing.Color.Transparent
        Me.TabBackground.Controls.Add(Me.backgroundyPosition)
        Me.TabBackground.Controls.Add(Me.Label14)
        Me.TabBackground.Controls.Add(Me.backgroundxPosition)
        Me.TabBackground.Controls.Add(Me.Label13)
        Me.TabBackground.Controls.Add(Me.backgroundAttachment)
        Me.TabBackground.Controls.Add(Me.Label12)
        Me.TabBackground.Controls.Add(Me.backgroundRepeat)
        Me.TabBackground.Controls.Add(Me.Label11)
        Me.TabBackground.Controls.Add(Me.btnbackgroundImage)
        Me.TabBackground.Controls.Add(Me.mcbackgroundImage)
        Me.TabBackground.Controls.Add(Me.Label10)
        Me.TabBackground.Controls.Add(Me.btnbackgroundcolor)
        Me.TabBackground.Controls.Add(Me.BackgroundColor)
        Me.TabBackground.Controls.Add(Me.Label9)
        Me.TabBackground.Location = New System.Drawing.Point(4, 22)
        Me.TabBackground.Name = "TabBackground"
        Me.TabBackground.Size = New System.Drawing.Size(471, 159)
        Me.TabBackground.TabIndex = 3
        Me.TabBackground.Text = "Background"
        '
        'backgroundyPosition
        '
        Me.backgroundyPosition.FormattingEnabled = True
        Me.backgroundyPosition.Items.AddRange(New Object() {"bottom", "center", "top", "inherit"})
        Me.backgroundyPosition.Location = New System.Drawing.Point(373, 118)
        Me.backgroundyPosition.Name = "backgroundyPosition"
        Me.backgroundyPosition.Size = New System.Drawing.Size(81, 21)
        Me.backgroundyPosition.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(249, 121)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(118, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Background-position(y):"
        '
        'backgroundxPosition
        '
        Me.backgroundxPosition.FormattingEnabled = True
        Me.backgroundxPosition.Items.AddRange(New Object() {"left", "center", "right", "inherit"})
        Me.backgroundxPosition.Location = New System.Drawing.Point(127, 118)
        Me.backgroundxPosition.Name = "backgroundxPosition"
        Me.backgroundxPosition.Size = New System.Drawing.Size(88, 21)
        Me.backgroundxPosition.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 121)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Background-position(x):"
        '
        'backgroundAttachment
        '
        Me.backgroundAttachment.FormattingEnabled = True
        Me.backgroundAttachment.Items.AddRange(New Object() {"fixed", "scroll", "inherit"})
        Me.backgroundAttachment.Location = New System.Drawing.Point(372, 81)
        Me.backgroundAttachment.Name = "backgroundAttachment"
        Me.backgroundAttachment.Size = New System.Drawing.Size(82, 21)
        Me.backgroundAttachment.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(242, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Background-attachment:"
        '
        'backgroundRepeat
        '
        Me.backgroundRepeat.FormattingEnabled = True
        Me.backgroundRepeat.Items.AddRange(New Object() {"no-repeat", "repeat", "repeat-x", "repeat-y", "inherit"})
        Me.backgroundRepeat.Location = New System.Drawing.Point(110, 81)
        Me.backgroundRepeat.Name = "backgroundRepeat"
        Me.backgroundRepeat.Size = New System.Drawing.Size(105, 21)
        Me.backgroundRepeat.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 89)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Background-repeat:"
        '
        'btnbackgroundImage
        '
        Me.btnbackgroundImage.Location = New System.Drawing.Point(353, 51)
        Me.btnbackgroundImage.Name = "btnbackgroundImage"
        Me.btnbackgroundImage.Size = New System.Drawing.Size(58, 23)
        Me.btnbackgroundImage.TabIndex = 7
        Me.btnbackgroundImage.Text = "Browse"
        Me.btnbackgroundImage.UseVisualStyleBackColor = True
        '
        'mcbackgroundImage
        '
        Me.mcbackgroundImage.FormattingEnabled = True
        Me.mcbackgroundImage.Items.AddRange(New Object() {"none", "inherit"})
        Me.mcbackgroundImage.Location = New System.Drawing.Point(100, 51)
        Me.mcbackgroundImage.Name = "mcbackgroundImage"
        Me.mcbackgroundImage.Size = New System.Drawing.Size(247, 21)
        Me.mcbackgroundImage.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Background-image:"
        '
        'btnbackgroundcolor
        '
        Me.btnbackgroundcolor.FlatAppearance.BorderSize = 0
        Me.btnbackgroundcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbackgroundcolor.Image = My.Resources.Resources.color_swatch_1
        Me.btnbackgroundcolor.Location = New System.Drawing.Point(221, 16)
        Me.btnbackgroundcolor.Name = "btnbackgroundcolor"
        Me.btnbackgroundcolor.Size = New System.Drawing.Size(22, 23)
        Me.btnbackgroundcolor.TabIndex = 4
        Me.btnbackgroundcolor.UseVisualStyleBackColor = True
        '
        'BackgroundColor
        '
        Me.BackgroundColor.FormattingEnabled = True
        Me.BackgroundColor.Items.AddRange(New Object() {"aqua", "beige", "black", "blue", "brown", "cyan", "fuchsia", "gray", "green", "magenta", "maroon", "navy", "olive", "orange", "pink", "purple", "red", "silver", "tan", "teal", "white", "yellow"})
        Me.BackgroundColor.Location = New System.Drawing.Point(100, 16)
        Me.BackgroundColor.Name = "BackgroundColor"
        Me.BackgroundColor.Size = New System.Drawing.Size(115, 21)
        Me.BackgroundColor.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Background-color:"
        '
        'TabPosition
        '
        Me.TabPosition.AccessibleDescription = "Position Tab"
        Me.TabPosition.AccessibleName = "tab"
        Me.TabPosition.BackColor = System.Drawing.Color.Transparent
        Me.TabPosition.Controls.Add(Me.PositionBottom)
        Me.TabPosition.Controls.Add(Me.PositionTop)
        Me.TabPosition.Controls.Add(Me.PositionRight)
        Me.TabPosition.Controls.Add(Me.PositionLeft)
        Me.TabPosition.Controls.Add(Me.PositionHeight)
        Me.TabPosition.Controls.Add(Me.PositionWidth)
        Me.TabPosition.Controls.Add(Me.z_indexUnit)
        Me.TabPosition.Controls.Add(Me.PositionRightUnit)
        Me.TabPosition.Controls.Add(Me.PositionLeftUnit)
        Me.TabPosition.Controls.Add(Me.PositionBottomUnit)
        Me.TabPosition.Controls.Add(Me.PositionTopUnit)
        Me.TabPosition.Controls.Add(Me.PositionHeightUnit)
        Me.TabPosition.Controls.Add(Me.PositionWidthUnit)
        Me.TabPosition.Controls.Add(Me.Label21)
        Me.TabPosition.Controls.Add(Me.Label22)
        Me.TabPosition.Controls.Add(Me.Label19)
        Me.TabPosition.Controls.Add(Me.Label20)
        Me.TabPosition.Controls.Add(Me.Label17)
        Me.TabPosition.Controls.Add(Me.Label18)
        Me.TabPosition.Controls.Add(Me.z_index)
        Me.TabPosition.Controls.Add(Me.Label16)
        Me.TabPosition.Controls.Add(Me.position)
        Me.TabPosition.Controls.Add(Me.Label15)
        Me.TabPosition.Location = New System.Drawing.Point(4, 22)
        Me.TabPosition.Name = "TabPosition"
        Me.TabPosition.Size = New System.Drawing.Size(471, 159)
        Me.TabPosition.TabIndex = 4
        Me.TabPosition.Text = "Position"
        '
        'PositionBottom
        '
        Me.PositionBottom.FormattingEnabled = True
        Me.PositionBottom.Items.AddRange(New Object() {"auto", "inherit"})
        Me.PositionBottom.Location = New System.Drawing.Point(255, 111)
        Me.PositionBottom.Name = "PositionBottom"
        Me.PositionBottom.Size = New System.Drawing.Size(66, 21)
        Me.PositionBottom.TabIndex = 43
        '
        'PositionTop
        '
        Me.PositionTop.FormattingEnabled = True
        Me.PositionTop.Items.AddRange(New Object() {"auto", "inherit"})
        Me.PositionTop.Location = New System.Drawing.Point(255, 81)
        Me.PositionTop.Name = "PositionTop"
        Me.PositionTop.Size = New System.Drawing.Size(66, 21)
        Me.PositionTop.TabIndex = 42
        '
        'PositionRight
        '
        Me.PositionRight.FormattingEnabled = True
        Me.PositionRight.Items.AddRange(New Object() {"auto", "inherit"})
        Me.PositionRight.Location = New System.Drawing.Point(255, 43)
        Me.PositionRight.Name = "PositionRight"
        Me.PositionRight.Size = New System.Drawing.Size(66, 21)
        Me.PositionRight.TabIndex = 41
        '
        'PositionLeft
        '
        Me.PositionLeft.FormattingEnabled = True
        Me.PositionLeft.Items.AddRange(New Object() {"auto", "inherit"})
        Me.PositionLeft.Location = New System.Drawing.Point(255, 11)
        Me.PositionLeft.Name = "PositionLeft"
        Me.PositionLeft.Size = New System.Drawing.Size(66, 21)
        Me.PositionLeft.TabIndex = 40
        '
        'PositionHeight
        '
        Me.PositionHeight.FormattingEnabled = True
        Me.PositionHeight.Items.AddRange(New Object() {"auto", "inherit"})
        Me.PositionHeight.Location = New System.Drawing.Point(56, 111)
        Me.PositionHeight.Name = "PositionHeight"
        Me.PositionHeight.Size = New System.Drawing.Size(66, 21)
        Me.PositionHeight.TabIndex = 39
        '
        'PositionWidth
        '
        Me.PositionWidth.FormattingEnabled = True
        Me.PositionWidth.Items.AddRange(New Object() {"auto", "inherit"})
        Me.PositionWidth.Location = New System.Drawing.Point(56, 81)
        Me.PositionWidth.Name = "PositionWidth"
        Me.PositionWidth.Size = New System.Drawing.Size(66, 21)
        Me.PositionWidth.TabIndex = 38
        '
        'z_indexUnit
        '
        Me.z_indexUnit.Enabled = False
        Me.z_indexUnit.FormattingEnabled = True
        Me.z_indexUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.z_indexUnit.Location = New System.Drawing.Point(128, 40)
        Me.z_indexUnit.Name = "z_indexUnit"
        Me.z_indexUnit.Size = New System.Drawing.Size(42, 21)
        Me.z_indexUnit.TabIndex = 37
        Me.z_indexUnit.Text = "px"
        '
        'PositionRightUnit
        '
        Me.PositionRightUnit.Enabled = False
        Me.PositionRightUnit.FormattingEnabled = True
        Me.PositionRightUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.PositionRightUnit.Location = New System.Drawing.Point(327, 43)
        Me.PositionRightUnit.Name = "PositionRightUnit"
        Me.PositionRightUnit.Size = New System.Drawing.Size(42, 21)
        Me.PositionRightUnit.TabIndex = 36
        Me.PositionRightUnit.Text = "px"
        '
        'PositionLeftUnit
        '
        Me.PositionLeftUnit.Enabled = False
        Me.PositionLeftUnit.FormattingEnabled = True
        Me.PositionLeftUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.PositionLeftUnit.Location = New System.Drawing.Point(327, 11)
        Me.PositionLeftUnit.Name = "PositionLeftUnit"
        Me.PositionLeftUnit.Size = New System.Drawing.Size(42, 21)
        Me.PositionLeftUnit.TabIndex = 35
        Me.PositionLeftUnit.Text = "px"
        '
        'PositionBottomUnit
        '
        Me.PositionBottomUnit.Enabled = False
        Me.PositionBottomUnit.FormattingEnabled = True
        Me.PositionBottomUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.PositionBottomUnit.Location = New System.Drawing.Point(327, 111)
        Me.PositionBottomUnit.Name = "PositionBottomUnit"
        Me.PositionBottomUnit.Size = New System.Drawing.Size(42, 21)
        Me.PositionBottomUnit.TabIndex = 34
        Me.PositionBottomUnit.Text = "px"
        '
        'PositionTopUnit
        '
        Me.PositionTopUnit.Enabled = False
        Me.PositionTopUnit.FormattingEnabled = True
        Me.PositionTopUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.PositionTopUnit.Location = New System.Drawing.Point(327, 81)
        Me.PositionTopUnit.Name = "PositionTopUnit"
        Me.PositionTopUnit.Size = New System.Drawing.Size(42, 21)
        Me.PositionTopUnit.TabIndex = 33
        Me.PositionTopUnit.Text = "px"
        '
        'PositionHeightUnit
        '
        Me.PositionHeightUnit.Enabled = False
        Me.PositionHeightUnit.FormattingEnabled = True
        Me.PositionHeightUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.PositionHeightUnit.Location = New System.Drawing.Point(128, 110)
        Me.PositionHeightUnit.Name = "PositionHeightUnit"
        Me.PositionHeightUnit.Size = New System.Drawing.Size(42, 21)
        Me.PositionHeightUnit.TabIndex = 32
        Me.PositionHeightUnit.Text = "px"
        '
        'PositionWidthUnit
        '
        Me.PositionWidthUnit.Enabled = False
        Me.PositionWidthUnit.FormattingEnabled = True
        Me.PositionWidthUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.PositionWidthUnit.Location = New System.Drawing.Point(128, 80)
        Me.PositionWidthUnit.Name = "PositionWidthUnit"
        Me.PositionWidthUnit.Size = New System.Drawing.Size(42, 21)
        Me.PositionWidthUnit.TabIndex = 31
        Me.PositionWidthUnit.Text = "px"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(219, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 13)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "right:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(225, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 13)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "left:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(207, 114)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "bottom:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(219, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "top:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 114)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Height:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 84)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Width:"
        '
        'z_index
        '
        Me.z_index.FormattingEnabled = True
        Me.z_index.Items.AddRange(New Object() {"auto", "inherit"})
        Me.z_index.Location = New System.Drawing.Point(56, 40)
        Me.z_index.Name = "z_index"
        Me.z_index.Size = New System.Drawing.Size(66, 21)
        Me.z_index.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "z-index:"
        '
        'position
        '
        Me.position.FormattingEnabled = True
        Me.position.Items.AddRange(New Object() {"absolute", "fixed", "relative", "static", "inherit"})
        Me.position.Location = New System.Drawing.Point(56, 13)
        Me.position.Name = "position"
        Me.position.Size = New System.Drawing.Size(66, 21)
        Me.position.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Position:"
        '
        'TabLayout
        '
        Me.TabLayout.AccessibleDescription = "Layout tab"
        Me.TabLayout.AccessibleName = "tab"
        Me.TabLayout.BackColor = System.Drawing.Color.Transparent
        Me.TabLayout.Controls.Add(Me.Label40)
        Me.TabLayout.Controls.Add(Me.Label36)
        Me.TabLayout.Controls.Add(Me.Label37)
        Me.TabLayout.Controls.Add(Me.Label38)
        Me.TabLayout.Controls.Add(Me.Label39)
        Me.TabLayout.Controls.Add(Me.layoutRightUnit)
        Me.TabLayout.Controls.Add(Me.layoutRight)
        Me.TabLayout.Controls.Add(Me.layoutBottomUnit)
        Me.TabLayout.Controls.Add(Me.layoutBottom)
        Me.TabLayout.Controls.Add(Me.layoutLeftUnit)
        Me.TabLayout.Controls.Add(Me.layoutLeft)
        Me.TabLayout.Controls.Add(Me.layoutTopUnit)
        Me.TabLayout.Controls.Add(Me.layoutTop)
        Me.TabLayout.Controls.Add(Me.Label35)
        Me.TabLayout.Controls.Add(Me.overflow)
        Me.TabLayout.Controls.Add(Me.Label34)
        Me.TabLayout.Controls.Add(Me.mccursor)
        Me.TabLayout.Controls.Add(Me.Label30)
        Me.TabLayout.Controls.Add(Me.Label31)
        Me.TabLayout.Controls.Add(Me.Label32)
        Me.TabLayout.Controls.Add(Me.layoutDisplay)
        Me.TabLayout.Controls.Add(Me.float)
        Me.TabLayout.Controls.Add(Me.clear)
        Me.TabLayout.Controls.Add(Me.Label33)
        Me.TabLayout.Controls.Add(Me.visibility)
        Me.TabLayout.Location = New System.Drawing.Point(4, 22)
        Me.TabLayout.Name = "TabLayout"
        Me.TabLayout.Size = New System.Drawing.Size(471, 159)
        Me.TabLayout.TabIndex = 5
        Me.TabLayout.Text = "Layout"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(323, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 13)
        Me.Label40.TabIndex = 78
        Me.Label40.Text = "clip: rect(...)"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(295, 129)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(24, 13)
        Me.Label36.TabIndex = 77
        Me.Label36.Text = "left:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(278, 101)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(42, 13)
        Me.Label37.TabIndex = 76
        Me.Label37.Text = "bottom:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(286, 74)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 13)
        Me.Label38.TabIndex = 75
        Me.Label38.Text = "right:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(295, 47)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(25, 13)
        Me.Label39.TabIndex = 74
        Me.Label39.Text = "top:"
        '
        'layoutRightUnit
        '
        Me.layoutRightUnit.Enabled = False
        Me.layoutRightUnit.FormattingEnabled = True
        Me.layoutRightUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.layoutRightUnit.Location = New System.Drawing.Point(408, 71)
        Me.layoutRightUnit.Name = "layoutRightUnit"
        Me.layoutRightUnit.Size = New System.Drawing.Size(40, 21)
        Me.layoutRightUnit.TabIndex = 73
        Me.layoutRightUnit.Text = "px"
        '
        'layoutRight
        '
        Me.layoutRight.FormattingEnabled = True
        Me.layoutRight.Items.AddRange(New Object() {"auto", "inherit"})
        Me.layoutRight.Location = New System.Drawing.Point(326, 71)
        Me.layoutRight.Name = "layoutRight"
        Me.layoutRight.Size = New System.Drawing.Size(76, 21)
        Me.layoutRight.TabIndex = 72
        '
        'layoutBottomUnit
        '
        Me.layoutBottomUnit.Enabled = False
        Me.layoutBottomUnit.FormattingEnabled = True
        Me.layoutBottomUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.layoutBottomUnit.Location = New System.Drawing.Point(408, 98)
        Me.layoutBottomUnit.Name = "layoutBottomUnit"
        Me.layoutBottomUnit.Size = New System.Drawing.Size(40, 21)
        Me.layoutBottomUnit.TabIndex = 71
        Me.layoutBottomUnit.Text = "px"
        '
        'layoutBottom
        '
        Me.layoutBottom.FormattingEnabled = True
        Me.layoutBottom.Items.AddRange(New Object() {"auto", "inherit"})
        Me.layoutBottom.Location = New System.Drawing.Point(326, 98)
        Me.layoutBottom.Name = "layoutBottom"
        Me.layoutBottom.Size = New System.Drawing.Size(76, 21)
        Me.layoutBottom.TabIndex = 70
        '
        'layoutLeftUnit
        '
        Me.layoutLeftUnit.Enabled = False
        Me.layoutLeftUnit.FormattingEnabled = True
        Me.layoutLeftUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.layoutLeftUnit.Location = New System.Drawing.Point(408, 126)
        Me.layoutLeftUnit.Name = "layoutLeftUnit"
        Me.layoutLeftUnit.Size = New System.Drawing.Size(40, 21)
        Me.layoutLeftUnit.TabIndex = 69
        Me.layoutLeftUnit.Text = "px"
        '
        'layoutLeft
        '
        Me.layoutLeft.FormattingEnabled = True
        Me.layoutLeft.Items.AddRange(New Object() {"auto", "inherit"})
        Me.layoutLeft.Location = New System.Drawing.Point(326, 126)
        Me.layoutLeft.Name = "layoutLeft"
        Me.layoutLeft.Size = New System.Drawing.Size(76, 21)
        Me.layoutLeft.TabIndex = 68
        '
        'layoutTopUnit
        '
        Me.layoutTopUnit.Enabled = False
        Me.layoutTopUnit.FormattingEnabled = True
        Me.layoutTopUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.layoutTopUnit.Location = New System.Drawing.Point(408, 44)
        Me.layoutTopUnit.Name = "layoutTopUnit"
        Me.layoutTopUnit.Size = New System.Drawing.Size(40, 21)
        Me.layoutTopUnit.TabIndex = 67
        Me.layoutTopUnit.Text = "px"
        '
        'layoutTop
        '
        Me.layoutTop.FormattingEnabled = True
        Me.layoutTop.Items.AddRange(New Object() {"auto", "inherit"})
        Me.layoutTop.Location = New System.Drawing.Point(326, 44)
        Me.layoutTop.Name = "layoutTop"
        Me.layoutTop.Size = New System.Drawing.Size(76, 21)
        Me.layoutTop.TabIndex = 66
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(162, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(50, 13)
        Me.Label35.TabIndex = 65
        Me.Label35.Text = "overflow:"
        '
        'overflow
        '
        Me.overflow.FormattingEnabled = True
        Me.overflow.Items.AddRange(New Object() {"auto", "hidden", "scroll", "visible", "inherit"})
        Me.overflow.Location = New System.Drawing.Point(213, 14)
        Me.overflow.Name = "overflow"
        Me.overflow.Size = New System.Drawing.Size(81, 21)
        Me.overflow.TabIndex = 64
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(20, 126)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 13)
        Me.Label34.TabIndex = 63
        Me.Label34.Text = "cursor:"
        '
        'mccursor
        '
        Me.mccursor.FormattingEnabled = True
        Me.mccursor.Items.AddRange(New Object() {"crosshair", "default", "e-resize", "help", "move", "n-resize", "ne-resize", "nw-resize", "pointer", "progress", "s-resize", "se-resize", "sw-resize", "text", "w-resize", "wait", "inherit"})
        Me.mccursor.Location = New System.Drawing.Point(65, 123)
        Me.mccursor.Name = "mccursor"
        Me.mccursor.Size = New System.Drawing.Size(81, 21)
        Me.mccursor.TabIndex = 62
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(26, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 13)
        Me.Label30.TabIndex = 61
        Me.Label30.Text = "clear:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(29, 71)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(30, 13)
        Me.Label31.TabIndex = 60
        Me.Label31.Text = "float:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(17, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 13)
        Me.Label32.TabIndex = 59
        Me.Label32.Text = "display:"
        '
        'layoutDisplay
        '
        Me.layoutDisplay.FormattingEnabled = True
        Me.layoutDisplay.Items.AddRange(New Object() {"block", "inline", "inline-block", "inline-table", "list-item", "none", "run-in", "table", "table-caption", "table-cell", "table-column", "table-column-group", "table-header-group", "table-footer-group", "table-row", "table-row-group", "inherit"})
        Me.layoutDisplay.Location = New System.Drawing.Point(65, 41)
        Me.layoutDisplay.Name = "layoutDisplay"
        Me.layoutDisplay.Size = New System.Drawing.Size(81, 21)
        Me.layoutDisplay.TabIndex = 58
        '
        'float
        '
        Me.float.FormattingEnabled = True
        Me.float.Items.AddRange(New Object() {"left", "none", "right", "inherit"})
        Me.float.Location = New System.Drawing.Point(65, 68)
        Me.float.Name = "float"
        Me.float.Size = New System.Drawing.Size(81, 21)
        Me.float.TabIndex = 57
        '
        'clear
        '
        Me.clear.FormattingEnabled = True
        Me.clear.Items.AddRange(New Object() {"both", "left", "none", "right", "inherit"})
        Me.clear.Location = New System.Drawing.Point(65, 96)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(81, 21)
        Me.clear.TabIndex = 56
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(17, 17)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 55
        Me.Label33.Text = "visibility:"
        '
        'visibility
        '
        Me.visibility.FormattingEnabled = True
        Me.visibility.Items.AddRange(New Object() {"collapse", "hidden", "visible", "inherit"})
        Me.visibility.Location = New System.Drawing.Point(65, 14)
        Me.visibility.Name = "visibility"
        Me.visibility.Size = New System.Drawing.Size(81, 21)
        Me.visibility.TabIndex = 54
        '
        'TabBox
        '
        Me.TabBox.AccessibleDescription = "Box tab"
        Me.TabBox.AccessibleName = "tab"
        Me.TabBox.BackColor = System.Drawing.Color.Transparent
        Me.TabBox.Controls.Add(Me.Label50)
        Me.TabBox.Controls.Add(Me.Label49)
        Me.TabBox.Controls.Add(Me.BoxMargin)
        Me.TabBox.Controls.Add(Me.BoxPadding)
        Me.TabBox.Controls.Add(Me.Label45)
        Me.TabBox.Controls.Add(Me.Label46)
        Me.TabBox.Controls.Add(Me.Label47)
        Me.TabBox.Controls.Add(Me.Label48)
        Me.TabBox.Controls.Add(Me.BoxMarginRightUnit)
        Me.TabBox.Controls.Add(Me.BoxMarginRight)
        Me.TabBox.Controls.Add(Me.BoxMarginBottomUnit)
        Me.TabBox.Controls.Add(Me.BoxMarginBottom)
        Me.TabBox.Controls.Add(Me.BoxMarginLeftUnit)
        Me.TabBox.Controls.Add(Me.BoxMarginLeft)
        Me.TabBox.Controls.Add(Me.BoxMarginTopUnit)
        Me.TabBox.Controls.Add(Me.BoxMarginTop)
        Me.TabBox.Controls.Add(Me.Label41)
        Me.TabBox.Controls.Add(Me.Label42)
        Me.TabBox.Controls.Add(Me.Label43)
        Me.TabBox.Controls.Add(Me.Label44)
        Me.TabBox.Controls.Add(Me.BoxPaddingRightUnit)
        Me.TabBox.Controls.Add(Me.BoxPaddingRight)
        Me.TabBox.Controls.Add(Me.BoxPaddingBottomUnit)
        Me.TabBox.Controls.Add(Me.BoxPaddingBottom)
        Me.TabBox.Controls.Add(Me.BoxPaddingLeftUnit)
        Me.TabBox.Controls.Add(Me.BoxPaddingLeft)
        Me.TabBox.Controls.Add(Me.BoxPaddingTopUnit)
        Me.TabBox.Controls.Add(Me.BoxPaddingTop)
        Me.TabBox.Location = New System.Drawing.Point(4, 22)
        Me.TabBox.Name = "TabBox"
        Me.TabBox.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBox.Size = New System.Drawing.Size(471, 159)
        Me.TabBox.TabIndex = 8
        Me.TabBox.Text = "Box"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(238, 17)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 13)
        Me.Label50.TabIndex = 105
        Me.Label50.Text = "Margin:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(29, 18)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(49, 13)
        Me.Label49.TabIndex = 104
        Me.Label49.Text = "Padding:"
        '
        'BoxMargin
        '
        Me.BoxMargin.AutoSize = True
        Me.BoxMargin.Checked = True
        Me.BoxMargin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BoxMargin.Location = New System.Drawing.Point(286, 17)
        Me.BoxMargin.Name = "BoxMargin"
        Me.BoxMargin.Size = New System.Drawing.Size(81, 17)
        Me.BoxMargin.TabIndex = 103
        Me.BoxMargin.Text = "Same for all"
        Me.BoxMargin.UseVisualStyleBackColor = True
        '
        'BoxPadding
        '
        Me.BoxPadding.AutoSize = True
        Me.BoxPadding.Checked = True
        Me.BoxPadding.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BoxPadding.Location = New System.Drawing.Point(86, 17)
        Me.BoxPadding.Name = "BoxPadding"
        Me.BoxPadding.Size = New System.Drawing.Size(81, 17)
        Me.BoxPadding.TabIndex = 102
        Me.BoxPadding.Text = "Same for all"
        Me.BoxPadding.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(256, 125)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(24, 13)
        Me.Label45.TabIndex = 101
        Me.Label45.Text = "left:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(238, 97)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(42, 13)
        Me.Label46.TabIndex = 100
        Me.Label46.Text = "bottom:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(250, 70)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 13)
        Me.Label47.TabIndex = 99
        Me.Label47.Text = "right:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(255, 43)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(25, 13)
        Me.Label48.TabIndex = 98
        Me.Label48.Text = "top:"
        '
        'BoxMarginRightUnit
        '
        Me.BoxMarginRightUnit.FormattingEnabled = True
        Me.BoxMarginRightUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxMarginRightUnit.Location = New System.Drawing.Point(368, 67)
        Me.BoxMarginRightUnit.Name = "BoxMarginRightUnit"
        Me.BoxMarginRightUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxMarginRightUnit.TabIndex = 97
        Me.BoxMarginRightUnit.Text = "px"
        '
        'BoxMarginRight
        '
        Me.BoxMarginRight.FormattingEnabled = True
        Me.BoxMarginRight.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxMarginRight.Location = New System.Drawing.Point(286, 67)
        Me.BoxMarginRight.Name = "BoxMarginRight"
        Me.BoxMarginRight.Size = New System.Drawing.Size(76, 21)
        Me.BoxMarginRight.TabIndex = 96
        '
        'BoxMarginBottomUnit
        '
        Me.BoxMarginBottomUnit.FormattingEnabled = True
        Me.BoxMarginBottomUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxMarginBottomUnit.Location = New System.Drawing.Point(368, 94)
        Me.BoxMarginBottomUnit.Name = "BoxMarginBottomUnit"
        Me.BoxMarginBottomUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxMarginBottomUnit.TabIndex = 95
        Me.BoxMarginBottomUnit.Text = "px"
        '
        'BoxMarginBottom
        '
        Me.BoxMarginBottom.FormattingEnabled = True
        Me.BoxMarginBottom.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxMarginBottom.Location = New System.Drawing.Point(286, 94)
        Me.BoxMarginBottom.Name = "BoxMarginBottom"
        Me.BoxMarginBottom.Size = New System.Drawing.Size(76, 21)
        Me.BoxMarginBottom.TabIndex = 94
        '
        'BoxMarginLeftUnit
        '
        Me.BoxMarginLeftUnit.FormattingEnabled = True
        Me.BoxMarginLeftUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxMarginLeftUnit.Location = New System.Drawing.Point(368, 122)
        Me.BoxMarginLeftUnit.Name = "BoxMarginLeftUnit"
        Me.BoxMarginLeftUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxMarginLeftUnit.TabIndex = 93
        Me.BoxMarginLeftUnit.Text = "px"
        '
        'BoxMarginLeft
        '
        Me.BoxMarginLeft.FormattingEnabled = True
        Me.BoxMarginLeft.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxMarginLeft.Location = New System.Drawing.Point(286, 122)
        Me.BoxMarginLeft.Name = "BoxMarginLeft"
        Me.BoxMarginLeft.Size = New System.Drawing.Size(76, 21)
        Me.BoxMarginLeft.TabIndex = 92
        '
        'BoxMarginTopUnit
        '
        Me.BoxMarginTopUnit.FormattingEnabled = True
        Me.BoxMarginTopUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxMarginTopUnit.Location = New System.Drawing.Point(368, 40)
        Me.BoxMarginTopUnit.Name = "BoxMarginTopUnit"
        Me.BoxMarginTopUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxMarginTopUnit.TabIndex = 91
        Me.BoxMarginTopUnit.Text = "px"
        '
        'BoxMarginTop
        '
        Me.BoxMarginTop.FormattingEnabled = True
        Me.BoxMarginTop.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxMarginTop.Location = New System.Drawing.Point(286, 40)
        Me.BoxMarginTop.Name = "BoxMarginTop"
        Me.BoxMarginTop.Size = New System.Drawing.Size(76, 21)
        Me.BoxMarginTop.TabIndex = 90
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(56, 125)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(24, 13)
        Me.Label41.TabIndex = 89
        Me.Label41.Text = "left:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(38, 97)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(42, 13)
        Me.Label42.TabIndex = 88
        Me.Label42.Text = "bottom:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(50, 70)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 13)
        Me.Label43.TabIndex = 87
        Me.Label43.Text = "right:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(55, 43)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(25, 13)
        Me.Label44.TabIndex = 86
        Me.Label44.Text = "top:"
        '
        'BoxPaddingRightUnit
        '
        Me.BoxPaddingRightUnit.FormattingEnabled = True
        Me.BoxPaddingRightUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxPaddingRightUnit.Location = New System.Drawing.Point(168, 67)
        Me.BoxPaddingRightUnit.Name = "BoxPaddingRightUnit"
        Me.BoxPaddingRightUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxPaddingRightUnit.TabIndex = 85
        Me.BoxPaddingRightUnit.Text = "px"
        '
        'BoxPaddingRight
        '
        Me.BoxPaddingRight.FormattingEnabled = True
        Me.BoxPaddingRight.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxPaddingRight.Location = New System.Drawing.Point(86, 67)
        Me.BoxPaddingRight.Name = "BoxPaddingRight"
        Me.BoxPaddingRight.Size = New System.Drawing.Size(76, 21)
        Me.BoxPaddingRight.TabIndex = 84
        '
        'BoxPaddingBottomUnit
        '
        Me.BoxPaddingBottomUnit.FormattingEnabled = True
        Me.BoxPaddingBottomUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxPaddingBottomUnit.Location = New System.Drawing.Point(168, 94)
        Me.BoxPaddingBottomUnit.Name = "BoxPaddingBottomUnit"
        Me.BoxPaddingBottomUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxPaddingBottomUnit.TabIndex = 83
        Me.BoxPaddingBottomUnit.Text = "px"
        '
        'BoxPaddingBottom
        '
        Me.BoxPaddingBottom.FormattingEnabled = True
        Me.BoxPaddingBottom.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxPaddingBottom.Location = New System.Drawing.Point(86, 94)
        Me.BoxPaddingBottom.Name = "BoxPaddingBottom"
        Me.BoxPaddingBottom.Size = New System.Drawing.Size(76, 21)
        Me.BoxPaddingBottom.TabIndex = 82
        '
        'BoxPaddingLeftUnit
        '
        Me.BoxPaddingLeftUnit.FormattingEnabled = True
        Me.BoxPaddingLeftUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxPaddingLeftUnit.Location = New System.Drawing.Point(168, 122)
        Me.BoxPaddingLeftUnit.Name = "BoxPaddingLeftUnit"
        Me.BoxPaddingLeftUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxPaddingLeftUnit.TabIndex = 81
        Me.BoxPaddingLeftUnit.Text = "px"
        '
        'BoxPaddingLeft
        '
        Me.BoxPaddingLeft.FormattingEnabled = True
        Me.BoxPaddingLeft.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxPaddingLeft.Location = New System.Drawing.Point(86, 122)
        Me.BoxPaddingLeft.Name = "BoxPaddingLeft"
        Me.BoxPaddingLeft.Size = New System.Drawing.Size(76, 21)
        Me.BoxPaddingLeft.TabIndex = 80
        '
        'BoxPaddingTopUnit
        '
        Me.BoxPaddingTopUnit.FormattingEnabled = True
        Me.BoxPaddingTopUnit.Items.AddRange(New Object() {"px", "pt", "in", "cm", "mm", "pc", "em", "ex", "%"})
        Me.BoxPaddingTopUnit.Location = New System.Drawing.Point(168, 40)
        Me.BoxPaddingTopUnit.Name = "BoxPaddingTopUnit"
        Me.BoxPaddingTopUnit.Size = New System.Drawing.Size(40, 21)
        Me.BoxPaddingTopUnit.TabIndex = 79
        Me.BoxPaddingTopUnit.Text = "px"
        '
        'BoxPaddingTop
        '
        Me.BoxPaddingTop.FormattingEnabled = True
        Me.BoxPaddingTop.Items.AddRange(New Object() {"auto", "inherit"})
        Me.BoxPaddingTop.Location = New System.Drawing.Point(86, 40)
        Me.BoxPaddingTop.Name = "BoxPaddingTop"
        Me.BoxPaddingTop.Size = New System.Drawing.Size(76, 21)
        Me.BoxPaddingTop.TabIndex = 78
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpProvider1.SetHelpKeyword(Me.SplitContainer1, "accessingCssStyleBox.htm")
        Me.HelpProvider1.SetHelpNavigator(Me.SplitContainer1, System.Windows.Forms.HelpNavigator.Topic)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label59)
        Me.SplitContainer1.Panel1.Controls.Add(Me.csstype)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label58)
        Me.SplitContainer1.Panel1.Controls.Add(Me.StyleName)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StyleBoxString)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1, True)
        Me.SplitContainer1.Size = New System.Drawing.Size(479, 405)
        Me.SplitContainer1.SplitterDistance = 35
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(209, 10)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(56, 13)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "Style type:"
        '
        'csstype
        '
        Me.csstype.AccessibleDescription = "Choose Style type from  combo box"
        Me.csstype.AccessibleName = "style type"
        Me.csstype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.csstype.FormattingEnabled = True
        Me.csstype.Items.AddRange(New Object() {"Class", "ID", "Tag"})
        Me.csstype.Location = New System.Drawing.Point(271, 7)
        Me.csstype.Name = "csstype"
        Me.csstype.Size = New System.Drawing.Size(71, 21)
        Me.csstype.TabIndex = 2
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(7, 10)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(64, 13)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Style Name:"
        '
        'StyleName
        '
        Me.StyleName.AccessibleDescription = "Enter style name"
        Me.StyleName.AccessibleName = "dropdown textbox"
        Me.StyleName.FormattingEnabled = True
        Me.StyleName.Items.AddRange(New Object() {"a", "a:active", "a:hover", "a:link", "a:visited", "body", "div", "h1", "h2", "h3", "h4", "h5", "h6", "input", "table", "td", "textarea", "title", "tr"})
        Me.StyleName.Location = New System.Drawing.Point(70, 7)
        Me.StyleName.Name = "StyleName"
        Me.StyleName.Size = New System.Drawing.Size(121, 21)
        Me.StyleName.TabIndex = 1
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "caldaRelMailer.chm"
        '
        'StyleDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AccessibleDescription = "CSS Style dialog box"
        Me.AccessibleName = "style dialog"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(479, 405)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StyleDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "StyleDialog"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Tabfont.ResumeLayout(False)
        Me.Tabfont.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabBlock.ResumeLayout(False)
        Me.TabBlock.PerformLayout()
        Me.TabBorder.ResumeLayout(False)
        Me.TabBorder.PerformLayout()
        Me.TabBackground.ResumeLayout(False)
        Me.TabBackground.PerformLayout()
        Me.TabPosition.ResumeLayout(False)
        Me.TabPosition.PerformLayout()
        Me.TabLayout.ResumeLayout(False)
        Me.TabLayout.PerformLayout()
        Me.TabBox.ResumeLayout(False)
        Me.TabBox.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
