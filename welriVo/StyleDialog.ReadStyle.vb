' Loads a list of CSS declarations into the style dialog's controls and keeps the accepted ones in
' StyleAtt. loadAttributes splits each "name: value" entry and routes it by the part of the name
' before the first hyphen to loadFonts, loadBorders, loadBackground, loadtext, loadmargin or
' loadpadding, or handles it directly. Lengths pass through loadUnits, which splits a number from
' its unit into two combo boxes. Recognised properties are written back through SetStyleProperty,
' which updates or appends the entry, drops blank ones with FlushStyles, and rebuilds
' _StyleString, the style text box and the preview through StylePropString.
Imports HtmlTagSet

Partial Public Class StyleDialog
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Each entry is read as name and value split on ":", and element 1 is read without a length
  ''' check, so entries need a colon. The helpers get the whole entry and split it again themselves.
  ''' Names the Select cases do not match are skipped and leave StyleAtt untouched.
  ''' </summary>
  Sub loadAttributes(ByVal attr As String())
    For Each e As String In attr
      Dim atributes() As String = Split(e, ":")
      ' Trimming here matters for the inline cases below, which store atributes(1) directly. The
      ' helper routines re-split e and do their own trimming.
      atributes(1) = atributes(1).Trim(" ")
      ' The hyphen test runs on the untrimmed name, but the prefix match below uses the trimmed
      ' one. So " font-size" still reaches loadFonts.
      If InStr(atributes(0), "-") > 0 Then
        Dim attName() As String = Split(Trim(atributes(0)), "-")
        ' Only the first segment is matched here. Two-part names such as z-index also check
        ' attName(1), so "z-order" matches the case but stores nothing.
        Select Case attName(0)
          Case "font"
            loadFonts(e)
          Case "border"
            loadBorders(e)
          Case "background"
            loadBackground(e)
          Case "text"
            loadtext(e)
          Case "margin"
            loadmargin(e)
          Case "padding"
            loadpadding(e)
          Case "z"
            If attName(1) = "index" Then
              StyleAtt = SetStyleProperty(StyleAtt, "z-index", loadUnits(atributes(1), Me.z_index, z_indexUnit))
            End If
          Case "white"
            whitespace.Text = atributes(1)
            If attName(1) = "space" Then
              StyleAtt = SetStyleProperty(StyleAtt, "white-space", atributes(1))
            End If
          Case "word"
            If attName(1) = "spacing" Then
              StyleAtt = SetStyleProperty(StyleAtt, "word-spacing", loadUnits(atributes(1), wordspace, wordspaceUnit))
            End If
          Case "letter"
            If attName(1) = "spacing" Then
              StyleAtt = SetStyleProperty(StyleAtt, "letter-spacing", loadUnits(atributes(1), letterspacing, letterspacingUnit))
            End If
          Case "line"
            If attName(1) = "height" Then
              StyleAtt = SetStyleProperty(StyleAtt, "line-height", loadUnits(atributes(1), lineHeight, lineHeightUnit))
            End If
          Case "vertical"
            If attName(1) = "align" Then
              StyleAtt = SetStyleProperty(StyleAtt, "vertical-align", loadUnits(atributes(1), VerticalAlign, VerticalAlignUnit))
            End If
        End Select
      Else
        Select Case Trim(atributes(0))
          Case "color"
            font_color.Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "color", atributes(1))
          Case "border"
            ' Shorthand tokens are taken by position as width, style and colour. Each goes into
            ' the Top control only and ticks the matching all-sides box. A fourth or later token
            ' is ignored, and a two-token value leaves the colour untouched.
            Dim ts() As String = Split(atributes(1), " ")
            For rin As Integer = 0 To ts.Length - 1
              Select Case rin
                Case 0 'Width
                  Me.BorderWidthTop.Text = ts(rin)
                  Me.BorderWidth.Checked = True
                Case 1 'Style
                  Me.BorderStyleTop.Text = ts(rin)
                  Me.BorderStyle.Checked = True
                Case 2 'Color
                  Me.BorderColorTop.Text = ts(rin)
                  Me.BorderColor.Checked = True
              End Select
            Next
            ' The raw shorthand is stored, not the split tokens, so the output keeps the value
            ' exactly as given.
            StyleAtt = SetStyleProperty(StyleAtt, "border", atributes(1))
          Case "width"
            StyleAtt = SetStyleProperty(StyleAtt, "width", loadUnits(atributes(1), PositionWidth, PositionWidthUnit))
          Case "height"
            StyleAtt = SetStyleProperty(StyleAtt, "height", loadUnits(atributes(1), PositionHeight, PositionHeightUnit))
          Case "left"
            StyleAtt = SetStyleProperty(StyleAtt, "left", loadUnits(atributes(1), PositionLeft, PositionLeftUnit))
          Case "position"
            position.Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "position", atributes(1))
          Case "right"
            StyleAtt = SetStyleProperty(StyleAtt, "right", loadUnits(atributes(1), PositionRight, PositionRightUnit))
          Case "top"
            StyleAtt = SetStyleProperty(StyleAtt, "top", loadUnits(atributes(1), PositionTop, PositionTopUnit))
          Case "bottom"
            StyleAtt = SetStyleProperty(StyleAtt, "bottom", loadUnits(atributes(1), PositionBottom, PositionBottomUnit))
          Case "margin"
            ' A single value ticks BoxMargin and fills only the Top controls. With more than one,
            ' the values are read in CSS order top, right, bottom, left and the box is unticked; a
            ' missing bottom repeats the top, and a missing left repeats the right.
            Dim ts() As String = Split(atributes(1), " ")
            If ts.Length = 1 Then
              BoxMargin.Checked = True
              StyleAtt = SetStyleProperty(StyleAtt, "margin", loadUnits(atributes(1), BoxMarginTop, BoxMarginTopUnit))
            ElseIf ts.Length > 1 Then
              loadUnits(ts(0), Me.BoxMarginTop, BoxMarginTopUnit)
              loadUnits(ts(1), Me.BoxMarginRight, BoxMarginRightUnit)
              loadUnits(ts(If(ts.Length > 2, 2, 0)), Me.BoxMarginBottom, BoxMarginBottomUnit)
              loadUnits(ts(If(ts.Length > 3, 3, 1)), Me.BoxMarginLeft, BoxMarginLeftUnit)
              ' Unlike the single-value branch, the stored value is the full original string, not
              ' the loadUnits result for one token.
              StyleAtt = SetStyleProperty(StyleAtt, "margin", atributes(1))
              BoxMargin.Checked = False
            End If
          Case "padding"
            ' Same expansion as margin above. For example, "2px 4px 6px" gives top 2px, right 4px,
            ' bottom 6px, and left 4px, because the missing left falls back to index 1.
            Dim ts() As String = Split(Trim(atributes(1)), " ")
            If ts.Length = 1 Then
              BoxPadding.Checked = True
              StyleAtt = SetStyleProperty(StyleAtt, "padding", loadUnits(atributes(1), BoxPaddingTop, BoxPaddingTopUnit))
            ElseIf ts.Length > 1 Then
              loadUnits(ts(0), Me.BoxPaddingTop, BoxPaddingTopUnit)
              loadUnits(ts(1), Me.BoxPaddingRight, BoxPaddingRightUnit)
              loadUnits(ts(If(ts.Length > 2, 2, 0)), Me.BoxPaddingBottom, BoxPaddingBottomUnit)
              loadUnits(ts(If(ts.Length > 3, 3, 1)), Me.BoxPaddingLeft, BoxPaddingLeftUnit)
              BoxPadding.Checked = False
              StyleAtt = SetStyleProperty(StyleAtt, "padding", atributes(1))
            End If
          Case "visibility"
            visibility.Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "visibility", atributes(1))
          Case "display"
            layoutDisplay.Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "display", atributes(1))
          Case "float"
            [float].Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "float", atributes(1))
          Case "clear"
            clear.Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "clear", atributes(1))
          Case "cursor"
            Me.mccursor.Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "cursor", atributes(1))
          Case "overflow"
            overflow.Text = atributes(1)
            StyleAtt = SetStyleProperty(StyleAtt, "overflow", atributes(1))
          Case "clip"
            ' Tokens are split on single spaces. Index 0 is skipped, and indexes 1 to 4 fill the
            ' layout top, right, bottom and left boxes in turn. Any token past index 4 is ignored.
            Dim ts() As String = Split(atributes(1), " ")
            For rin As Integer = 0 To ts.Length - 1
              Select Case rin
                Case 0
                  'do nothing
                Case 1 'Top
                  loadUnits(ts(rin), layoutTop, layoutTopUnit)
                Case 2 'Right
                  loadUnits(ts(rin), layoutRight, layoutRightUnit)
                Case 3 'Bottom
                  loadUnits(ts(rin), layoutBottom, layoutBottomUnit)
                Case 4 'Left
                  loadUnits(ts(rin), layoutLeft, layoutLeftUnit)
              End Select
            Next
            StyleAtt = SetStyleProperty(StyleAtt, "clip", atributes(1))
        End Select
      End If
    Next
  End Sub
  ''' <summary>
  ''' Splits a length such as "12px" into a number in txt and a unit in unit, and returns the
  ''' trimmed value for storage. A trailing "%" is taken as a one-character unit, and anything else
  ''' as two characters. So "50%" gives 50 and %, "1.5em" gives 1.5 and em, and "12px" gives 12 and
  ''' px. When the remaining part is not numeric, the whole value goes into txt and unit keeps its
  ''' old text. For example, "auto" leaves "au", which is not numeric, and "12" leaves an empty
  ''' string, so txt gets "12".
  ''' </summary>
  Function loadUnits(ByVal value As String, ByVal txt As ComboBox, ByVal unit As ComboBox) As String
    Dim val As String
    Dim nVal As String = Trim(value)

    Dim unitLen As Integer = 2 'below searches for 'px'
    If nVal.EndsWith("%") Then unitLen = 1
    ' Math.Max keeps the Mid length from going negative for values shorter than the unit, such as
    ' "5".
    val = Mid(nVal, 1, Math.Max(nVal.Length - unitLen, 0))
    If IsNumeric(val) Then
      txt.Text = val
      Dim Uni As String = Mid(nVal, val.Length + 1, unitLen)
      unit.Text = Uni
    Else
      txt.Text = nVal
    End If
    Return nVal
  End Function

  ''' <summary>
  ''' Handles only the four per-side margin names. The IndexOf test requires a hyphen after the
  ''' first character. Shorthand "margin" is handled in loadAttributes, and any other margin-* name
  ''' is ignored.
  ''' </summary>
  Sub loadmargin(ByVal brdrs As String)
    Dim m() As String = Split(brdrs, ":")
    If m(0).IndexOf("-") > 0 Then
      Select Case m(0).Trim(" ")
        Case "margin-top"
          StyleAtt = SetStyleProperty(StyleAtt, "margin-top", loadUnits(m(1), BoxMarginTop, BoxMarginTopUnit))
        Case "margin-right"
          StyleAtt = SetStyleProperty(StyleAtt, "margin-right", loadUnits(m(1), BoxMarginRight, BoxMarginRightUnit))
        Case "margin-left"
          StyleAtt = SetStyleProperty(StyleAtt, "margin-left", loadUnits(m(1), BoxMarginLeft, BoxMarginLeftUnit))
        Case "margin-bottom"
          StyleAtt = SetStyleProperty(StyleAtt, "margin-bottom", loadUnits(m(1), BoxMarginBottom, BoxMarginBottomUnit))
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Per-side counterpart of the padding shorthand in loadAttributes, following the same rules as
  ''' loadmargin.
  ''' </summary>
  Sub loadpadding(ByVal brdrs As String)
    Dim m() As String = Split(brdrs, ":")
    If m(0).IndexOf("-") > 0 Then
      Select Case m(0).Trim(" ")
        Case "padding-top"
          StyleAtt = SetStyleProperty(StyleAtt, "padding-top", loadUnits(m(1), BoxPaddingTop, BoxPaddingTopUnit))
        Case "padding-right"
          StyleAtt = SetStyleProperty(StyleAtt, "padding-right", loadUnits(m(1), BoxPaddingRight, BoxPaddingRightUnit))
        Case "padding-left"
          StyleAtt = SetStyleProperty(StyleAtt, "padding-left", loadUnits(m(1), BoxPaddingLeft, BoxPaddingLeftUnit))
        Case "padding-bottom"
          StyleAtt = SetStyleProperty(StyleAtt, "padding-bottom", loadUnits(m(1), BoxPaddingBottom, BoxPaddingBottomUnit))
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Handles text-decoration, text-align and text-indent. Other text-* names fall through without
  ''' changing StyleAtt.
  ''' </summary>
  Sub loadtext(ByVal brdrs As String)
    Dim t() As String = Split(brdrs, ":")
    Select Case t(0).Trim(" ")
      Case "text-decoration"
        Dim ts As String = Trim(t(1))
        If ts.Length > 0 Then
          ' Each space-separated keyword ticks its own checkbox, and boxes are only ever ticked
          ' here, never cleared. Unknown keywords tick nothing but are still stored with the rest
          ' of the value.
          Dim invals() As String = ts.Split(" ")
          For st As Integer = 0 To UBound(invals)
            Dim mems As String = invals(st)
            Select Case mems
              Case "underline"
                Me.underline_Check.Checked = True
              Case "overline"
                Me.overline_check.Checked = True
              Case "line-through"
                Me.line_through.Checked = True
              Case "blink"
                Me.blink.Checked = True
              Case "none"
                Me.Text_dec_none.Checked = True
            End Select
          Next
          ' The untrimmed t(1) is stored. A value that is blank after trimming stores nothing,
          ' because the surrounding If skips it.
          StyleAtt = SetStyleProperty(StyleAtt, "text-decoration", t(1))
        End If
      Case "text-align"
        TextAlign.Text = t(1)
        StyleAtt = SetStyleProperty(StyleAtt, "text-align", t(1))
      Case "text-indent"
        StyleAtt = SetStyleProperty(StyleAtt, "text-indent", loadUnits(t(1), textIndent, textIndentUnit))
    End Select
  End Sub

  Sub loadBackground(ByVal brdrs As String)
    Dim u() As String = Split(brdrs, ":")
    Select Case u(0).Trim(" ")
      Case "background-color"
        BackgroundColor.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "background-color", u(1))
      Case "background-image"
        ' The URL is cut from the whole entry at the first "(" rather than from u(1). This keeps
        ' any colon inside the URL, which the ":" split would have cut off. Quotes and ")" are
        ' then stripped, so url('a.png') gives a.png. The text box gets the trimmed path, while
        ' the stored url(...) keeps any inner spaces. Without a "(", nothing is loaded.
        Dim vals() As String = brdrs.Split("(")
        If vals.Length > 1 Then
          Dim png As String = vals(1).Replace(")", "")
          png = png.Replace("""", "")
          png = png.Replace("'", "")
          Me.mcbackgroundImage.Text = png.Trim(" ")
          StyleAtt = SetStyleProperty(StyleAtt, "background-image", "url(" & png & ")")
        End If
      Case "background-repeat"
        backgroundRepeat.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "background-repeat", u(1))
      Case "background-attachment"
        backgroundAttachment.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "background-attachment", u(1))
      Case "background-position"
        backgroundxPosition.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "background-position", u(1))
    End Select
  End Sub

  ''' <summary>
  ''' Two Select blocks run on the same name. The first covers per-side widths and the width, style
  ''' and colour shorthands. The second covers per-side style and colour. No name matches both, so
  ''' each entry is stored at most once.
  ''' </summary>
  Sub loadBorders(ByVal brdrs As String)
    Dim u() As String = Split(brdrs, ":")
    u(1) = u(1).Trim(" ")
    Select Case u(0).Trim(" ")
      Case "border-top-width"
        ' Per-side widths go through loadUnits for number and unit. The shorthand cases below copy
        ' raw tokens into the text boxes without splitting off the unit.
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-width", loadUnits(u(1), BorderWidthTop, BorderWidthTopUnit))
      Case "border-bottom-width"
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-width", loadUnits(u(1), BorderWidthBottom, BorderWidthBottomUnit))
      Case "border-left-width"
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-width", loadUnits(u(1), BorderWidthLeft, BorderWidthLeftUnit))
      Case "border-right-width"
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-width", loadUnits(u(1), BorderWidthRight, BorderWidthRightUnit))
      Case "border-width"
        ' Tokens fill top, right, bottom and left in order. With fewer than four tokens, the
        ' remaining sides keep their previous text; unlike margin, nothing is repeated.
        Dim t() As String = Split(u(1), " ")
        For brd As Integer = 0 To t.Length - 1
          Select Case brd
            Case 0 'Top
              BorderWidthTop.Text = t(brd)
            Case 1 'Right
              BorderWidthRight.Text = t(brd)
            Case 2 'Bottom
              BorderWidthBottom.Text = t(brd)
            Case 3 'Left
              BorderWidthLeft.Text = t(brd)
          End Select
        Next
        ' More than one token means the sides can differ, so the all-sides box is unticked. A
        ' single token leaves the box as it was.
        If t.Length > 1 Then
          BorderWidth.Checked = False
        End If
        StyleAtt = SetStyleProperty(StyleAtt, "border-width", u(1))
      Case "border-style"
        Dim t() As String = Split(u(1), " ")
        For brds As Integer = 0 To t.Length - 1
          Select Case brds
            Case 0 'Top
              BorderStyleTop.Text = t(brds)
            Case 1 'Right
              BorderStyleRight.Text = t(brds)
            Case 2 'Bottom
              BorderStyleBottom.Text = t(brds)
            Case 3 'Left
              BorderStyleLeft.Text = t(brds)
          End Select
        Next
        StyleAtt = SetStyleProperty(StyleAtt, "border-style", u(1))
        If t.Length > 1 Then
          Me.BorderStyle.Checked = False
        End If
      Case "border-color"
        Dim t() As String = Split(u(1), " ")
        For brdc As Integer = 0 To t.Length - 1
          Select Case brdc
            Case 0 'Top
              Me.BorderColorTop.Text = t(brdc)
            Case 1 'Right
              Me.BorderColorRight.Text = t(brdc)
            Case 2 'Bottom
              Me.BorderColorBottom.Text = t(brdc)
            Case 3 'Left
              Me.BorderColorLeft.Text = t(brdc)
          End Select
        Next
        If t.Length > 1 Then
          Me.BorderColor.Checked = False
        End If
        StyleAtt = SetStyleProperty(StyleAtt, "border-color", u(1))
    End Select

    Select Case u(0).Trim(" ")
      Case "border-top-style"
        BorderStyleTop.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-style", u(1))
      Case "border-left-style"
        BorderStyleLeft.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-style", u(1))
      Case "border-bottom-style"
        BorderStyleBottom.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-style", u(1))
      Case "border-right-style"
        BorderStyleRight.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-style", u(1))
      Case "border-top-color"
        BorderColorTop.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-color", u(1))
      Case "border-left-color"
        BorderColorLeft.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-color", u(1))
      Case "border-bottom-color"
        BorderColorBottom.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-color", u(1))
      Case "border-right-color"
        BorderColorRight.Text = u(1)
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-color", u(1))
    End Select
  End Sub

  ''' <summary>
  ''' Routes font-* properties to their controls. Only font-size is split into number and unit. The
  ''' family box receives the trimmed value, while the untrimmed value is stored.
  ''' </summary>
  Sub loadFonts(ByVal fnts As String)
    Dim i() As String = Split(fnts, ":")
    Select Case Trim(i(0))
      Case "font-family"
        FontDropList.Text = Trim(i(1))
        StyleAtt = SetStyleProperty(StyleAtt, "font-family", i(1))
      Case "font-size"
        StyleAtt = SetStyleProperty(StyleAtt, "font-size", loadUnits(i(1), font_size, fontSizeUnit))
      Case "font-style"
        font_style.Text = i(1)
        StyleAtt = SetStyleProperty(StyleAtt, "font-style", i(1))
      Case "font-weight"
        font_weight.Text = i(1)
        StyleAtt = SetStyleProperty(StyleAtt, "font-weight", i(1))
      Case "font-variant"
        font_variant.Text = i(1)
        StyleAtt = SetStyleProperty(StyleAtt, "font-variant", i(1))
    End Select
  End Sub

  ''' <summary>
  ''' Replaces the entry whose name before ":" equals pname exactly, or appends "pname: pvalue" if
  ''' none matches and the value is not blank. A blank pvalue therefore removes an existing
  ''' property: the entry becomes "pname: " and FlushStyles drops it. If styl is Nothing, a
  ''' one-entry array is created even for a blank value; FlushStyles then removes that entry and
  ''' returns Nothing. Each call also refreshes the style text and the preview.
  ''' </summary>
  Function SetStyleProperty(ByVal styl As String(), ByVal pname As String, ByVal pvalue As String) As String()
    Dim pSet As Boolean = False
    If Not styl Is Nothing Then
      For i As Integer = 0 To UBound(styl)
        If Not styl(i) Is Nothing Then
          If styl(i).IndexOf(":") >= 0 Then
            Dim e() As String = Split(styl(i), ":")
            ' The exact comparison works because entries are always written here as "name: value",
            ' with no space before the colon.
            If e(0) = pname Then
              e(1) = pvalue
              styl(i) = e(0) & ": " & e(1)
              pSet = True
              Exit For
            ElseIf Trim(e(1)) = "" Then
              styl(i).Remove(0)
            End If
          End If
        End If
      Next
      If pSet = False And Not Trim(pvalue) = "" Then
        ReDim Preserve styl(UBound(styl) + 1)
        styl.SetValue(pname & ": " & pvalue, UBound(styl))
        pSet = False
      End If
    Else
      ReDim styl(0)
      styl.SetValue(pname & ": " & pvalue, 0)
    End If
    ' Flushing must come before StylePropString, otherwise blank entries would appear in the
    ' output as "name: ;".
    styl = FlushStyles(styl)
    _StyleString = StylePropString(styl)
    Return styl
  End Function

  ''' <summary>
  ''' Copies entries that are non-empty and have non-blank text after the first ":" into a new
  ''' array, growing it one slot at a time. An empty input array is returned unchanged. If every
  ''' entry is dropped, mstyle was never assigned, so the function returns Nothing.
  ''' </summary>
  Function FlushStyles(ByVal styl As String()) As String()
    Dim cnt As Integer = 0
    Dim mstyle() As String
    If styl.Length > 0 Then
      For i As Integer = 0 To UBound(styl)
        If Not String.IsNullOrEmpty(styl(i)) Then
          Dim ms() As String = Split(styl(i), ":")
          If Trim(ms(1)).Length > 0 Then
            ReDim Preserve mstyle(cnt)
            mstyle.SetValue(styl(i), cnt)
            cnt += 1
          End If
        End If
      Next
      Return mstyle
    Else
      Return styl
    End If
  End Function

  ''' <summary>
  ''' Joins the entries, with each one followed by ";". For example, {"color: red","width: 10px"}
  ''' gives "color: red;width: 10px;", and Nothing gives an empty string. The result is also shown
  ''' in StyleBoxString and passed to SetPreview.
  ''' </summary>
  Function StylePropString(ByVal styl As String()) As String
    Dim s As String = String.Empty
    If Not styl Is Nothing Then
      For i As Integer = 0 To UBound(styl)
        s += styl(i) + ";"
      Next
    End If
    Me.StyleBoxString.Text = s
    SetPreview(s)
    Return s
  End Function

  Public ReadOnly Property TagStyle() As String
    Get
      Return _TagStyle
    End Get
  End Property

  Public ReadOnly Property cStyleName() As HtmlTagSet.CssStyleName
    Get
      Return _cStyleName
    End Get
  End Property

  ''' <summary>
  ''' Holds the string last built by SetStyleProperty through StylePropString.
  ''' </summary>
  Public ReadOnly Property StyleString() As String
    Get
      Return _StyleString
    End Get
  End Property

End Class
