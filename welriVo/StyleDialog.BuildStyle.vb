' Builds the StyleAtt array of name:value CSS declarations from the dialog's controls, and keeps
' the prefix of StyleName in step with the chosen selector type. Each setter reads control text
' and turns bare numbers into number-plus-unit strings through GetUnit. It then writes the result
' back by reassigning StyleAtt from SetStyleProperty, so every change goes through that one call.
' Three "same for all sides" check boxes decide whether the border routines write the one-value
' border shorthand, the border-width, style and colour shorthands, or per-side properties. The
' routines then pass empty values for the per-side forms they replace. Margins and paddings follow
' the same single, four-value or per-side pattern.
Partial Public Class StyleDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds dec to, or removes it from, the space-separated text-decoration value, depending on
    ''' chckd. Entries are read as name:value by splitting on the colon. The name is compared
    ''' exactly, with no trimming, so only an entry written "text-decoration:..." is found.
    ''' </summary>
    Public Sub TextDecoration(ByVal chckd As Boolean, ByVal dec As String)
        Dim d As String = String.Empty
        If chckd = True Then
            ' add
            If StyleAtt IsNot Nothing Then
                Dim found As Boolean = False
                ' Only the first text-decoration entry is used, because Exit For stops the scan
                ' there.
                For i As Integer = 0 To UBound(StyleAtt)
                    Dim ss() As String = Split(StyleAtt(i), ":")
                    If ss(0) = "text-decoration" Then
                        d = ss(1)
                        ' Appends to the existing list. For example, existing "underline" with dec
                        ' "overline" gives "underline overline".
                        d = d & " " & dec
                        found = True
                        Exit For
                    End If
                Next
                If found = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "text-decoration", d)
                Else
                    ' StyleAtt has entries but none is text-decoration, so the value starts as dec
                    ' alone.
                    StyleAtt = SetStyleProperty(StyleAtt, "text-decoration", dec)
                End If
            Else
                ' StyleAtt is still Nothing here, and the array returned by SetStyleProperty
                ' becomes StyleAtt.
                StyleAtt = SetStyleProperty(StyleAtt, "text-decoration", dec)
            End If
        Else
            ' remove
            If StyleAtt IsNot Nothing Then
                Dim remov As Boolean = False
                For i As Integer = 0 To UBound(StyleAtt)
                    Dim ss() As String = Split(StyleAtt(i), ":")
                    If ss(0) = "text-decoration" Then
                        ' Rebuilds the list from every token other than dec. Tokens are trimmed
                        ' and compared case-sensitively, and empty tokens left by repeated spaces
                        ' are skipped.
                        Dim dss() As String = ss(1).Split(" "c)
                        For j As Integer = 0 To UBound(dss)
                            If Trim(dss(j)) <> dec And Trim(dss(j)).Length > 0 Then
                                ' d gains a leading space, so removing "underline" from "underline
                                ' overline" yields " overline". Removing the only token yields an
                                ' empty string, which is still written back.
                                d = d & " " & Trim(dss(j))
                            End If
                        Next
                        remov = True
                        Exit For
                    End If
                Next
                ' If no text-decoration entry exists, nothing is written, so a removal never
                ' creates the property.
                If remov = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "text-decoration", d)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the unit only to numeric text: "10" with "px" gives "10px", while "auto" or an empty
    ''' string comes back unchanged. CInt rounds halves to even, so "12.5" gives "12px" and "13.5"
    ''' gives "14px". Numeric text beyond the Integer range raises OverflowException.
    ''' </summary>
    Function GetUnit(ByVal txt As String, ByVal unt As String) As String
        If IsNumeric(txt) Then
            GetUnit = CInt(txt) & unt
        Else
            GetUnit = txt
        End If
    End Function

    ''' <summary>
    ''' Uses the same conversion as GetUnit, but reads from ComboBoxes and stores the result under
    ''' the property named by statt.
    ''' </summary>
    Sub setfield(ByVal statt As String, ByVal txt As ComboBox, ByVal unt As ComboBox)
        Dim comb As String
        If IsNumeric(txt.Text) Then
            comb = CInt(txt.Text) & unt.Text
        Else
            comb = txt.Text
        End If
        StyleAtt = SetStyleProperty(StyleAtt, statt, comb)
    End Sub

    ''' <summary>
    ''' Builds its value exactly as setfield does and stores it under statt.
    ''' </summary>
    Sub setrect(ByVal statt As String, ByVal txt As ComboBox, ByVal unt As ComboBox)
        Dim rectt As String
        If IsNumeric(txt.Text) Then
            rectt = CInt(txt.Text) & unt.Text
        Else
            rectt = txt.Text
        End If
        StyleAtt = SetStyleProperty(StyleAtt, statt, rectt)
    End Sub

    ''' <summary>
    ''' Runs after a border width change and handles three cases. With all three "same for all
    ''' sides" boxes checked, it writes one border shorthand. With BorderWidth checked, it writes
    ''' one width for all sides. Otherwise the four side fields decide between a four-value
    ''' border-width and per-side properties.
    ''' </summary>
    Sub changeBorderWidth()
        Dim Topborderwidth As String = GetUnit(BorderWidthTop.Text, BorderWidthTopUnit.Text)
        If BorderStyle.Checked = True And BorderWidth.Checked = True And BorderColor.Checked = True Then
            ' one value
            Dim border As String = Topborderwidth & " " & BorderStyleTop.Text & " " & BorderColorTop.Text
            StyleAtt = SetStyleProperty(StyleAtt, "border", border)
            ' border-width is emptied because border now carries the width, and the three clear
            ' calls empty every per-side width, style and colour.
            StyleAtt = SetStyleProperty(StyleAtt, "border-width", "")
            clearborderwidth()
            clearborderColor()
            clearborderStyle()
        ElseIf (BorderWidth.Checked = True) Then
            ' border width
            StyleAtt = SetStyleProperty(StyleAtt, "border-width", Topborderwidth)
            ' With a second box also checked, the border shorthand is emptied. Style and colour
            ' are then each rewritten in whichever form their own box and side fields call for.
            If BorderStyle.Checked = True Or BorderColor.Checked = True Then
                StyleAtt = SetStyleProperty(StyleAtt, "border", "")
                If BorderStyle.Checked = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "border-style", BorderStyleTop.Text)
                ElseIf BorderStyleTop.Text.Length > 0 And BorderStyleRight.Text.Length > 0 And BorderStyleBottom.Text.Length > 0 And BorderStyleLeft.Text.Length > 0 Then
                    Dim borders As String = BorderStyleTop.Text & " " & BorderStyleRight.Text & " " & BorderStyleBottom.Text & " " & BorderStyleLeft.Text
                    StyleAtt = SetStyleProperty(StyleAtt, "border-style", borders)
                    clearborderStyle()
                Else
                    differentBordersStyle()
                End If

                If BorderColor.Checked = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "border-color", BorderColorTop.Text)
                ElseIf BorderColorTop.Text.Length > 0 And BorderColorRight.Text.Length > 0 And BorderColorBottom.Text.Length > 0 And BorderColorLeft.Text.Length > 0 Then
                    Dim bordersc As String = BorderColorTop.Text & " " & BorderColorRight.Text & " " & BorderColorBottom.Text & " " & BorderColorLeft.Text
                    StyleAtt = SetStyleProperty(StyleAtt, "border-color", bordersc)
                    clearborderColor()
                Else
                    differentBordersColor()
                End If

            End If
        ElseIf BorderWidthTop.Text.Length > 0 And BorderWidthRight.Text.Length > 0 And BorderWidthBottom.Text.Length > 0 And BorderWidthLeft.Text.Length > 0 Then
            ' different case
            Dim borderW As String = GetUnit(BorderWidthTop.Text, BorderWidthTopUnit.Text) & " " & GetUnit(BorderWidthRight.Text, BorderWidthRightUnit.Text) & " " & GetUnit(BorderWidthBottom.Text, BorderWidthBottomUnit.Text) & " " & GetUnit(BorderWidthLeft.Text, BorderWidthLeftUnit.Text)
            ' Values go in top, right, bottom, left order, which is the order CSS uses for
            ' four-value shorthands. For example, 1, 2, 1, 2 with px gives "1px 2px 1px 2px".
            StyleAtt = SetStyleProperty(StyleAtt, "border-width", borderW)
            clearborderwidth()
        Else
            ' At least one width field is empty, so per-side properties are written instead, with
            ' empty values for the blank sides.
            differentBorderswidth()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors changeBorderWidth for a style change: the same three cases, with the roles of width
    ''' and style swapped. Width values still pass through GetUnit, while style text is used as
    ''' typed.
    ''' </summary>
    Sub changeBorderStyle()
        Dim Topborderwidth As String = GetUnit(BorderWidthTop.Text, BorderWidthTopUnit.Text)
        If BorderStyle.Checked = True And BorderWidth.Checked = True And BorderColor.Checked = True Then
            ' one value
            Dim border As String = Topborderwidth & " " & BorderStyleTop.Text & " " & BorderColorTop.Text
            StyleAtt = SetStyleProperty(StyleAtt, "border", border)
            ' Here the border-style shorthand is the one emptied, since border now carries the
            ' style.
            StyleAtt = SetStyleProperty(StyleAtt, "border-style", "")
            clearborderwidth()
            clearborderColor()
            clearborderStyle()
        ElseIf (BorderStyle.Checked = True) Then
            ' border style
            StyleAtt = SetStyleProperty(StyleAtt, "border-style", BorderStyleTop.Text)
            If BorderWidth.Checked = True Or BorderColor.Checked = True Then
                StyleAtt = SetStyleProperty(StyleAtt, "border", "")
                If BorderWidth.Checked = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "border-width", Topborderwidth)
                ElseIf BorderWidthTop.Text.Length > 0 And BorderWidthRight.Text.Length > 0 And BorderWidthBottom.Text.Length > 0 And BorderWidthLeft.Text.Length > 0 Then
                    Dim borders As String = GetUnit(BorderWidthTop.Text, BorderWidthTopUnit.Text) & " " & GetUnit(BorderWidthRight.Text, BorderWidthRightUnit.Text) & " " & GetUnit(BorderWidthBottom.Text, BorderWidthBottomUnit.Text) & " " & GetUnit(BorderWidthLeft.Text, BorderWidthLeftUnit.Text)
                    StyleAtt = SetStyleProperty(StyleAtt, "border-width", borders)
                    clearborderwidth()
                Else
                    differentBorderswidth()
                End If

                If BorderColor.Checked = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "border-color", BorderColorTop.Text)
                ElseIf BorderColorTop.Text.Length > 0 And BorderColorRight.Text.Length > 0 And BorderColorBottom.Text.Length > 0 And BorderColorLeft.Text.Length > 0 Then
                    Dim bordersc As String = BorderColorTop.Text & " " & BorderColorRight.Text & " " & BorderColorBottom.Text & " " & BorderColorLeft.Text
                    StyleAtt = SetStyleProperty(StyleAtt, "border-color", bordersc)
                    clearborderColor()
                Else
                    differentBordersColor()
                End If

            End If
        ElseIf BorderStyleTop.Text.Length > 0 And BorderStyleRight.Text.Length > 0 And BorderStyleBottom.Text.Length > 0 And BorderStyleLeft.Text.Length > 0 Then
            ' different case
            Dim borders As String = BorderStyleTop.Text & " " & BorderStyleRight.Text & " " & BorderStyleBottom.Text & " " & BorderStyleLeft.Text
            StyleAtt = SetStyleProperty(StyleAtt, "border-style", borders)
            clearborderStyle()
        Else
            differentBordersStyle()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors changeBorderWidth for a colour change, with colour text used as typed and only the
    ''' width values passed through GetUnit.
    ''' </summary>
    Sub changeBorderColor()
        Dim Topborderwidth As String = GetUnit(BorderWidthTop.Text, BorderWidthTopUnit.Text)
        If BorderStyle.Checked = True And BorderWidth.Checked = True And BorderColor.Checked = True Then
            ' one value
            Dim border As String = Topborderwidth & " " & BorderStyleTop.Text & " " & BorderColorTop.Text
            StyleAtt = SetStyleProperty(StyleAtt, "border", border)
            ' Here the border-color shorthand is the one emptied, since border now carries the
            ' colour.
            StyleAtt = SetStyleProperty(StyleAtt, "border-color", "")
            clearborderwidth()
            clearborderColor()
            clearborderStyle()
        ElseIf (BorderColor.Checked = True) Then
            ' border color
            StyleAtt = SetStyleProperty(StyleAtt, "border-color", BorderColorTop.Text)
            If BorderWidth.Checked = True Or BorderStyle.Checked = True Then
                StyleAtt = SetStyleProperty(StyleAtt, "border", "")
                If BorderWidth.Checked = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "border-width", Topborderwidth)
                ElseIf BorderWidthTop.Text.Length > 0 And BorderWidthRight.Text.Length > 0 And BorderWidthBottom.Text.Length > 0 And BorderWidthLeft.Text.Length > 0 Then
                    Dim borders As String = GetUnit(BorderWidthTop.Text, BorderWidthTopUnit.Text) & " " & GetUnit(BorderWidthRight.Text, BorderWidthRightUnit.Text) & " " & GetUnit(BorderWidthBottom.Text, BorderWidthBottomUnit.Text) & " " & GetUnit(BorderWidthLeft.Text, BorderWidthLeftUnit.Text)
                    StyleAtt = SetStyleProperty(StyleAtt, "border-width", borders)
                    clearborderwidth()
                Else
                    differentBorderswidth()
                End If

                If BorderStyle.Checked = True Then
                    StyleAtt = SetStyleProperty(StyleAtt, "border-style", BorderStyleTop.Text)
                ElseIf BorderStyleTop.Text.Length > 0 And BorderStyleRight.Text.Length > 0 And BorderStyleBottom.Text.Length > 0 And BorderStyleLeft.Text.Length > 0 Then
                    Dim borders As String = BorderStyleTop.Text & " " & BorderStyleRight.Text & " " & BorderStyleBottom.Text & " " & BorderStyleLeft.Text
                    StyleAtt = SetStyleProperty(StyleAtt, "border-style", borders)
                    clearborderStyle()
                Else
                    differentBordersStyle()
                End If

            End If
        ElseIf BorderColorTop.Text.Length > 0 And BorderColorRight.Text.Length > 0 And BorderColorBottom.Text.Length > 0 And BorderColorLeft.Text.Length > 0 Then
            ' different case
            Dim borderc As String = BorderColorTop.Text & " " & BorderColorRight.Text & " " & BorderColorBottom.Text & " " & BorderColorLeft.Text
            StyleAtt = SetStyleProperty(StyleAtt, "border-color", borderc)
            clearborderColor()
        Else
            differentBordersColor()
        End If
    End Sub

    ''' <summary>
    ''' Empties both the border and border-width shorthands before writing each side, so no
    ''' shorthand stays set alongside the per-side widths. Blank fields are written as empty values
    ''' rather than skipped.
    ''' </summary>
    Sub differentBorderswidth()
        StyleAtt = SetStyleProperty(StyleAtt, "border", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-width", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-width", GetUnit(BorderWidthTop.Text, BorderWidthTopUnit.Text))
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-width", GetUnit(BorderWidthRight.Text, BorderWidthRightUnit.Text))
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-width", GetUnit(BorderWidthBottom.Text, BorderWidthBottomUnit.Text))
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-width", GetUnit(BorderWidthLeft.Text, BorderWidthLeftUnit.Text))
    End Sub

    ''' <summary>
    ''' Follows the same order as differentBorderswidth: it empties border and border-style first,
    ''' then writes the four side styles as typed.
    ''' </summary>
    Sub differentBordersStyle()
        StyleAtt = SetStyleProperty(StyleAtt, "border", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-style", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-style", BorderStyleTop.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-style", BorderStyleRight.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-style", BorderStyleBottom.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-style", BorderStyleLeft.Text)
    End Sub

    ''' <summary>
    ''' Follows the same order for colours: it empties border and border-color first, then writes
    ''' the four side colours as typed.
    ''' </summary>
    Sub differentBordersColor()
        StyleAtt = SetStyleProperty(StyleAtt, "border", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-color", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-color", BorderColorTop.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-color", BorderColorRight.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-color", BorderColorBottom.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-color", BorderColorLeft.Text)
    End Sub

    ''' <summary>
    ''' Passes empty values for all four per-side colour properties, for use once a shorthand has
    ''' taken over.
    ''' </summary>
    Sub clearborderColor()
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-color", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-color", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-color", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-color", "")
    End Sub

    ''' <summary>
    ''' Does the same for the four per-side style properties.
    ''' </summary>
    Sub clearborderStyle()
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-style", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-style", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-style", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-style", "")
    End Sub

    ''' <summary>
    ''' Does the same for the four per-side width properties.
    ''' </summary>
    Sub clearborderwidth()
        StyleAtt = SetStyleProperty(StyleAtt, "border-top-width", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-left-width", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-right-width", "")
        StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-width", "")
    End Sub

    ''' <summary>
    ''' When BoxMargin is checked, the top field is applied to every side as one value. Otherwise,
    ''' four filled fields give a four-value margin, and failing that each filled side is set on its
    ''' own.
    ''' </summary>
    Sub SetMargins()
        If BoxMargin.Checked Then
            Dim margin As String = GetUnit(BoxMarginTop.Text, BoxMarginTopUnit.Text)
            StyleAtt = SetStyleProperty(StyleAtt, "margin", margin)
            resetmargins()
        ElseIf (BoxMarginTop.Text.Length > 0 And BoxMarginLeft.Text.Length > 0 And BoxMarginBottom.Text.Length > 0 And BoxMarginRight.Text.Length > 0) Then
            ' The test reads the sides in top, left, bottom, right order, but the value is built
            ' top, right, bottom, left to match CSS shorthand order.
            Dim margins As String = GetUnit(BoxMarginTop.Text, BoxMarginTopUnit.Text)
            margins = margins & " " & GetUnit(BoxMarginRight.Text, BoxMarginRightUnit.Text)
            margins = margins & " " & GetUnit(BoxMarginBottom.Text, BoxMarginBottomUnit.Text)
            margins = margins & " " & GetUnit(BoxMarginLeft.Text, BoxMarginLeftUnit.Text)
            StyleAtt = SetStyleProperty(StyleAtt, "margin", margins)
            resetmargins()
        Else
            ' single
            If BoxMarginTop.Text.Length > 0 Then
                ' Blank sides are skipped here, so any value they held before stays in StyleAtt.
                StyleAtt = SetStyleProperty(StyleAtt, "margin-top", GetUnit(BoxMarginTop.Text, BoxMarginTopUnit.Text))
            End If
            If BoxMarginRight.Text.Length > 0 Then
                StyleAtt = SetStyleProperty(StyleAtt, "margin-right", GetUnit(BoxMarginRight.Text, BoxMarginRightUnit.Text))
            End If
            If BoxMarginBottom.Text.Length > 0 Then
                StyleAtt = SetStyleProperty(StyleAtt, "margin-bottom", GetUnit(BoxMarginBottom.Text, BoxMarginBottomUnit.Text))
            End If
            If BoxMarginLeft.Text.Length > 0 Then
                StyleAtt = SetStyleProperty(StyleAtt, "margin-left", GetUnit(BoxMarginLeft.Text, BoxMarginLeftUnit.Text))
            End If
            ' The margin shorthand is emptied after the sides are written, so in this case only
            ' per-side properties carry the margins.
            StyleAtt = SetStyleProperty(StyleAtt, "margin", "")
        End If
    End Sub

    ''' <summary>
    ''' Empties the four per-side margins after a margin shorthand has been written in either of the
    ''' first two cases.
    ''' </summary>
    Sub resetmargins()
        StyleAtt = SetStyleProperty(StyleAtt, "margin-top", "")
        StyleAtt = SetStyleProperty(StyleAtt, "margin-right", "")
        StyleAtt = SetStyleProperty(StyleAtt, "margin-bottom", "")
        StyleAtt = SetStyleProperty(StyleAtt, "margin-left", "")
    End Sub

    Sub resetpaddings()
        StyleAtt = SetStyleProperty(StyleAtt, "padding-top", "")
        StyleAtt = SetStyleProperty(StyleAtt, "padding-right", "")
        StyleAtt = SetStyleProperty(StyleAtt, "padding-bottom", "")
        StyleAtt = SetStyleProperty(StyleAtt, "padding-left", "")
    End Sub

    ''' <summary>
    ''' Applies the same three cases as SetMargins to the padding fields.
    ''' </summary>
    Sub SetPaddings()
        If BoxPadding.Checked Then
            Dim Padding As String = GetUnit(BoxPaddingTop.Text, BoxPaddingTopUnit.Text)
            StyleAtt = SetStyleProperty(StyleAtt, "padding", Padding)
            resetpaddings()
        ElseIf (BoxPaddingTop.Text.Length > 0 And BoxPaddingLeft.Text.Length > 0 And BoxPaddingBottom.Text.Length > 0 And BoxPaddingRight.Text.Length > 0) Then
            Dim Paddings As String = GetUnit(BoxPaddingTop.Text, BoxPaddingTopUnit.Text)
            Paddings = Paddings & " " & GetUnit(BoxPaddingRight.Text, BoxPaddingRightUnit.Text)
            Paddings = Paddings & " " & GetUnit(BoxPaddingBottom.Text, BoxPaddingBottomUnit.Text)
            Paddings = Paddings & " " & GetUnit(BoxPaddingLeft.Text, BoxPaddingLeftUnit.Text)
            StyleAtt = SetStyleProperty(StyleAtt, "padding", Paddings)
            resetpaddings()
        Else
            ' single
            If BoxPaddingTop.Text.Length > 0 Then
                ' As with margins, blank padding sides are skipped and keep any earlier value.
                StyleAtt = SetStyleProperty(StyleAtt, "padding-top", GetUnit(BoxPaddingTop.Text, BoxPaddingTopUnit.Text))
            End If
            If BoxPaddingRight.Text.Length > 0 Then
                StyleAtt = SetStyleProperty(StyleAtt, "padding-right", GetUnit(BoxPaddingRight.Text, BoxPaddingRightUnit.Text))
            End If
            If BoxPaddingBottom.Text.Length > 0 Then
                StyleAtt = SetStyleProperty(StyleAtt, "padding-bottom", GetUnit(BoxPaddingBottom.Text, BoxPaddingBottomUnit.Text))
            End If
            If BoxPaddingLeft.Text.Length > 0 Then
                StyleAtt = SetStyleProperty(StyleAtt, "padding-left", GetUnit(BoxPaddingLeft.Text, BoxPaddingLeftUnit.Text))
            End If
            ' Empties the padding shorthand so that only the per-side values written above remain.
            StyleAtt = SetStyleProperty(StyleAtt, "padding", "")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the StyleName prefix in line with csstype. Index 0 forces a leading "." (class
    ''' selector), index 1 a leading "#" (id selector), and index 2 strips them. Any other index
    ''' leaves the name alone.
    ''' </summary>
    Sub SetCssType()
        Select Case csstype.SelectedIndex
            Case 0
                If StyleName.Text.Length > 0 Then
                    If StyleName.Text.StartsWith("#") Or StyleName.Text.StartsWith(".") Then
                        ' Replace swaps every "#" in the name, not only the first, so "#a#b"
                        ' becomes ".a.b". A name that already starts with "." passes through
                        ' unchanged, so repeated calls do not stack prefixes.
                        StyleName.Text = StyleName.Text.Replace("#", ".")
                    Else
                        StyleName.Text = "." & StyleName.Text
                    End If
                Else
                    ' An empty name becomes just the prefix.
                    StyleName.Text = "."
                End If
            Case 1
                If StyleName.Text.Length > 0 Then
                    If StyleName.Text.StartsWith("#") Or StyleName.Text.StartsWith(".") Then
                        ' Every "." is swapped, so ".a.b" becomes "#a#b".
                        StyleName.Text = StyleName.Text.Replace(".", "#")
                    Else
                        StyleName.Text = "#" & StyleName.Text
                    End If
                Else
                    StyleName.Text = "#"
                End If
            Case 2
                ' Only names that start with a prefix are touched, but then every "#" and "."
                ' anywhere in the name is removed, so ".a.b" becomes "ab".
                If StyleName.Text.Length > 0 AndAlso (StyleName.Text.StartsWith("#") Or StyleName.Text.StartsWith(".")) Then
                    StyleName.Text = StyleName.Text.Replace("#", "")
                    StyleName.Text = StyleName.Text.Replace(".", "")
                End If
        End Select
    End Sub

    Private Sub csstype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csstype.SelectedIndexChanged
        SetCssType()
    End Sub

    ''' <summary>
    ''' Re-applies the prefix rule when the user leaves the name box, so a name typed without a
    ''' prefix gets one.
    ''' </summary>
    Private Sub StyleName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleName.LostFocus
        SetCssType()
    End Sub

    Private Sub TabControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabControl1.KeyDown
        ' KeyValue 39 and 37 are the key codes for the Right and Left arrows.
        If e.Control = True And e.KeyValue = 39 Then
            ' Go to next page with Ctrl+Right Arrow key
            If TabControl1.SelectedIndex < TabControl1.TabPages.Count - 1 Then
                ' Moving past the last page wraps to the first, so with four pages index 3 goes to
                ' 0.
                TabControl1.SelectedIndex += 1
            Else
                TabControl1.SelectedIndex = 0
            End If
        ElseIf e.Control = True And e.KeyValue = 37 Then
            ' Go to previous page with Ctrl+Left Arrow key
            If TabControl1.SelectedIndex > 0 Then
                TabControl1.SelectedIndex -= 1
            Else
                ' Moving back from the first page wraps to the last, so with four pages index 0
                ' goes to 3.
                TabControl1.SelectedIndex = TabControl1.TabPages.Count - 1
            End If
        End If

    End Sub

End Class
