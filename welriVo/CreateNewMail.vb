Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Drawing2D
''' <summary>
''' Dialog that lists the .htm templates under Templates\ and returns the chosen file's full path
''' through TempFile when it closes with OK.
''' </summary>
Public Class CreateNewMail
    Private _TempFile As String

    Private Sub CreateNewMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The name box is filled only by list selection, and the OK and Preview paths are built
        ' from it.
        TmplName.Enabled = False

        Dim iSize As New Size(32, 32)
        ' Create ImageList for ListView
        Dim imgLst As New ImageList
        imgLst.Images.Add(My.Resources.blueprint)
        imgLst.Images.Add(My.Resources.blog)
        imgLst.Images.Add(My.Resources.Folder_Closed)
        imgLst.ImageSize = iSize
        ListView1.LargeImageList = imgLst
        ListView1.View = View.LargeIcon

        Dim myImageList As New ImageList()
        With myImageList
            .Images.Add(My.Resources.view_list_with_thumbnail)
            .Images.Add(My.Resources.folder_classic)
            .Images.Add(My.Resources.folder_classic_opened_stuffed)
        End With
        'Attach the image list to the TreeView control.
        TreeView1.ImageList = myImageList

        PopulateTree()
    End Sub

    Sub PopulateTree()
        TreeView1.Nodes.Clear()
        ' Retrieve all the subfolders in the Templates folder.
        Dim dirNames As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories("Templates\", FileIO.SearchOption.SearchTopLevelOnly)
        ' Populate the TreeView with the subfolder names.                
        Dim dirNode, rootNode, newNode As TreeNode
        rootNode = New TreeNode("Templates", 0, 0)
        ' The tree has three levels: 0 is Templates, 1 is Local (showing every folder's templates
        ' together), and 2 is one subfolder. The handlers below branch on these levels.
        dirNode = New TreeNode("Local", 1, 1)
        Dim currentDir As String
        For Each currentDir In dirNames
            ' Image 1 is shown normally and image 2 when the folder is selected, giving a closed
            ' and an opened folder icon.
            newNode = New TreeNode(My.Computer.FileSystem.GetDirectoryInfo(currentDir).Name, 1, 2)
            dirNode.Nodes.Add(newNode)
        Next
        dirNode.Expand()
        rootNode.Nodes.Add(dirNode)
        rootNode.Expand()
        TreeView1.Nodes.Add(rootNode)
    End Sub

    Sub TemplatesListView(ByVal stype As TreeNode)
        Dim Root As String = Application.StartupPath & "\Templates\" & stype.Text & "\"
        ListView1.Items.Clear()
        Try
            Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Root, FileIO.SearchOption.SearchTopLevelOnly, "*.htm")
            Dim imageIndex As Integer = 0
            ' The first folder in the tree gets image 0 and all others get image 1. The level-1
            ' listing uses the same rule.
            If stype.Index > 0 Then imageIndex = 1
            ' Create a group for the templates folder.
            Dim lstViewGroup = New ListViewGroup(stype.Text & " Templates Folder")
            ' Mono lays each item out by its group as it is added, so the group is in the list first.
            ListView1.Groups.Add(lstViewGroup)
            For Each Curr_File As String In files
                Dim lstViewItem As New ListViewItem(IO.Path.GetFileNameWithoutExtension(Curr_File), imageIndex)
                ' At level 2 the second column holds the file name with its extension. At level 1
                ' it holds the folder name instead, so code that reads SubItems(1) must check the
                ' tree level first.
                lstViewItem.SubItems.Add(IO.Path.GetFileName(Curr_File))
                lstViewGroup.Items.Add(lstViewItem)
                ' Add the item to the list.
                ListView1.Items.Add(lstViewItem)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This stays Nothing unless SelectFile ran, so callers should read it only after a
    ''' DialogResult of OK.
    ''' </summary>
    Public ReadOnly Property TempFile() As String
        Get
            Return _TempFile
        End Get
    End Property

    ''' <summary>
    ''' This acts only when a single folder (level 2) is selected, because the path is built from
    ''' the tree node's text.
    ''' </summary>
    Public Sub SelectTemplate(ByVal tmpl As String)
        If TreeView1.SelectedNode.Level = 2 Then
            TmplName.Text = tmpl
            Dim tPath As String = Application.StartupPath & "\Templates\" & TreeView1.SelectedNode.Text & "\"
            Me.WebBrowser1.DocumentText = File.ReadAllText(tPath & Me.TmplName.Text)
            Me.Button1.Enabled = True
            Me.OK_Button.Enabled = True

        End If
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If TmplName.Text = String.Empty Then Return
        SelectFile()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TmplName.Text = String.Empty Then Return
        Dim tPath As String = Application.StartupPath & "\Templates\"
        If TreeView1.SelectedNode.Level = 2 Then
            tPath = tPath & TreeView1.SelectedNode.Text & "\" & TmplName.Text
            Process.Start("IExplore.exe", New Uri(tPath).LocalPath)
        ElseIf (TreeView1.SelectedNode.Level = 1) AndAlso (ListView1.SelectedIndices.Count > 0) Then
            tPath = tPath & ListView1.SelectedItems(0).SubItems(1).Text & "\" & TmplName.Text
            Process.Start("IExplore.exe", New Uri(tPath).LocalPath)
        End If
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        SelectFile()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        ' Shown again, the dialog makes its list anew before its tree has a selected folder.
        If ListView1.SelectedIndices.Count > 0 AndAlso TreeView1.SelectedNode IsNot Nothing Then
            If TreeView1.SelectedNode.Level = 2 Then
                Dim value As String = ListView1.SelectedItems(0).SubItems(1).Text
                SelectTemplate(value)
            ElseIf TreeView1.SelectedNode.Level = 1 Then
                ' At level 1 the second column is the folder, so the file name is rebuilt from the
                ' display text plus ".htm".
                TmplName.Text = ListView1.SelectedItems(0).Text & ".htm"
                WebBrowser1.DocumentText = File.ReadAllText("Templates\" & ListView1.SelectedItems(0).SubItems(1).Text & "\" & Me.TmplName.Text)
                Me.Button1.Enabled = True
                Me.OK_Button.Enabled = True
            End If
        Else
            WebBrowser1.DocumentText = String.Empty
            Me.Button1.Enabled = False
        End If
    End Sub

    Private Sub ZoomWebBrowser()
        ' Scales the page down for the thumbnail. For example, a 600-pixel-wide template renders
        ' about 138 pixels wide, inside the 161-pixel preview.
        Dim zoomPercent As String = "23%"
        ' Appending keeps any body style already in the template. The zoom is applied after every
        ' load, including the empty document.
        WebBrowser1.Document.Body.Style &= ";zoom:" & zoomPercent
    End Sub


    ''' <summary>
    ''' Setting DocumentText starts a navigation, which shows the spinner. It is hidden again here
    ''' once the page is loaded.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ZoomWebBrowser()
        PictureBox1.Visible = False
        Label1.Visible = False
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Resets the selection so OK and Preview cannot act on a template from the previously
        ' selected folder.
        Me.Button1.Enabled = False
        Me.OK_Button.Enabled = False
        TmplName.Text = String.Empty
        WebBrowser1.DocumentText = String.Empty
        If e.Node.Level = 1 Then
            ListView1.Items.Clear()
            For Each item As TreeNode In e.Node.Nodes
                Dim lstViewGroup = New ListViewGroup(item.Text & " Templates Folder")
                ListView1.Groups.Add(lstViewGroup)
                Dim imageIndex As Integer = 1
                If item.Index = 0 Then imageIndex = 0

                For Each Curr_File As String In My.Computer.FileSystem.GetFiles("Templates\" & item.Text & "\", FileIO.SearchOption.SearchTopLevelOnly, "*.htm")
                    ' Create an item for the template.
                    Dim lstViewItem As New ListViewItem(IO.Path.GetFileNameWithoutExtension(Curr_File), imageIndex)
                    ' The folder name is stored here so the path can be rebuilt when several
                    ' folders share one list.
                    lstViewItem.SubItems.Add(item.Text)
                    lstViewGroup.Items.Add(lstViewItem)
                    ' Add the item to the list.
                    ListView1.Items.Add(lstViewItem)
                Next
            Next
        ElseIf e.Node.Level = 2 Then
            TemplatesListView(e.Node)
        Else
            ListView1.Items.Clear()
        End If
    End Sub

    Private Sub WebBrowser1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        PictureBox1.Visible = True
        Label1.Visible = True
    End Sub
    Sub SelectFile()
        Dim tPath As String = Application.StartupPath & "\Templates\"
        If TreeView1.SelectedNode Is Nothing = False Then
            ' The loop only requires at least one selected item. It uses the first one and then
            ' closes the dialog.
            For Each item As ListViewItem In ListView1.SelectedItems
                If TreeView1.SelectedNode.Level = 2 Then
                    tPath = tPath & TreeView1.SelectedNode.Text & "\"
                ElseIf TreeView1.SelectedNode.Level = 1 Then
                    tPath = tPath & ListView1.SelectedItems(0).SubItems(1).Text & "\"
                Else
                    Return
                End If
                _TempFile = tPath & TmplName.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit For
            Next
        End If
    End Sub

    Private Sub SelectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectToolStripMenuItem.Click
        SelectFile()
    End Sub

    Private Sub HTMLMailViewerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HTMLMailViewerToolStripMenuItem.Click
        If ListView1.SelectedIndices.Count > 0 Then
            If TreeView1.SelectedNode.Level = 2 Then
                Dim uri As Uri = New Uri(Application.StartupPath & "\Templates\" & TreeView1.SelectedNode.Text & "\" & ListView1.SelectedItems(0).SubItems(1).Text)
                Process.Start("iVesHTMLViewer.exe", uri.AbsoluteUri)
            ElseIf TreeView1.SelectedNode.Level = 1 Then
                Dim uri As Uri = New Uri(Application.StartupPath & "\Templates\" & Me.ListView1.SelectedItems(0).SubItems(1).Text & "\" & Me.ListView1.SelectedItems(0).Text & ".htm")
                Dim Url As String = uri.AbsoluteUri
                Call System.Diagnostics.Process.Start("iVesHTMLViewer.exe", Url)
            End If
        End If
    End Sub

    Private Sub InternetExplorerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternetExplorerToolStripMenuItem.Click
        If ListView1.SelectedIndices.Count > 0 Then
            If TreeView1.SelectedNode.Level = 2 Then
                Call System.Diagnostics.Process.Start("IExplore.exe", New Uri(String.Concat(Application.StartupPath, "\Templates\", TreeView1.SelectedNode.Text, "\", ListView1.SelectedItems(0).SubItems(1).Text)).LocalPath)
            ElseIf TreeView1.SelectedNode.Level = 1 Then
                Call System.Diagnostics.Process.Start("IExplore.exe", New Uri(String.Concat(Application.StartupPath, "\Templates\", Me.ListView1.SelectedItems(0).SubItems(1).Text, "\", Me.ListView1.SelectedItems(0).Text, ".htm")).LocalPath)
            End If
        End If
    End Sub

    Private Sub DefaultBrowserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultBrowserToolStripMenuItem.Click
        If ListView1.SelectedIndices.Count > 0 Then
            If TreeView1.SelectedNode.Level = 2 Then
                ' Starting a file path opens it with the program associated with .htm files.
                Call System.Diagnostics.Process.Start(String.Concat(Application.StartupPath, "\Templates\", TreeView1.SelectedNode.Text, "\", ListView1.SelectedItems(0).SubItems(1).Text))
            ElseIf TreeView1.SelectedNode.Level = 1 Then
                Call System.Diagnostics.Process.Start(String.Concat(Application.StartupPath, "\Templates\", Me.ListView1.SelectedItems(0).SubItems(1).Text, "\", Me.ListView1.SelectedItems(0).Text, ".htm"))
            End If
        End If
    End Sub
End Class
