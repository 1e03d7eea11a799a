' Fills a style dialog from one of three inputs: a raw HTML opening tag, a plain CSS declaration
' string, or a CssStyleName whose properties are joined into declarations. The constructors only
' store the input in _TagStyle or _StyleString. The Load handler then picks the selector type from
' the name, fills the font list, extracts the declarations, splits them on ";" and passes them to
' loadAttributes, and finally renders a preview. With input the left panel is collapsed and the
' form is 390 high; without input the panel stays open at 430.
Imports HtmlTagSet
Partial Public Class StyleDialog
    Inherits System.Windows.Forms.Form

    Dim _TagStyle As String = String.Empty
    Dim _cStyleName As New CssStyleName
    Dim fndstyl As Integer = 0
    Dim tgcon As New TagControls
    Public Sub New(ByVal stylstring As String, ByVal stylname As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        If stylstring.Length > 0 Then
            ' Only text wrapped in angle brackets, such as "<div style='color:red'>", is kept as a
            ' tag; any other text is trimmed and kept as declarations.
            If stylstring.StartsWith("<") And stylstring.EndsWith(">") Then
                _TagStyle = stylstring
            Else
                _StyleString = Trim(stylstring)
            End If
        End If
        StyleName.Text = stylname
    End Sub
    Public Sub New(ByVal stylstring As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If stylstring.Length > 0 Then
            If stylstring.StartsWith("<") And stylstring.EndsWith(">") Then
                _TagStyle = stylstring
            Else
                _StyleString = Trim(stylstring)
            End If
        End If
        StyleName.Text = ""

    End Sub
    Public Sub New(ByVal stylname As CssStyleName)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _StyleString = ""
        If Not stylname Is Nothing Then
            _cStyleName = stylname
            StyleName.Text = stylname.Name

            ' Each property becomes "name: value;", so color/red and margin/0 give "color:
            ' red;margin: 0;".
            For Each Attb As TagAttribute In stylname.StyleProperty
                _StyleString = _StyleString & Attb.Name & ": " & Attb.Value & ";"
            Next
        End If

    End Sub
    Private Sub StyleDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A leading "." selects index 0, a leading "#" selects index 1, and any other name selects
        ' index 2; an empty name falls back to index 0.
        If StyleName.Text.Length > 0 Then
            If StyleName.Text.StartsWith(".") Then
                csstype.SelectedIndex = 0
            ElseIf StyleName.Text.StartsWith("#") Then
                csstype.SelectedIndex = 1
            Else
                csstype.SelectedIndex = 2

            End If
        Else
            csstype.SelectedIndex = 0
        End If
        myfonts = New FontDialog
        Dim fontfam As FontFamily
        For Each fontfam In FontFamily.Families
            FontDropList.Items.Add(fontfam.Name)
        Next
        If _TagStyle.Length > 0 Then

            SplitContainer1.Panel1Collapsed = True
            Me.Height = 390
            ' IndexOf returns -1 when there is no ">", which makes openloc 0 and cancels the
            ' dialog. Otherwise openloc is the 1-based end of the first tag, ready for Mid.
            Dim openloc As Integer = _TagStyle.IndexOf(">") + 1
            If openloc < 1 Then
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
            OpenTag = Mid(_TagStyle, 1, openloc)

            fndstyl = OpenTag.IndexOf("style=")
            If fndstyl > 0 Then
                Dim StylAtt As String = String.Empty

                If OpenTag.Contains("style='") Then
                    ' Mid is 1-based and IndexOf is 0-based, so fndstyl + 8 is the first character
                    ' after style=' and the length runs to the closing quote. For "<p
                    ' style='a:b'>", fndstyl is 3, the value starts at 0-based 10, and the quote
                    ' at 13 gives length 3, so the result is "a:b".
                    StylAtt = Mid(OpenTag, fndstyl + 8, (OpenTag.IndexOf("'", fndstyl + 7)) - (fndstyl + 7))
                End If
                If OpenTag.Contains("style=""") Then
                    StylAtt = Mid(OpenTag, fndstyl + 8, (OpenTag.IndexOf("""", fndstyl + 7)) - (fndstyl + 7))
                End If
                _StyleString = StylAtt.Trim(";")
                Dim myStyles() As String = _StyleString.Split(";")
                loadAttributes(myStyles)
            End If
        ElseIf _StyleString.Length > 0 Then
            SplitContainer1.Panel1Collapsed = True
            Me.Height = 390
            ' Line breaks and tabs are removed before splitting so that each declaration stays on
            ' one piece.
            _StyleString = Replace(_StyleString, Chr(10), "")
            _StyleString = Replace(_StyleString, vbCrLf, "")
            _StyleString = Replace(_StyleString, Chr(13), "")
            _StyleString = Replace(_StyleString, Chr(9), "")
            _StyleString = _StyleString.Trim(" ")
            _StyleString = _StyleString.Trim(";")
            Dim myStyles() As String = _StyleString.Split(";")

            For i As Integer = 0 To UBound(myStyles)
                Dim fixstyle As String = myStyles(i).Trim(Chr(10))
                myStyles(i) = fixstyle.Trim(" ")
            Next
            ' A final piece shorter than three characters cannot hold a declaration like "a:b", so
            ' it is dropped.
            If myStyles(UBound(myStyles)).Length < 3 Then ReDim Preserve myStyles(UBound(myStyles) - 1)
            loadAttributes(myStyles)
        Else
            SplitContainer1.Panel1Collapsed = False
            Me.Height = 430

        End If

        SetPreview(_StyleString)

    End Sub
    Public Sub SetPreview(ByVal txt As String)
        ' The declarations go unchanged into the double-quoted style attribute of a sample div,
        ' and the WebBrowser renders that div.
        ViewBox = "<html><head></head><body><table width=""385""><tr><td><div style=""" & txt & """>Sample Text Style</div></td></tr></table></body><html>"
        WebBrowser1.DocumentText = ViewBox
    End Sub

End Class
