' Edits an HTML anchor in a modal form. The constructor takes the selected text. On load, that
' text is either parsed as an existing anchor whose attributes fill the fields, or made the inner
' text of a new "a" tag with a generated id. On OK, the six field values are written into that
' tag's attribute list and the tag is rebuilt as a string in htmlAnchor, so the caller should read
' it only after the dialog returns OK. Cancel does not touch htmlAnchor.
Imports HtmlTagSet

Public Class LinkDialog
    Private link_text As String
    Private InpAttr() As String
    ''' <summary>
    ''' The tag being edited. Load sets it, and UpdateTagProperties and the OK handler read it, so
    ''' neither may run before Load.
    ''' </summary>
    Private htmtag As HTMLTag
    Private tgcon As New TagControls
    Private _opentag As String = String.Empty
    Private _StyleString As String = String.Empty
    Private PropString As String = String.Empty
    Private _htmlanchor As String
    Public Sub New(ByVal lnktxt As String)
        InitializeComponent()
        link_text = lnktxt
    End Sub

    Private Sub LinkDialog_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim cssls As List(Of CssStyleName) = mailallclients.GetCssClass()
        For Each css As CssStyleName In cssls
            ' Only the first "." of each class name is removed, so ".btn" is listed as "btn".
            tgclass.Items.Add(Replace(css.Name, ".", "", 1, 1))
        Next
        ' Only text that both starts with "<a" and ends with "</a>" is parsed as an anchor;
        ' anything else, including a partial tag, becomes the link text of a new tag.
        If link_text.StartsWith("<a") And link_text.EndsWith("</a>") Then
            htmtag = tgcon.loadTagProperty(link_text)
            For Each Pt As TagProperty In htmtag.Property
                ' Names are trimmed before matching. Attributes other than these six stay in the
                ' tag's list unchanged and are written back on OK.
                Select Case Trim(Pt.Name)
                    Case "class"
                        tgclass.Text = Pt.Value
                    Case "id"
                        aID.Text = Pt.Value
                    Case "href"
                        hlinkUrl.Text = Pt.Value
                    Case "target"
                        aTarget.Text = Pt.Value
                    Case "title"
                        titletext.Text = Pt.Value
                    Case "style"
                        tbStyle.Text = Pt.Value
                End Select
            Next
        Else
            htmtag = New HTMLTag
            htmtag.TagName = "a"
            htmtag.InnerText = link_text
            ' A new link gets an id from GetIdName with the "Hlink_" prefix.
            aID.Text = mailallclients.GetIdName("Hlink_")
        End If
    End Sub
    Public Property htmlAnchor() As String
        Get
            Return _htmlanchor
        End Get
        Set(ByVal value As String)
            _htmlanchor = value
        End Set
    End Property
    Public Function UpdateTagProperties() As List(Of TagProperty)
        ' The anchor's own attributes are kept, and these six are set from the form.
        Dim properties As List(Of TagProperty) = htmtag.Property
        properties = tgcon.SetTagProperty(properties, "class", tgclass.Text)
        properties = tgcon.SetTagProperty(properties, "id", aID.Text)
        properties = tgcon.SetTagProperty(properties, "href", hlinkUrl.Text)
        properties = tgcon.SetTagProperty(properties, "target", aTarget.Text)
        properties = tgcon.SetTagProperty(properties, "title", titletext.Text)
        properties = tgcon.SetTagProperty(properties, "style", tbStyle.Text)
        Return properties
    End Function
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The updated list must be stored in the tag before BuildHtmlTagString, or the rebuilt
        ' anchor would carry the old attributes.
        htmtag.Property = UpdateTagProperties()
        _htmlanchor = tgcon.BuildHtmlTagString(htmtag)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Style_Click(sender As System.Object, e As System.EventArgs) Handles Style.Click
        Dim dlgResult As DialogResult
        ' The style editor starts from the current style text, and its result replaces that text
        ' only when it closes with OK.
        Dim stDialog As StyleDialog = New StyleDialog(tbStyle.Text)
        dlgResult = stDialog.ShowDialog()
        If dlgResult = Windows.Forms.DialogResult.OK Then
            tbStyle.Text = stDialog.StyleString
        End If
    End Sub
    Private Sub aType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles aType.SelectedIndexChanged
        Dim inp As String = hlinkUrl.Text
        Dim str As String() = Nothing
        Dim href As String() = Nothing
        ' Index 0 is handled as "other". Any higher item's text is used as the scheme prefix,
        ' written before "//".
        If aType.SelectedIndex > 0 Then
            If inp.Length > 0 Then
                If inp.Contains("//") Then
                    str = inp.Split("/"c)
                    hlinkUrl.Text = aType.Text & "//"
                    If str.Length > 1 Then
                        hlinkUrl.Text &= str(1)
                    End If
                    If str.Length > 2 Then
                        hlinkUrl.Text &= String.Join("/", str, 2, str.Length - 2)
                    End If
                Else
                    ' Text without "//" is taken to have no scheme, so the prefix goes in front of
                    ' all of it.
                    hlinkUrl.Text = aType.Text & "//" & inp
                End If
            Else
                hlinkUrl.Text = aType.Text & "//"
            End If
        Else
            ' With "other" the scheme is stripped and the rest of the address is kept; text with no
            ' scheme is left as it is.
            If inp.Length > 0 Then
                href = inp.Split("/"c)
                If href.Length > 2 AndAlso inp.Contains("//") Then
                    hlinkUrl.Text = String.Join("/", href, 2, href.Length - 2)
                End If
            Else
                hlinkUrl.Text = String.Empty
            End If
        End If
    End Sub
End Class
