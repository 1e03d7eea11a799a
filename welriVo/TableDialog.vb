' The dialog collects table attributes from its controls and builds the markup for an HTML table
' with blank cells. The caller reads that markup through mTable after the dialog closes with OK.
' On load it fills the class list from mailallclients.GetCssClass, takes an id from GetIdName and
' sets the width to 100%. MakeTable writes only the attributes whose fields are not blank, then
' gives each cell an id Td_k, skipping any k that mailallclients.IdExist reports as taken.
' SetTagProperty is a separate helper that updates or appends a name="value" pair in an attribute
' array.
Imports HtmlTagSet
Public Class TableDialog

    Private _mTable As String = String.Empty
   
    Private Sub TableDialog_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Text = "<table> property"
        Dim styleNames As List(Of CssStyleName) = mailallclients.GetCssClass()
        Dim styleName As CssStyleName
        For Each styleName In styleNames
            ' Replace with start 1 and count 1 removes only the first dot, so ".a.b" becomes
            ' "a.b".
            tgclass.Items.Add(Replace(styleName.Name, ".", "", 1, 1))
        Next
        SplitContainer1.Panel1Collapsed = False
        Me.Height = 244
        FormID.Text = mailallclients.GetIdName("Table")
        tbwidth.Text = "100%"
    End Sub

    Public Property mTable As String
        Get
            Return _mTable
        End Get
        Set(value As String)
            _mTable = value
        End Set
    End Property
    Public Function SetTagProperty(stp() As String, pname As String, nvalue As String) As String()

        Dim PropExist As Boolean = False

        ' A first element of Nothing is taken to mean there are no attributes yet, so a
        ' one-element array holding the new pair is returned.
        If Not stp(0) Is Nothing Then
            Dim i As Integer
            Dim word() As String

            For i = 0 To UBound(stp)
                ' Only the text before the first "=" is compared; on the first match the whole
                ' entry is rewritten as pname="nvalue".
                word = stp(i).Split("="c)
                If word(0) = pname Then
                    word(1) = ("""" & nvalue & """")
                    stp(i) = (pname & "=" & """" & nvalue & """")
                    PropExist = True

                    Exit For
                End If
            Next
            If PropExist = False Then
                ' When no entry matched, the array grows by one and the pair goes at the new last
                ' index, so two entries become three with the new one at index 2.
                ReDim Preserve stp(UBound(stp) + 1)
                stp.SetValue(pname & "=" + """" + nvalue + """", UBound(stp))
            End If
        Else
            stp = New String(0) {}
            stp.SetValue(pname & "=" + """" + nvalue + """", UBound(stp))
        End If
        Return stp
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The markup is built before closing so that mTable already holds it when the caller sees
        ' OK.
        _mTable = MakeTable()
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub
    Public Function MakeTable() As String
        Dim table As String = vbCr & "<table"
        If FormID.Text.Trim.Length > 0 Then table &= (" id=" & """" & FormID.Text & """" & " ")
        If tgclass.Text.Trim.Length > 0 Then table &= (" class=" & """" & tgclass.Text & """" & " ")
        If cellpad.Text.Trim.Length > 0 Then table &= (" cellpadding=" & """" & cellpad.Text & """" & " ")
        If cellspace.Text.Trim.Length > 0 Then table &= (" cellspacing=" & """" & cellspace.Text & """" & " ")
        If tbborder.Text.Trim.Length > 0 Then table &= (" border=" & """" & tbborder.Text & """" & " ")
        If tbwidth.Text.Trim.Length > 0 Then table &= (" width=" & """" & tbwidth.Text & """" & " ")
        If tbheight.Text.Trim.Length > 0 Then table &= (" height=" & """" & tbheight.Text & """" & " ")
        If tgbgcolor.Text.Trim.Length > 0 Then table &= (" bgcolor=" & """" & tgbgcolor.Text & """" & " ")
        If tbStyle.Text.Trim.Length > 0 Then table &= (" style=" & """" & tbStyle.Text & """" & " ")
        table &= ">" & vbCrLf
        Dim k As Integer
        Dim ID As String = mailallclients.GetIdName("Td_")
        ' The counter starts at the numeric part of the id from GetIdName, so "Td_7" gives 7.
        k = CInt(ID.Replace("Td_", ""))
        ' There is one row per unit of tbrows.Value and one cell per column parsed from
        ' tbcolomns.Text, so 2 rows and 3 columns give six cells.
        For i As Decimal = 1 To tbrows.Value
            table &= ("    <tr>" & vbCr)
            For j As Integer = 1 To CInt(tbcolomns.Text)
                Dim fresh As Boolean = False
                ' The loop moves k past ids already in use, and k is raised again after each cell.
                ' Starting at 7 with Td_8 taken gives Td_7, Td_9, Td_10.
                Do
                    fresh = mailallclients.IdExist("Td_" & CStr(k))
                    If fresh Then k += 1
                Loop Until fresh = False
                table &= ("        <td id=" & """" & "Td_" & CStr(k) & """" & ">&nbsp;</td>" & vbCr)
                k += 1
            Next
            table &= ("    </tr>" & vbCr)
        Next
        table &= "</table>" & vbCr

        Return table
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' On Cancel, _mTable keeps whatever value it had before.
        Me.DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbgcolor.Click
        ColorDialog1.AllowFullOpen = True
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            Dim s As String
            If ColorDialog1.Color.IsNamedColor Then
                s = ColorDialog1.Color.Name
            Else
                ' For a color without a name, Color.Name is its eight-digit ARGB hex, and dropping
                ' the alpha digits turns "ff1a2b3c" into "#1a2b3c".
                s = (("#") & Mid(ColorDialog1.Color.Name, 3))
            End If
            tgbgcolor.Text = s

        End If
    End Sub


    Private Sub Style_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Style.Click
        Dim result As DialogResult
        ' The style dialog starts from the current style text, and only OK replaces it.
        Dim sd As New StyleDialog(tbStyle.Text)
        result = sd.ShowDialog()
        If result = DialogResult.OK Then
            tbStyle.Text = sd.StyleString
        End If
    End Sub

   
End Class
