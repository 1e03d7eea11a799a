' Collects the settings for an HTML img tag and turns them into markup. Loading the form fills the
' CSS class list, pre-fills an id, and creates a self-closing img tag. The browse and style
' buttons open other dialogs that fill the URL and style boxes, and the picture box previews the
' URL. On OK, the field values are copied into the tag's properties and rendered into the string
' returned by Picture.
Imports HtmlTagSet
Imports System.ComponentModel

Public Class PictureDialog
    Private _htmtag As HTMLTag
    Dim tgcon As New HtmlTagSet.TagControls
    ''' <summary>
    ''' Holds the rendered markup; it stays Nothing unless the dialog closes through Button1.
    ''' </summary>
    Dim tgname As String
    Private Sub PictureDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim styleNames As List(Of HtmlTagSet.CssStyleName) = mailallclients.GetCssClass
        For Each item As HtmlTagSet.CssStyleName In styleNames
            ' Only the first dot is removed, so ".banner" is listed as "banner".
            imgclass.Items.Add(Replace(item.Name, ".", "", 1, 1))
        Next
        ImageID.Text = mailallclients.GetIdName("Image")
        _htmtag = New HTMLTag
        _htmtag.TagName = "img"
        _htmtag.SelfClose = True

    End Sub
    Public ReadOnly Property Picture() As String
        Get
            Return tgname
        End Get
    End Property
    Public ReadOnly Property ImageTag() As HTMLTag
        Get
            Return _htmtag
        End Get
    End Property
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Properties must be updated before the tag string is built, or the markup would leave out
        ' the field values.
        _htmtag.Property = UpdateTagProperties(_htmtag.Property)
        tgname = tgcon.BuildHtmlTagString(_htmtag)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each SetTagProperty call returns the list that the next call uses, so the properties are
    ''' applied in the order shown.
    ''' </summary>
    Function UpdateTagProperties(ByVal tagprops As List(Of TagProperty)) As List(Of TagProperty)
        tagprops = tgcon.SetTagProperty(tagprops, "id", ImageID.Text)
        tagprops = tgcon.SetTagProperty(tagprops, "name", iname.Text)
        tagprops = tgcon.SetTagProperty(tagprops, "src", ImageUrl.Text)
        tagprops = tgcon.SetTagProperty(tagprops, "alt", ImageAlt.Text)
        tagprops = tgcon.SetTagProperty(tagprops, "width", imagewidth.Text)
        tagprops = tgcon.SetTagProperty(tagprops, "height", imageheight.Text)
        tagprops = tgcon.SetTagProperty(tagprops, "border", imageborder.Text)
        tagprops = tgcon.SetTagProperty(tagprops, " class", imgclass.Text)

        tagprops = tgcon.SetTagProperty(tagprops, " style", Style.Text)
        Return tagprops
    End Function
    Private Sub imageborder_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles imageborder.Validating
        ' An empty box passes; "2" passes, but "2px" cancels, which keeps focus in the box.
        If imageborder.Text.Length > 0 Then
            If Not IsNumeric(imageborder.Text) Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try

            Dim res As System.Windows.Forms.DialogResult = BannerHTML.ShowDialog()

            If res = Windows.Forms.DialogResult.OK Then
                ImageUrl.Text = BannerHTML.SelectedImage
                PictureBox1.ImageLocation = ImageUrl.Text
            End If
        Catch ex As Exception
            MsgBox("The Image Host already open!" & vbCr & "Close the panel and try again", MsgBoxStyle.OkOnly, "Insert Picture Dialog")
        End Try

    End Sub

    Private Sub btnStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStyle.Click

        ' The dialog starts with the current style text, which is replaced only when the dialog
        ' returns OK.
        Dim tmpStyle As New StyleDialog(Style.Text)

        Dim res As DialogResult = tmpStyle.ShowDialog()

        If res = Windows.Forms.DialogResult.OK Then
            Style.Text = tmpStyle.StyleString

        End If
    End Sub

    Private Sub ImageUrl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageUrl.LostFocus

        ' Refreshes the preview with a URL typed by hand as well as one chosen through browsing.
        Me.PictureBox1.ImageLocation = Me.ImageUrl.Text

    End Sub
End Class
