' Event handlers for a style-editing form in which each control writes one CSS property into
' StyleAtt through SetStyleProperty. Most controls commit when they lose focus; a few lists commit
' on each text change. A value box that takes a length enables its unit list only while its text
' is numeric, and leaving the unit list calls setfield with the property name and both controls.
' The border, padding and margin check boxes disable the right, bottom and left entries and rerun
' the shared change routines. OK writes _StyleString into OpenTag's style attribute, swaps that
' tag inside _TagStyle, stores the name and style on _cStyleName and closes.
Option Strict Off
Imports iVesCnfg


Partial Public Class StyleDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Commits the dialog. When OpenTag is set, its style attribute is rewritten from _StyleString
    ''' and the first copy of the old tag inside _TagStyle is replaced by the new tag. When OpenTag
    ''' is Nothing, the rewriting is skipped and only the name and style property are stored before
    ''' the form closes with OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim newTagstyle As String
        ' OpenTag is the tag text being styled. It has to appear in _TagStyle for the swap below
        ' to change anything, because Replace leaves the text as it is when there is no match.
        If OpenTag IsNot Nothing Then
            ' IndexOf is zero-based while Mid$ below is one-based. So Mid$ position fndstyl + 7 is
            ' the character right after the six letters of style=, and fndstyl + 8 is the first
            ' character inside the quotes.
            fndstyl = OpenTag.IndexOf("style=")
            ' A result of 0 would mean the tag starts with style=, so only later positions count
            ' as found. A result of -1 (not found) goes to the insert branch.
            If fndstyl > 0 Then
                Dim oldstyl As String
                ' The opening quote decides which quote character closes the value, so single- and
                ' double-quoted attributes are both read. Example: for <div style="color:red">,
                ' fndstyl is 5 and Mid$ at 12 gives the double quote. The closing quote is at
                ' index 21, so the length is 21 - 12 = 9 and oldstyl is color:red.
                If Mid$(OpenTag, fndstyl + 7, 1) = "'" Then
                    oldstyl = Mid$(OpenTag, fndstyl + 8, OpenTag.IndexOf("'", fndstyl + 9) - (fndstyl + 7))
                Else
                    oldstyl = Mid$(OpenTag, fndstyl + 8, OpenTag.IndexOf("""", fndstyl + 9) - (fndstyl + 7))
                End If
                ' String.Replace changes every occurrence of the old value within the tag text,
                ' not only the one inside the attribute.
                Dim newTag As String = OpenTag.Replace(oldstyl, _StyleString)
                ' An empty new style would leave style='' or style="" behind, so the attribute and
                ' its leading space are removed in both quote forms.
                If _StyleString.Length = 0 Then
                    newTag = Replace(newTag, " style=''", "")
                    newTag = Replace(newTag, " style=""""", "")
                End If

                ' With Start 1 and Count 1, VB Replace swaps only the first copy of OpenTag in
                ' _TagStyle, so later identical tags stay unchanged.
                newTagstyle = Replace(_TagStyle, OpenTag, newTag, 1, 1)
                _TagStyle = newTagstyle
            Else
                ' There is no style attribute yet, so one is built with double quotes and inserted
                ' just before the tag's closing characters.
                Dim stylestr As String = " style=""" + _StyleString + """"
                Dim newTag As String
                ' Self-closing tags keep their slash last. Example: <br/> has length 5, and
                ' inserting at 3 gives <br style="..."/>. <p> has length 3, and inserting at 2
                ' gives <p style="...">.
                If OpenTag.EndsWith("/>") Then
                    newTag = OpenTag.Insert(OpenTag.Length - 2, stylestr)
                Else
                    newTag = OpenTag.Insert(OpenTag.Length - 1, stylestr)
                End If
                newTagstyle = Replace(_TagStyle, OpenTag, newTag, 1, 1)
                _TagStyle = newTagstyle
            End If

        End If
        ' These lines run whether or not OpenTag was set. Every OK press therefore stores the name
        ' box text and the result of tgcon.getStyleAttribute for _StyleString.
        _cStyleName.Name = StyleName.Text
        _cStyleName.StyleProperty = tgcon.getStyleAttribute(_StyleString)
        ' The DialogResult set here is what ShowDialog returns to the caller, and Close then ends
        ' the modal loop.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes with Cancel. This handler leaves _TagStyle and _cStyleName untouched.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on Click, per its Handles clause. CheckBox toggles Checked before raising Click, so the
    ''' test below sees the new state.
    ''' </summary>
    Private Sub BorderStyle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderStyle.Click

        ' Checked means one style for all sides. The right, bottom and left boxes are disabled,
        ' leaving only the top entry editable. clearborderStyle runs first, then all three change
        ' routines rerun so style, width and color are rebuilt together.
        If BorderStyle.Checked = True Then
            Me.BorderStyleRight.Enabled = False
            Me.BorderStyleLeft.Enabled = False
            Me.BorderStyleBottom.Enabled = False
            clearborderStyle()
            changeBorderStyle()
            changeBorderWidth()
            changeBorderColor()
        Else
            Me.BorderStyleRight.Enabled = True
            Me.BorderStyleLeft.Enabled = True
            Me.BorderStyleBottom.Enabled = True
            changeBorderStyle()
            changeBorderColor()
            changeBorderWidth()

        End If
    End Sub

    ''' <summary>
    ''' Follows the same scheme as the border style box, for widths. Checked also disables the three
    ''' side unit lists, and clearborderwidth runs before the change routines.
    ''' </summary>
    Private Sub BorderWidth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidth.Click
        If BorderWidth.Checked = True Then
            BorderWidthRight.Enabled = False
            BorderWidthLeft.Enabled = False
            BorderWidthBottom.Enabled = False
            BorderWidthRightUnit.Enabled = False
            BorderWidthLeftUnit.Enabled = False
            BorderWidthBottomUnit.Enabled = False
            clearborderwidth()
            changeBorderWidth()
            changeBorderColor()
            changeBorderStyle()
        Else
            ' Only the value boxes are re-enabled here. Each side's unit list is re-enabled by
            ' that box's TextChanged handler once its text is numeric.
            BorderWidthRight.Enabled = True
            BorderWidthLeft.Enabled = True
            BorderWidthBottom.Enabled = True
            changeBorderWidth()
            changeBorderColor()
            changeBorderStyle()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same scheme for colors. The side color buttons are disabled along with their
    ''' text boxes while checked, and re-enabled with them when unchecked.
    ''' </summary>
    Private Sub BorderColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderColor.Click

        If BorderColor.Checked = True Then
            BorderColorRight.Enabled = False
            BorderColorLeft.Enabled = False
            BorderColorBottom.Enabled = False
            btnBorderColorBottom.Enabled = False
            btnBorderColorLeft.Enabled = False
            btnBorderColorRight.Enabled = False
            ' clearborderColor runs before the three change routines, in the same
            ' clear-then-rebuild order as the other two check boxes.
            clearborderColor()
            changeBorderColor()
            changeBorderStyle()
            changeBorderWidth()
        Else
            BorderColorRight.Enabled = True
            BorderColorLeft.Enabled = True
            BorderColorBottom.Enabled = True
            btnBorderColorBottom.Enabled = True
            btnBorderColorLeft.Enabled = True
            btnBorderColorRight.Enabled = True
            changeBorderColor()
            changeBorderStyle()
            changeBorderWidth()
        End If
    End Sub

    ''' <summary>
    ''' Picks the top border color with a ColorDialog. Nothing changes unless the dialog returns OK.
    ''' </summary>
    Private Sub btnBorderColorTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColorTop.Click

        Dim ret As DialogResult
        Dim ret1 As String
        Dim dlg2 As ColorDialog = New ColorDialog
        ret = dlg2.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            ' A named color is written by name, such as Red. For any other color, Name is its ARGB
            ' value in hex, such as ff1a2b3c.
            If dlg2.Color.IsNamedColor Then
                ret1 = dlg2.Color.Name
            Else

                ' Mid$ from position 3 drops the two alpha digits, so ff1a2b3c becomes #1a2b3c.
                ret1 = "#" + Mid$(dlg2.Color.Name, 3)
            End If


            Me.BorderColorTop.Text = ret1
            ' The text box and StyleAtt are both updated. When the box is later left, its
            ' LostFocus handler also reruns changeBorderColor from this text.
            StyleAtt = SetStyleProperty(StyleAtt, "border-top-color", ret1)

        End If
    End Sub

    ''' <summary>
    ''' Uses the same picker and color-to-text conversion as the top button, writing the right box
    ''' and border-right-color.
    ''' </summary>
    Private Sub btnBorderColorRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColorRight.Click
        Dim ret As DialogResult
        Dim ret1 As String
        Dim dlg2 As ColorDialog = New ColorDialog
        ret = dlg2.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            If dlg2.Color.IsNamedColor Then
                ret1 = dlg2.Color.Name
            Else

                ret1 = "#" + Mid$(dlg2.Color.Name, 3)
            End If


            Me.BorderColorRight.Text = ret1
            StyleAtt = SetStyleProperty(StyleAtt, "border-right-color", ret1)

        End If
    End Sub

    ''' <summary>
    ''' Uses the same picker as the top button, writing the bottom box and border-bottom-color.
    ''' </summary>
    Private Sub btnBorderColorBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColorBottom.Click
        Dim ret As DialogResult
        Dim ret1 As String
        Dim dlg2 As ColorDialog = New ColorDialog
        ret = dlg2.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            If dlg2.Color.IsNamedColor Then
                ret1 = dlg2.Color.Name
            Else

                ret1 = "#" + Mid$(dlg2.Color.Name, 3)
            End If


            Me.BorderColorBottom.Text = ret1
            StyleAtt = SetStyleProperty(StyleAtt, "border-bottom-color", ret1)

        End If
    End Sub

    ''' <summary>
    ''' Uses the same picker as the top button, writing the left box and border-left-color.
    ''' </summary>
    Private Sub btnBorderColorLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColorLeft.Click
        Dim ret As DialogResult
        Dim ret1 As String
        Dim dlg2 As ColorDialog = New ColorDialog
        ret = dlg2.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            If dlg2.Color.IsNamedColor Then
                ret1 = dlg2.Color.Name
            Else

                ret1 = "#" + Mid$(dlg2.Color.Name, 3)
            End If


            Me.BorderColorLeft.Text = ret1
            StyleAtt = SetStyleProperty(StyleAtt, "border-left-color", ret1)

        End If
    End Sub

    ''' <summary>
    ''' Leaving any of the four style boxes rebuilds the border style through changeBorderStyle.
    ''' </summary>
    Private Sub BorderStyleTop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderStyleTop.LostFocus
        changeBorderStyle()
    End Sub

    ''' <summary>
    ''' Runs on LostFocus, per its Handles clause, like the top box.
    ''' </summary>
    Private Sub BorderStyleRight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderStyleRight.LostFocus

        changeBorderStyle()

    End Sub

    Private Sub BorderStyleBottom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderStyleBottom.LostFocus

        changeBorderStyle()

    End Sub

    Private Sub BorderStyleLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderStyleLeft.LostFocus

        changeBorderStyle()

    End Sub

    ''' <summary>
    ''' Leaving a width box or its unit list rebuilds the border width through changeBorderWidth.
    ''' </summary>
    Private Sub BorderWidthTop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthTop.LostFocus
        changeBorderWidth()

    End Sub

    ''' <summary>
    ''' IsNumeric decides whether a unit applies. Text such as 2 or 1.5 enables the unit list, while
    ''' thin, 2px or an empty box disables it.
    ''' </summary>
    Private Sub BorderWidthTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthTop.TextChanged
        If IsNumeric(BorderWidthTop.Text) = True Then
            BorderWidthTopUnit.Enabled = True
        Else
            BorderWidthTopUnit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on LostFocus, per its Handles clause, so a new unit takes effect when the list is left.
    ''' </summary>
    Private Sub BorderWidthTopUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthTopUnit.LostFocus
        changeBorderWidth()

    End Sub

    Private Sub BorderWidthRight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthRight.LostFocus
        changeBorderWidth()
    End Sub

    Private Sub BorderWidthRight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthRight.TextChanged
        If IsNumeric(BorderWidthRight.Text) = True Then
            BorderWidthRightUnit.Enabled = True
        Else
            BorderWidthRightUnit.Enabled = False
        End If
    End Sub

    Private Sub BorderWidthRightUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthRightUnit.LostFocus

        changeBorderWidth()
    End Sub

    Private Sub BorderWidthBottom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthBottom.LostFocus
        changeBorderWidth()
    End Sub

    Private Sub BorderWidthBottom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthBottom.TextChanged
        If IsNumeric(BorderWidthBottom.Text) = True Then
            BorderWidthBottomUnit.Enabled = True
        Else
            BorderWidthBottomUnit.Enabled = False
        End If
    End Sub

    Private Sub BorderWidthBottomUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthBottomUnit.LostFocus
        changeBorderWidth()
    End Sub

    Private Sub BorderWidthLeft_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthLeft.LostFocus
        changeBorderWidth()
    End Sub

    Private Sub BorderWidthLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthLeft.TextChanged
        If IsNumeric(BorderWidthLeft.Text) = True Then
            BorderWidthLeftUnit.Enabled = True
        Else
            BorderWidthLeftUnit.Enabled = False
        End If
    End Sub

    Private Sub BorderWidthLeftUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderWidthLeftUnit.LostFocus
        changeBorderWidth()
    End Sub

    ''' <summary>
    ''' Leaving any of the four color boxes rebuilds the border color through changeBorderColor,
    ''' including after a color is typed by hand.
    ''' </summary>
    Private Sub BorderColorTop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderColorTop.LostFocus
        changeBorderColor()

    End Sub

    ''' <summary>
    ''' Runs on LostFocus, per its Handles clause, like the top box.
    ''' </summary>
    Private Sub BorderColorRight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderColorRight.LostFocus
        changeBorderColor()

    End Sub

    Private Sub BorderColorBottom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderColorBottom.LostFocus
        changeBorderColor()
    End Sub

    Private Sub BorderColorLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderColorLeft.LostFocus
        changeBorderColor()

    End Sub

    ''' <summary>
    ''' Runs on Click, after the toggle. Checked disables the right, bottom and left padding boxes
    ''' and their unit lists, leaving only the top entry editable.
    ''' </summary>
    Private Sub BoxPadding_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPadding.Click
        If BoxPadding.Checked = True Then
            BoxPaddingRight.Enabled = False
            BoxPaddingLeft.Enabled = False
            BoxPaddingBottom.Enabled = False
            BoxPaddingBottomUnit.Enabled = False
            BoxPaddingLeftUnit.Enabled = False
            BoxPaddingRightUnit.Enabled = False
            ' SetPaddings runs in both states, so the padding is recomputed as soon as the box is
            ' toggled.
            SetPaddings()
        Else
            BoxPaddingRight.Enabled = True
            BoxPaddingLeft.Enabled = True
            BoxPaddingBottom.Enabled = True
            BoxPaddingBottomUnit.Enabled = True
            BoxPaddingLeftUnit.Enabled = True
            BoxPaddingRightUnit.Enabled = True
            SetPaddings()
        End If
    End Sub

    Private Sub BoxPaddingTop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingTop.LostFocus
        SetPaddings()
    End Sub

    ''' <summary>
    ''' The same numeric test as the border widths decides whether the padding unit list is usable.
    ''' </summary>
    Private Sub BoxPaddingTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingTop.TextChanged
        If IsNumeric(BoxPaddingTop.Text) = True Then
            BoxPaddingTopUnit.Enabled = True
        Else
            BoxPaddingTopUnit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when the unit list is left, so a unit change is applied without editing the number
    ''' again.
    ''' </summary>
    Private Sub BoxPaddingTopUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingTopUnit.LostFocus
        SetPaddings()
    End Sub

    Private Sub BoxPaddingRight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingRight.LostFocus
        SetPaddings()
    End Sub

    Private Sub BoxPaddingRight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingRight.TextChanged
        If IsNumeric(BoxPaddingRight.Text) = True Then
            BoxPaddingRightUnit.Enabled = True
        Else
            BoxPaddingRightUnit.Enabled = False
        End If
    End Sub

    Private Sub BoxPaddingRightUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingRightUnit.LostFocus
        SetPaddings()
    End Sub

    Private Sub BoxPaddingBottom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingBottom.LostFocus
        SetPaddings()
    End Sub

    Private Sub BoxPaddingBottom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingBottom.TextChanged
        If IsNumeric(BoxPaddingBottom.Text) = True Then
            BoxPaddingBottomUnit.Enabled = True
        Else
            BoxPaddingBottomUnit.Enabled = False
        End If
    End Sub

    Private Sub BoxPaddingBottomUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingBottomUnit.LostFocus
        SetPaddings()
    End Sub

    Private Sub BoxPaddingLeft_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingLeft.LostFocus
        SetPaddings()
    End Sub

    Private Sub BoxPaddingLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingLeft.TextChanged
        If IsNumeric(BoxPaddingLeft.Text) = True Then
            BoxPaddingLeftUnit.Enabled = True
        Else
            BoxPaddingLeftUnit.Enabled = False
        End If
    End Sub

    Private Sub BoxPaddingLeftUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxPaddingLeftUnit.LostFocus
        SetPaddings()
    End Sub

    ''' <summary>
    ''' Mirrors the padding check box for margins, with SetMargins recomputed in both states.
    ''' </summary>
    Private Sub BoxMargin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMargin.Click
        If BoxMargin.Checked = True Then
            BoxMarginRight.Enabled = False
            BoxMarginLeft.Enabled = False
            BoxMarginBottom.Enabled = False
            BoxMarginBottomUnit.Enabled = False
            BoxMarginLeftUnit.Enabled = False
            BoxMarginRightUnit.Enabled = False
            SetMargins()
        Else
            BoxMarginRight.Enabled = True
            BoxMarginLeft.Enabled = True
            BoxMarginBottom.Enabled = True
            BoxMarginBottomUnit.Enabled = True
            BoxMarginLeftUnit.Enabled = True
            BoxMarginRightUnit.Enabled = True
            SetMargins()
        End If

    End Sub

    ''' <summary>
    ''' A non-numeric margin, such as auto, disables the unit list so no unit is picked for it.
    ''' </summary>
    Private Sub BoxMarginTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginTop.TextChanged
        If IsNumeric(BoxMarginTop.Text) = True Then
            BoxMarginTopUnit.Enabled = True
        Else
            BoxMarginTopUnit.Enabled = False
        End If
    End Sub

    Private Sub BoxMarginTopUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginTopUnit.LostFocus
        SetMargins()
    End Sub

    Private Sub BoxMarginRight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginRight.LostFocus
        SetMargins()
    End Sub

    Private Sub BoxMarginRight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginRight.TextChanged
        If IsNumeric(BoxMarginRight.Text) = True Then
            BoxMarginRightUnit.Enabled = True
        Else
            BoxMarginRightUnit.Enabled = False
        End If
    End Sub

    Private Sub BoxMarginRightUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginRightUnit.LostFocus
        SetMargins()
    End Sub

    Private Sub BoxMarginBottom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginBottom.LostFocus
        SetMargins()
    End Sub

    Private Sub BoxMarginBottom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginBottom.TextChanged
        If IsNumeric(BoxMarginBottom.Text) = True Then
            BoxMarginBottomUnit.Enabled = True
        Else
            BoxMarginBottomUnit.Enabled = False
        End If
    End Sub

    Private Sub BoxMarginBottomUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginBottomUnit.LostFocus
        SetMargins()
    End Sub

    Private Sub BoxMarginLeft_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginLeft.LostFocus
        SetMargins()
    End Sub

    Private Sub BoxMarginLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginLeft.TextChanged
        If IsNumeric(BoxMarginLeft.Text) = True Then
            BoxMarginLeftUnit.Enabled = True
        Else
            BoxMarginLeftUnit.Enabled = False
        End If
    End Sub

    Private Sub BoxMarginLeftUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginLeftUnit.LostFocus
        SetMargins()
    End Sub

    ''' <summary>
    ''' The top margin box commits on leaving, like the other margin boxes.
    ''' </summary>
    Private Sub BoxMarginTop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxMarginTop.LostFocus
        SetMargins()
    End Sub


    ''' <summary>
    ''' Font color picker. It uses the same named-or-hex conversion as the border buttons and writes
    ''' font_color and the color property.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ret As DialogResult
        Dim ret1 As String
        Dim dlg2 As ColorDialog = New ColorDialog
        ret = dlg2.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            If dlg2.Color.IsNamedColor Then
                ret1 = dlg2.Color.Name
            Else
                ret1 = "#" + Mid$(dlg2.Color.Name, 3)

            End If
            ' When font_color is later left, its own LostFocus handler writes the same property
            ' again from this text.
            Me.font_color.Text = ret1
            StyleAtt = SetStyleProperty(StyleAtt, "color", ret1)
        End If
    End Sub


    ''' <summary>
    ''' Background color picker, with the same conversion as the other color buttons.
    ''' </summary>
    Private Sub btnbackgroundcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbackgroundcolor.Click
        Dim ret As DialogResult
        Dim ret1 As String
        Dim dlg2 As ColorDialog = New ColorDialog
        ret = dlg2.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            If dlg2.Color.IsNamedColor Then
                ret1 = dlg2.Color.Name
            Else

                ret1 = "#" + Mid$(dlg2.Color.Name, 3)
            End If


            ' Setting the box text fires BackgroundColor_TextChanged when the text differs, and
            ' that handler writes background-color from the same text. The property is then set
            ' twice to the same value.
            Me.BackgroundColor.Text = ret1
            StyleAtt = SetStyleProperty(StyleAtt, "background-color", ret1)

        End If
    End Sub


    ''' <summary>
    ''' Picks an image through the BannerHTML form shown modally. Only an OK result changes the box
    ''' and the background-image property.
    ''' </summary>
    Private Sub btnbackgroundImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbackgroundImage.Click
        Dim ret As DialogResult
        ' My.Forms gives the default instance, so SelectedImage below is read from the same form
        ' that was just shown.
        ret = My.Forms.BannerHTML.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            Dim CP As mcMailHost = iVesSettings.getMailHost()
            ' The box holds the bare address, as loadAttributes leaves it; the style gets url().
            mcbackgroundImage.Text = My.Forms.BannerHTML.SelectedImage
            StyleAtt = SetStyleProperty(StyleAtt, "background-image", "url(" + mcbackgroundImage.Text + ")")
        End If
    End Sub

    Private Sub BackgroundColor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundColor.TextChanged

        ' Writes on each text change rather than on leaving, so a value typed character by
        ' character reaches StyleAtt at every step.
        StyleAtt = SetStyleProperty(StyleAtt, "background-color", Me.BackgroundColor.Text)

    End Sub


    Private Sub backgroundRepeat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backgroundRepeat.TextChanged

        ' The repeat, attachment, font family and text alignment lists all commit on each text
        ' change, which also covers picking an entry from the list.
        StyleAtt = SetStyleProperty(StyleAtt, "background-repeat", Me.backgroundRepeat.Text)

    End Sub

    ''' <summary>
    ''' Either box writes the whole position, horizontal then vertical.
    ''' </summary>
    Private Sub backgroundPosition_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backgroundxPosition.TextChanged, backgroundyPosition.TextChanged

        ' Trim drops the joining space when one box is empty. Left with an empty vertical box
        ' gives left, and two empty boxes give an empty value.
        StyleAtt = SetStyleProperty(StyleAtt, "background-position", Trim(Me.backgroundxPosition.Text & " " & Me.backgroundyPosition.Text))

    End Sub

    Private Sub backgroundAttachment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backgroundAttachment.SelectedIndexChanged

    End Sub

    Private Sub backgroundAttachment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backgroundAttachment.TextChanged
        ' Writes the attachment list text as it stands, on each change.
        StyleAtt = SetStyleProperty(StyleAtt, "background-attachment", Me.backgroundAttachment.Text)
    End Sub

    Private Sub mcbackgroundImage_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcbackgroundImage.LostFocus
        ' The box holds a bare address. A non-empty address is wrapped in url(), while an empty
        ' box sends String.Empty rather than url().
        Dim imgurl As String = String.Empty

        If mcbackgroundImage.Text.Length > 0 Then
            imgurl = "url(" + mcbackgroundImage.Text + ")"
        End If
        StyleAtt = SetStyleProperty(StyleAtt, "background-image", imgurl)
    End Sub
    '*****************************************Font*****************************
    Private Sub FontDropList_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontDropList.TextChanged
        ' Writes the font family list text as it stands.
        StyleAtt = SetStyleProperty(StyleAtt, "font-family", Me.FontDropList.Text)
    End Sub


    Private Sub font_size_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font_size.LostFocus
        ' GetUnit receives the number and the unit list text, and its result becomes the font-size
        ' value. The unit list is read at this moment, so a changed unit is picked up the next
        ' time this box is left.
        Dim val As String = GetUnit(font_size.Text, fontSizeUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "font-size", val)
    End Sub


    Private Sub font_size_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font_size.TextChanged
        ' The font size unit list is usable only while the size is numeric, so keyword sizes go
        ' through without a unit.
        If IsNumeric(font_size.Text) = True Then
            fontSizeUnit.Enabled = True

        Else
            fontSizeUnit.Enabled = False
        End If
    End Sub


    Private Sub font_color_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font_color.LostFocus
        ' Typed colors commit on leaving the box, with no conversion.
        StyleAtt = SetStyleProperty(StyleAtt, "color", Me.font_color.Text)
    End Sub

    Private Sub font_weight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font_weight.LostFocus
        ' Font weight, style and variant take the box text as it stands, with no unit.
        StyleAtt = SetStyleProperty(StyleAtt, "font-weight", Me.font_weight.Text)
    End Sub

    Private Sub font_style_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font_style.LostFocus
        StyleAtt = SetStyleProperty(StyleAtt, "font-style", Me.font_style.Text)
    End Sub

    Private Sub font_variant_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font_variant.LostFocus
        StyleAtt = SetStyleProperty(StyleAtt, "font-variant", Me.font_variant.Text)
    End Sub

    '******************************position************************************




    Private Sub PositionWidth_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionWidth.LostFocus
        ' Leaving the width box passes the number and unit text to GetUnit and stores the result
        ' as width. Leaving the unit list goes through setfield instead, so either path writes
        ' width.
        Dim len As String = GetUnit(PositionWidth.Text, PositionWidthUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "width", len)
    End Sub


    Private Sub PositionWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionWidth.TextChanged
        If IsNumeric(PositionWidth.Text) = True Then
            PositionWidthUnit.Enabled = True
        Else
            PositionWidthUnit.Enabled = False
        End If
    End Sub


    Private Sub PositionWidthUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionWidthUnit.LostFocus

        ' setfield receives the CSS name and both controls, so it reads the current number and
        ' unit together.
        setfield("width", PositionWidth, PositionWidthUnit)

    End Sub

    Private Sub PositionHeight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionHeight.LostFocus
        Dim val As String = GetUnit(PositionHeight.Text, PositionHeightUnit.Text)
        ' Height follows the width pattern: GetUnit when the box is left, and setfield when its
        ' unit list is left.
        StyleAtt = SetStyleProperty(StyleAtt, "height", val)
    End Sub


    Private Sub PositionHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionHeight.TextChanged
        If IsNumeric(PositionHeight.Text) = True Then
            PositionHeightUnit.Enabled = True
        Else
            PositionHeightUnit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on LostFocus, per its Handles clause.
    ''' </summary>
    Private Sub PositionHeightUnit_textChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionHeightUnit.LostFocus
        setfield("height", PositionHeight, PositionHeightUnit)
    End Sub

    Private Sub PositionLeft_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionLeft.LostFocus
        ' The left, right, top and bottom offset boxes each follow the width pattern, with their
        ' own CSS name.
        Dim val As String = GetUnit(PositionLeft.Text, PositionLeftUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "left", val)
    End Sub


    Private Sub PositionLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionLeft.TextChanged
        If IsNumeric(PositionLeft.Text) = True Then
            PositionLeftUnit.Enabled = True
        Else
            PositionLeftUnit.Enabled = False
        End If
    End Sub
    'position left

    Private Sub PositionLeftUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionLeftUnit.LostFocus
        ' Runs on LostFocus, per its Handles clause, like the other offset unit lists.
        setfield("left", PositionLeft, PositionLeftUnit)
    End Sub

    '****************************************************************************************

    Private Sub PositionRight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionRight.LostFocus
        Dim val As String = GetUnit(PositionRight.Text, PositionRightUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "right", val)
    End Sub


    Private Sub PositionRight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionRight.TextChanged
        If IsNumeric(PositionRight.Text) = True Then
            PositionRightUnit.Enabled = True
        Else
            PositionRightUnit.Enabled = False
        End If
    End Sub


    Private Sub PositionRightUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionRightUnit.LostFocus
        setfield("right", PositionRight, PositionRightUnit)

    End Sub

    '***************************************************************************
    Private Sub PositionTop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionTop.LostFocus
        Dim val As String = GetUnit(PositionTop.Text, PositionTopUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "top", val)
    End Sub


    Private Sub PositionTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionTop.TextChanged
        If IsNumeric(PositionTop.Text) = True Then
            PositionTopUnit.Enabled = True
        Else
            PositionTopUnit.Enabled = False
        End If
    End Sub


    Private Sub PositionTopUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionTopUnit.LostFocus
        setfield("top", PositionTop, PositionTopUnit)
    End Sub


    Private Sub PositionBottom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionBottom.LostFocus
        Dim val As String = GetUnit(PositionBottom.Text, PositionBottomUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "bottom", val)
    End Sub


    Private Sub PositionBottom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionBottom.TextChanged
        If IsNumeric(PositionBottom.Text) = True Then
            PositionBottomUnit.Enabled = True
        Else
            PositionBottomUnit.Enabled = False
        End If
    End Sub


    Private Sub PositionBottomUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionBottomUnit.LostFocus
        setfield("bottom", PositionBottom, PositionBottomUnit)

    End Sub

    Private Sub position_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles position.LostFocus
        ' Writes the position list text, with no unit, when the list is left.
        StyleAtt = SetStyleProperty(StyleAtt, "position", Me.position.Text)
    End Sub


    '******************************************************************************
    '===========================================================================================
    Private Sub TextAlign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAlign.TextChanged
        ' Writes the alignment on each text change.
        StyleAtt = SetStyleProperty(StyleAtt, "text-align", Me.TextAlign.Text)
    End Sub

    Private Sub textIndent_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textIndent.LostFocus
        ' Text indent follows the width pattern: GetUnit when the box is left, and setfield when
        ' its unit list is left.
        Dim val As String = GetUnit(textIndent.Text, textIndentUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "text-indent", val)
    End Sub


    Private Sub textIndent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textIndent.TextChanged
        If IsNumeric(textIndent.Text) = True Then
            textIndentUnit.Enabled = True
        Else
            textIndentUnit.Enabled = False
        End If
    End Sub


    Private Sub textIndentUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textIndentUnit.LostFocus
        ' Runs on LostFocus, per its Handles clause.
        setfield("text-indent", textIndent, textIndentUnit)
    End Sub


    '=============================================================================================
    Private Sub lineHeight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineHeight.LostFocus
        ' Line height takes a unit only when numeric, so a keyword value disables the unit list
        ' and is passed through GetUnit with it.
        Dim val As String = GetUnit(lineHeight.Text, lineHeightUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "line-height", val)
    End Sub


    Private Sub lineHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineHeight.TextChanged
        If IsNumeric(lineHeight.Text) = True Then
            lineHeightUnit.Enabled = True

        Else
            lineHeightUnit.Enabled = False
        End If
    End Sub


    Private Sub lineHeightUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineHeightUnit.LostFocus
        setfield("line-height", lineHeight, lineHeightUnit)
    End Sub

    '============================================================================================

    Private Sub VerticalAlign_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAlign.LostFocus
        Dim val As String = GetUnit(VerticalAlign.Text, VerticalAlignUnit.Text)
        ' Vertical alignment also goes through GetUnit. Keywords and numbers share one box, and
        ' the unit list is enabled only for numbers.
        StyleAtt = SetStyleProperty(StyleAtt, "vertical-align", val)
    End Sub

    Private Sub VerticalAlign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAlign.TextChanged
        If IsNumeric(VerticalAlign.Text) = True Then
            VerticalAlignUnit.Enabled = True
        Else
            VerticalAlignUnit.Enabled = False
        End If
    End Sub

    Private Sub VerticalAlignUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAlignUnit.LostFocus
        setfield("vertical-align", VerticalAlign, VerticalAlignUnit)
    End Sub
    '*******************************************************************************
    Private Sub wordspace_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wordspace.LostFocus
        ' Word spacing follows the same number-plus-unit pattern. White space, below, takes the
        ' box text with no unit.
        Dim val As String = GetUnit(wordspace.Text, wordspaceUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "word-spacing", val)
    End Sub

    Private Sub whitespace_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whitespace.LostFocus
        StyleAtt = SetStyleProperty(StyleAtt, "white-space", whitespace.Text)
    End Sub

    Private Sub wordspace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wordspace.TextChanged
        If IsNumeric(wordspace.Text) = True Then
            wordspaceUnit.Enabled = True
        Else
            wordspaceUnit.Enabled = False

        End If
    End Sub

    Private Sub wordspaceUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wordspaceUnit.LostFocus
        setfield("word-spacing", wordspace, wordspaceUnit)
    End Sub

    Private Sub letterspacing_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles letterspacing.LostFocus
        ' Letter spacing follows the same number-plus-unit pattern, with setfield used when its
        ' unit list is left.
        Dim val As String = GetUnit(letterspacing.Text, letterspacingUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "letter-spacing", val)
    End Sub

    Private Sub letterspacing_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles letterspacing.TextChanged
        If IsNumeric(letterspacing.Text) = True Then
            letterspacingUnit.Enabled = True
        Else
            letterspacingUnit.Enabled = False
        End If
    End Sub

    Private Sub letterspacingUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles letterspacingUnit.LostFocus
        setfield("letter-spacing", letterspacing, letterspacingUnit)
    End Sub

    '===========================================================================================
    '====================Decoration=============================================================
    Private Sub underline_Check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles underline_Check.CheckedChanged
        ' The check box caption is the value passed to TextDecoration along with the new checked
        ' state, so editing a caption changes the value handed over.
        TextDecoration(underline_Check.Checked, underline_Check.Text)
    End Sub

    Private Sub overline_check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles overline_check.CheckedChanged
        TextDecoration(overline_check.Checked, overline_check.Text)
    End Sub

    Private Sub line_through_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles line_through.CheckedChanged
        TextDecoration(line_through.Checked, line_through.Text)
    End Sub

    Private Sub blink_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blink.CheckedChanged
        TextDecoration(blink.Checked, blink.Text)
    End Sub


    Private Sub z_index_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles z_index.LostFocus
        ' z-index is read through GetUnit with its own unit list, in the same way as the lengths.
        Dim val As String = GetUnit(z_index.Text, z_indexUnit.Text)
        StyleAtt = SetStyleProperty(StyleAtt, "z-index", val)
    End Sub

    Private Sub z_index_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles z_index.TextChanged
        If IsNumeric(z_index.Text) = True Then
            z_indexUnit.Enabled = True
        Else
            z_indexUnit.Enabled = False
        End If
    End Sub

    Private Sub z_indexUnit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles z_indexUnit.LostFocus
        ' Runs when the z-index unit list is left, like the other unit lists.
        setfield("z-index", z_index, z_indexUnit)
    End Sub

    Private Sub visibility_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles visibility.LostFocus
        ' Visibility, display, float, cursor, clear and overflow each write their box text as it
        ' stands when the box is left.
        StyleAtt = SetStyleProperty(StyleAtt, "visibility", Me.visibility.Text)
    End Sub

    Private Sub layoutDisplay_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles layoutDisplay.LostFocus
        StyleAtt = SetStyleProperty(StyleAtt, "display", Me.layoutDisplay.Text)
    End Sub

    Private Sub float_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles float.LostFocus
        StyleAtt = SetStyleProperty(StyleAtt, "float", Me.float.Text)
    End Sub

    Private Sub cursor_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccursor.LostFocus
        ' Handles the mccursor box and writes the cursor property.
        StyleAtt = SetStyleProperty(StyleAtt, "cursor", Me.mccursor.Text)
    End Sub

    Private Sub clear_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.LostFocus
        StyleAtt = SetStyleProperty(StyleAtt, "clear", Me.clear.Text)
    End Sub

    Private Sub overflow_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles overflow.LostFocus
        StyleAtt = SetStyleProperty(StyleAtt, "overflow", Me.overflow.Text)
    End Sub

    Private Sub layoutLeft_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles layoutLeft.LostFocus

    End Sub

End Class
