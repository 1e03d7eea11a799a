' Shows an HTML tag's properties as name/value rows in a grid inside a dialog, lets the user edit
' them, and on OK rebuilds the tag and its HTML string. The tag comes either as an HTMLTag object
' or as a string that TagControls parses. PopulatePropertyGrid fills the grid, and F4 or a
' double-click on a value cell opens a helper dialog for certain properties. SaveProperty writes
' the grid back into the same _Htag and builds _TagString, which callers read through TagString
' and Htag after the dialog returns OK.
Imports HtmlTagSet

Public Class PropertySheet
    ''' <summary>
    ''' One TagControls instance handles parsing the input string, listing the property names for a
    ''' tag name, and building the output string.
    ''' </summary>
    Dim tgcon As New TagControls
    Dim _Htag As HTMLTag
    Dim _TagString As String
    Dim TagPropertyChanged As Boolean

    Sub New(ByVal htmtag As HTMLTag)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Htag = htmtag
        ' The grid is filled from the tag that was passed in, so any edits made later change this
        ' same object.
        PopulatePropertyGrid(_Htag)
    End Sub

    Sub New(ByVal tagstring As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Htag = tgcon.loadTagProperty(tagstring)
        ' The string is parsed into an HTMLTag before the grid is filled, so both constructors
        ' leave _Htag set.
        PopulatePropertyGrid(_Htag)

    End Sub

    Private Sub PropertySheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Rows follow the property names that TagControls lists for the tag name, not the tag's own
    ''' properties. A property missing from that list gets no row, and SaveProperty rebuilds the
    ''' list from rows alone, so such a property is dropped on save.
    ''' </summary>
    Public Sub PopulatePropertyGrid(ByVal htmtag As HTMLTag)
        ' Clearing first keeps a second call from duplicating rows.
        iPropertyGrid.Rows.Clear()
        Me.Text = "<" & htmtag.TagName & "> Property Sheet"
        Dim TgpList As String() = tgcon.HtmlTagPropertyString(htmtag.TagName)

        For Each tgp As String In TgpList
            Dim val As String = ""
            ' The first property with a matching name supplies the value. If none matches, the row
            ' shows an empty value.
            For Each tgproperty As TagProperty In htmtag.Property
                If tgproperty.Name = tgp Then
                    val = tgproperty.Value
                    Exit For
                End If
            Next

            ' class, align and valign get drop-down cells and target gets an explicit text cell.
            ' All other names use the column's default cell.
            Select Case tgp

                Case "class"
                    Dim ct As New DataGridViewComboBoxCell
                    Dim styles As List(Of CssStyleName) = mailallclients.GetCssClass()
                    ' The blank item gives a way to clear the value. SaveProperty skips
                    ' whitespace-only values, so choosing it removes the attribute.
                    ct.Items.Add(" ")
                    For Each style As CssStyleName In styles
                        ' Leading and trailing dots are stripped, so a CSS name ".header" is
                        ' offered as "header".
                        ct.Items.Add(style.Name.Trim("."c))
                    Next
                    ' A value that is not one of the listed names, such as several classes, is
                    ' listed too, so that the cell can show it.
                    If val <> "" AndAlso Not ct.Items.Contains(val) Then ct.Items.Add(val)
                    ct.Value = val
                    ' Rows.Add(1) adds one empty row and returns its index, and then the value
                    ' cell is replaced with the prepared cell.
                    Dim rid = iPropertyGrid.Rows.Add(1)
                    iPropertyGrid.Rows(rid).Cells(0).Value = tgp
                    iPropertyGrid.Rows(rid).Cells(1) = ct
                Case "align"
                    Dim ct As New DataGridViewComboBoxCell
                    ct.Items.Add(" ")
                    For Each av As String In New String() {"left", "center", "justify", "right"}
                        ct.Items.Add(av)
                    Next
                    ct.Value = val
                    Dim rid = iPropertyGrid.Rows.Add(1)
                    iPropertyGrid.Rows(rid).Cells(0).Value = tgp
                    iPropertyGrid.Rows(rid).Cells(1) = ct

                Case "valign"
                    Dim ct As New DataGridViewComboBoxCell
                    ct.Items.Add(" ")
                    For Each av As String In New String() {"top", "middle", "bottom"}
                        ct.Items.Add(av)
                    Next
                    ct.Value = val
                    Dim rid = iPropertyGrid.Rows.Add(1)
                    iPropertyGrid.Rows(rid).Cells(0).Value = tgp
                    iPropertyGrid.Rows(rid).Cells(1) = ct

                Case "target"
                    Dim ct As New DataGridViewTextBoxCell
                    ct.Value = val
                    Dim rid = iPropertyGrid.Rows.Add(1)
                    iPropertyGrid.Rows(rid).Cells(0).Value = tgp
                    iPropertyGrid.Rows(rid).Cells(1) = ct

                Case Else ' Property text box
                    ' Passing two values fills the name and value columns of a new row directly.
                    iPropertyGrid.Rows.Add(tgp, val)
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Rows whose value is Nothing or only whitespace are skipped, and the tag's property list is
    ''' replaced entirely. For example, rows align=" " and width="100" save only width.
    ''' </summary>
    Public Sub SaveProperty()
        Dim tprop As New List(Of TagProperty)
        For Each row As DataGridViewRow In iPropertyGrid.Rows
            If row.Cells(1).Value IsNot Nothing AndAlso Not row.Cells(1).Value.ToString.Trim = "" Then
                Dim prop As New TagProperty
                prop.Name = row.Cells(0).Value
                ' The value is stored untrimmed. Only the blank check trims it.
                prop.Value = row.Cells(1).Value
                tprop.Add(prop)
            End If
        Next
        _Htag.Property = tprop
        ' The string is built from the tag updated just above, so it reflects the saved rows.
        _TagString = tgcon.BuildHtmlTagString(Htag)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saving runs before DialogResult is set, so TagString is ready when ShowDialog returns to
        ' the caller.
        SaveProperty()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Cancel skips SaveProperty, so _TagString keeps whatever it held before, which is Nothing
        ' if nothing was ever saved.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' F4 acts on the first selected cell and only in the value column. It picks a helper dialog by
    ''' the name in that row's first cell.
    ''' </summary>
    Private Sub iPropertyGrid_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles iPropertyGrid.PreviewKeyDown
        If e.KeyValue = Keys.F4 Then
            Dim grid As DataGridView = TryCast(sender, DataGridView)
            If grid.SelectedCells.Count > 0 Then
                Dim cell As DataGridViewCell = grid.SelectedCells(0)
                If cell.ColumnIndex = 1 Then
                    If grid.Rows(cell.RowIndex).Cells(0).Value.ToString = "style" Then
                        Dim Dialog As StyleDialog = New StyleDialog(cell.Value.ToString)
                        Dim result As DialogResult = Dialog.ShowDialog()
                        If result = Windows.Forms.DialogResult.OK Then
                            grid.Rows(cell.RowIndex).Cells(1).Value = Dialog.StyleString
                            TagPropertyChanged = True
                        End If

                    ElseIf grid.Rows(cell.RowIndex).Cells(0).Value.ToString = "href" Then
                        Dim Dialog As LinkDialog = New LinkDialog(cell.Value.ToString)
                        Dim result As DialogResult = Dialog.ShowDialog()
                        If result = Windows.Forms.DialogResult.OK Then
                            grid.Rows(cell.RowIndex).Cells(1).Value = Dialog.htmlAnchor
                            TagPropertyChanged = True
                        End If

                    ElseIf grid.Rows(cell.RowIndex).Cells(0).Value.ToString = "bgcolor" Then
                        ColorDialog1.AllowFullOpen = True
                        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Dim val As String
                            If ColorDialog1.Color.IsNamedColor Then
                                ' A known colour keeps its name, such as "Red".
                                val = ColorDialog1.Color.Name
                            Else
                                ' For an unnamed colour, Color.Name is eight hex digits of ARGB,
                                ' for example "ff1a2b3c". Dropping the two alpha digits gives
                                ' "#1a2b3c".
                                val = "#" & Mid(ColorDialog1.Color.Name, 3)
                            End If
                            grid.Rows(cell.RowIndex).Cells(1).Value = val
                            TagPropertyChanged = True
                        End If
                    End If
                End If
            End If

        End If
    End Sub

    Private Sub iPropertyGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles iPropertyGrid.CellDoubleClick
        ' A row index of -1 is the header, so only value cells in data rows react.
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            Dim grid As DataGridView = TryCast(sender, DataGridView)
            If grid Is Nothing Then Return
            Dim currentrow As DataGridViewRow = grid.Rows(e.RowIndex)
            Select Case currentrow.Cells(0).Value
                Case "style"
                    Dim Dialog As StyleDialog = New StyleDialog(currentrow.Cells(1).Value.ToString)
                    Dim result As DialogResult = Dialog.ShowDialog()
                    If result = Windows.Forms.DialogResult.OK Then
                        grid.SelectedCells(0).Value = Dialog.StyleString
                        TagPropertyChanged = True
                    End If
                Case "src"
                    ' Selecting an image writes BannerHTML.SelectedImage into the first selected
                    ' cell.
                    Dim iresult As DialogResult = BannerHTML.ShowDialog()
                    If iresult = Windows.Forms.DialogResult.OK Then
                        grid.SelectedCells(0).Value = BannerHTML.SelectedImage
                    End If
                Case "href"
                    Dim Dialog As LinkDialog = New LinkDialog(grid.SelectedCells(0).Value)
                    Dim result As DialogResult = Dialog.ShowDialog()
                    If result = Windows.Forms.DialogResult.OK Then
                        grid.SelectedCells(0).Value = Dialog.htmlAnchor
                        TagPropertyChanged = True
                    End If
                Case "bgcolor"
                    ColorDialog1.AllowFullOpen = True
                    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim val As String
                        If ColorDialog1.Color.IsNamedColor Then
                            val = ColorDialog1.Color.Name
                        Else
                            val = "#" & Mid(ColorDialog1.Color.Name, 3)
                        End If
                        grid.SelectedCells(0).Value = val
                        TagPropertyChanged = True
                    End If
            End Select
        End If
    End Sub

    Public ReadOnly Property TagString() As String
        Get
            ' Stays Nothing until SaveProperty has run.
            Return _TagString
        End Get
    End Property


    Public ReadOnly Property Htag() As HTMLTag
        Get
            ' Returns the same object that SaveProperty updates, not a copy.
            Return _Htag
        End Get

    End Property
  
End Class
