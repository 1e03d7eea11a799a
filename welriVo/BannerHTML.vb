' Lets the user manage the image files in the mail host's FTP folder and pick one of them,
' returning its web URL through SelectedImage with DialogResult OK. On load, the form reads the
' mail host settings, lists the FTP folder, and fills ListView1 with one item per file name, each
' carrying the name's public URL. Upload, drag-drop, delete and rename each call the FTP server
' and then rebuild the list with PopListView(ImageHostFolder()). Every outcome is reported as
' coloured text in StatusText through StatMsg. Closing the form always brings up mailallclients
' again.
Imports System.IO
Imports System.Net


Public Class BannerHTML
    Private mhst As iVesCnfg.mcMailHost = iVesCnfg.iVesSettings.getMailHost
    ''' <summary>
    ''' Replaced in BannerHTML_Load, so every FTP and URL call made after loading uses the settings
    ''' read at load time.
    ''' </summary>
    Private mailhost As New iVesCnfg.mcMailHost()

    Private Sub BannerHTML_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mailallclients.Show()
    End Sub

    Private Sub BannerHTML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mailhost = iVesCnfg.iVesSettings.getMailHost

        Dim imglst As List(Of String)
        Dim myImageList As New ImageList()
        ' The picture icon is index 0 and the folder icon is index 1; PopListView gives every
        ' entry index 0.
        myImageList.Images.Add(My.Resources.picture)
        myImageList.Images.Add(My.Resources.folder)
        myImageList.ImageSize = New Size(32, 32)
        ListView1.LargeImageList = myImageList
        ListView1.View = View.LargeIcon
        Label1.Text = String.Empty
        imglst = ImageHostFolder()
        PopListView(imglst)
    End Sub

    ''' <summary>
    ''' Column 0 holds the bare file name, used for FTP delete, rename and download; SubItems(1)
    ''' holds the URL that selection and preview read. The URL is ImageUrl plus the name with no
    ''' separator added, so ImageUrl must already end where a file name can follow.
    ''' </summary>
    Sub PopListView(ByVal imglst As List(Of String))
        ListView1.Items.Clear()
        Dim thumb As String
        For Each thumb In imglst
            Dim litem = New ListViewItem(thumb, 0)
            litem.SubItems.Add(mailhost.ImageUrl + thumb)
            ListView1.Items.Add(litem)
        Next
    End Sub

    ''' <summary>
    ''' Sends NLST and returns the names in listing order. If the request cannot be built or the
    ''' server call throws, the error goes to StatusText and whatever was read so far is returned,
    ''' which may be an empty list.
    ''' </summary>
    Function ImageHostFolder() As List(Of String)
        Dim reqFTP As FtpWebRequest
        Dim folderlist As New List(Of String)
        reqFTP = ftprequest(mailhost.FtpClient.FtpUri)
        If reqFTP IsNot Nothing Then

            reqFTP.Method = WebRequestMethods.Ftp.ListDirectory
            reqFTP.Credentials = New NetworkCredential(mailhost.FtpClient.UserName, mailhost.FtpClient.Password)
            reqFTP.UsePassive = True
            reqFTP.KeepAlive = True
            Dim response As FtpWebResponse
            Try
                response = DirectCast(reqFTP.GetResponse, FtpWebResponse)
                StatMsg(response.WelcomeMessage + Environment.NewLine, Color.Green)
                Dim responseStream As Stream = response.GetResponseStream
                Dim reader As New StreamReader(responseStream)
                ' ReadLine returns Nothing at the end of the stream, which ends the loop. Each line
                ' is one name from the listing.
                Dim line As String = reader.ReadLine
                While line IsNot Nothing
                    folderlist.Add(line)
                    line = reader.ReadLine
                End While
                StatMsg(response.StatusDescription + Environment.NewLine, Color.Blue)
                reader.Close()
                response.Close()

            Catch ex As Exception
                StatMsg(ex.Message, Color.Red)

            End Try
        End If
        Return folderlist
    End Function

    ''' <summary>
    ''' The target URI is the folder's AbsoluteUri with the local file's bare name appended, so an
    ''' existing server file of that name is the one written to. The button is disabled while the
    ''' transfer runs and re-enabled on every exit path, including the early Return below.
    ''' </summary>
    Sub UploadFile(ByVal filepath As String)
        btnUpload.Enabled = False
        Try
            Dim BufferSize As Integer
            ' An empty or invalid path throws here and lands in the outer Catch as an "ERROR:"
            ' message.
            Dim filename As New FileInfo(filepath)
            Dim filedir As String = filename.Name.ToString
            Dim str As String = "Uploading " + filedir + Environment.NewLine
            StatMsg(str, Color.Black)
            Dim reqFTP As FtpWebRequest
            Try
                reqFTP = DirectCast(WebRequest.Create(mailhost.FtpClient.FtpUri.AbsoluteUri + filedir), FtpWebRequest)
            Catch ex As Exception
                StatMsg("Cannot connect to: " + mailhost.FtpClient.FtpUri.AbsoluteUri + filedir + Environment.NewLine, Color.Red)
                btnUpload.Enabled = True
                Return
            End Try

            reqFTP.Credentials = New NetworkCredential(mailhost.FtpClient.UserName, mailhost.FtpClient.Password)
            reqFTP.Method = WebRequestMethods.Ftp.UploadFile
            Dim FileStream As FileStream = filename.OpenRead()
            BufferSize = 2048
            ' In VB this declares an upper bound, so the array holds 2049 bytes; each Read asks
            ' for at most 2048 of them.
            Dim Buffer(BufferSize) As Byte
            Dim ContentLen As Integer
            Dim RequestStream As Stream = reqFTP.GetRequestStream()
            Dim response As FtpWebResponse
            ContentLen = FileStream.Read(Buffer, 0, BufferSize)
            ' Read returns 0 only at end of file. Each pass writes exactly the count just read, so
            ' a short final block is not padded.
            Do While (ContentLen <> 0)
                RequestStream.Write(Buffer, 0, ContentLen)
                ContentLen = FileStream.Read(Buffer, 0, BufferSize)
            Loop
            ' The request stream must be closed before GetResponse, or the server never sees the
            ' end of the upload.
            RequestStream.Close()

            response = DirectCast(reqFTP.GetResponse, FtpWebResponse)
            StatMsg(response.StatusDescription + Environment.NewLine, Color.Blue)
            FileStream.Close()
            reqFTP = Nothing

            StatMsg("File Uploading SuccessFull..." + Environment.NewLine, Color.Black)
        Catch ex As Exception
            StatMsg("ERROR: " + ex.Message.ToString() + Environment.NewLine, Color.Red)
        End Try
        btnUpload.Enabled = True
    End Sub

    ''' <summary>
    ''' Nothing happens if the save dialog is cancelled. Otherwise the whole file is downloaded into
    ''' memory first, so the local file is only created once the download has succeeded.
    ''' </summary>
    Sub DownLoadFileFTP(ByVal filename As String)
        Dim sfd As SaveFileDialog = New SaveFileDialog()
        sfd.Filter = "Image  files (*.jpg *.bmp *.gif *.png)|*.jpg;*.bmp;*.gif;*.png|all files (*.*)|*.*"
        sfd.FileName = filename
        Dim dr As DialogResult = sfd.ShowDialog()
        If (dr = DialogResult.OK) Then
            Dim fs As System.IO.FileStream
            Dim arrBLOB() As Byte
            Dim ftpstrm As New System.Net.WebClient()
            ftpstrm.Credentials = New NetworkCredential(mailhost.FtpClient.UserName, mailhost.FtpClient.Password)
            Try
                arrBLOB = ftpstrm.DownloadData(mailhost.FtpClient.FtpUri.AbsoluteUri + filename)
                fs = System.IO.File.Create(sfd.FileName)
                Try
                    fs.Write(arrBLOB, 0, arrBLOB.Length)
                Finally
                    fs.Close()
                End Try
                StatMsg("Download Complete" + Environment.NewLine, Color.Black)
            Catch ex As Exception
                StatMsg(ex.Message + Environment.NewLine, Color.Red)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The list is refetched only after a successful delete, so a failed delete leaves the
    ''' displayed list as it was.
    ''' </summary>
    Sub DeleteFile(ByVal filename As String)
        Dim reqFTP As FtpWebRequest
        Dim delbjt As Uri = New Uri(mailhost.FtpClient.FtpUri.AbsoluteUri + filename)
        StatMsg("Deleting File " + filename + Environment.NewLine, Color.Black)
        reqFTP = ftprequest(delbjt)
        If reqFTP IsNot Nothing Then
            reqFTP.Credentials = New NetworkCredential(mailhost.FtpClient.UserName, mailhost.FtpClient.Password)
            reqFTP.Method = WebRequestMethods.Ftp.DeleteFile
            Try
                Dim response As FtpWebResponse
                response = DirectCast(reqFTP.GetResponse, FtpWebResponse)
                StatMsg(response.StatusDescription + Environment.NewLine, Color.Blue)
                response.Close()
                PopListView(ImageHostFolder())
            Catch ex As Exception
                StatMsg(ex.Message + Environment.NewLine, Color.Red)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The result is used as "cancel the edit": fail becomes True when the reply code is not 250
    ''' (FileActionOK) or the call throws. RenameTo is given the new name as typed, so the server
    ''' resolves it relative to the folder.
    ''' </summary>
    Function RenameFile(ByVal filename As String, ByVal newname As String) As Boolean


        Dim fail As Boolean = False
        Dim renaseobj As Uri = New Uri(mailhost.FtpClient.FtpUri.AbsoluteUri + filename)

        StatMsg("Renaming File " + filename + Environment.NewLine, Color.Black)
        Dim reqFTP As FtpWebRequest
        reqFTP = ftprequest(renaseobj)
        If reqFTP Is Nothing Then Return False

        reqFTP.Credentials = New NetworkCredential(mailhost.FtpClient.UserName, mailhost.FtpClient.Password)
        reqFTP.Method = WebRequestMethods.Ftp.Rename
        reqFTP.RenameTo = newname
        Try
            Dim response As FtpWebResponse
            response = DirectCast(reqFTP.GetResponse, FtpWebResponse)
            Dim respones As String = response.StatusDescription
            ' Success is judged by the server's reply code 250, whatever its wording.
            If response.StatusCode = FtpStatusCode.FileActionOK Then
                StatMsg(respones + Environment.NewLine, Color.Blue)
            Else
                StatMsg(respones + Environment.NewLine, Color.Red)
                fail = True
            End If

        Catch ex As Exception
            StatMsg(ex.Message + Environment.NewLine, Color.Red)
            fail = True
        End Try
        Return fail
    End Function

    ''' <summary>
    ''' Returns Nothing when WebRequest.Create throws, for example on a malformed URI. It also
    ''' returns Nothing when the scheme is not FTP, because the DirectCast fails inside the same
    ''' Try. Callers check for Nothing before use.
    ''' </summary>
    Function ftprequest(ByVal ftpuri As Uri) As FtpWebRequest
        Try
            Return DirectCast(WebRequest.Create(ftpuri), FtpWebRequest)
        Catch ex As Exception
            StatMsg("FTP Url incorrect or you're not connected" + Environment.NewLine, Color.Red)
        End Try
        Return Nothing
    End Function


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Set only by the three selection paths, which also set DialogResult OK; it stays Nothing
    ''' after Cancel.
    ''' </summary>
    Private _SelectedImage As String
    Public ReadOnly Property SelectedImage() As String
        Get
            Return _SelectedImage
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim imgurl As String = ListView1.SelectedItems(0).SubItems(1).Text
            Me._SelectedImage = imgurl
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim lObjDialog As New OpenFileDialog
        lObjDialog.Filter = "Image  files (*.jpg *.bmp *.gif *.png)|*.jpg;*.bmp;*.gif;*.png|all files (*.*)|*.*"
        lObjDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Dim result As DialogResult = lObjDialog.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            FileTextBox.Text = lObjDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Inserts at StatusText's current caret or selection rather than forcing the end. The colour
    ''' is reset to black afterwards so later insertions do not inherit the message colour.
    ''' </summary>
    Sub StatMsg(ByVal msg As String, ByVal tcolor As Color)
        StatusText.SelectionColor = tcolor
        StatusText.SelectedText = msg
        StatusText.SelectionColor = Color.Black
    End Sub
    ''' <summary>
    ''' The text box is cleared and the list refetched even when the upload failed.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        UploadFile(FileTextBox.Text)
        FileTextBox.Text = ""
        PopListView(ImageHostFolder())
    End Sub
    ''' <summary>
    ''' Enables or disables both the upload and browse buttons together.
    ''' </summary>
    Sub SetUpLoad(ByVal tsk As Boolean)
        btnUpload.Enabled = tsk
        btnBrowse.Enabled = tsk
    End Sub

    Private Sub ListView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListView1.AfterLabelEdit
        ' e.Label is Nothing when the user leaves the edit unchanged. Empty or unchanged labels
        ' are cancelled without contacting the server.
        If String.IsNullOrEmpty(e.Label) Then
            e.CancelEdit = True
            Return
        End If
        ' A True result makes the ListView restore the old label; the list is reloaded only when
        ' the rename went through.
        e.CancelEdit = RenameFile(ListView1.Items(e.Item).Text, e.Label)
        If Not e.CancelEdit Then PopListView(ImageHostFolder())
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedIndices.Count > 0 Then
            Dim imgurl As String = ListView1.SelectedItems(0).SubItems(1).Text
            Me._SelectedImage = imgurl
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        ' Files are uploaded one after another on the UI thread, and the folder is refetched once
        ' after all of them.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim TheFiles() As String = e.Data.GetData(DataFormats.FileDrop)

            For i As Integer = 0 To TheFiles.Length - 1
                Dim FileFullPath As String = TheFiles(i)
                UploadFile(TheFiles(i))
            Next
            PopListView(ImageHostFolder())
        End If
    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        ' Only file drops are accepted; any other data keeps the default None effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub ListView1_DragOver(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragOver

        ' For file drops the effect set in DragEnter is left untouched.
        If Not (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.None
            Return
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedIndices.Count > 0 Then
            ' Guards against items without a URL column. Setting ImageLocation makes PictureBox1
            ' load the preview directly from the web URL.
            If ListView1.SelectedItems(0).SubItems.Count > 1 Then
                Dim imgurl As String = ListView1.SelectedItems(0).SubItems(1).Text
                PictureBox1.ImageLocation = imgurl
                Label1.Text = Path.GetFileName(imgurl)

            End If
        End If
    End Sub

    Private Sub SelectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectToolStripMenuItem.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim imgurl As String = ListView1.SelectedItems(0).SubItems(1).Text
            Me._SelectedImage = imgurl
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Sends one delete request, and one list refresh, per selected item.
        For Each item As ListViewItem In ListView1.SelectedItems
            DeleteFile(item.Text)
        Next
    End Sub

    Private Sub DownloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadToolStripMenuItem.Click
        ' Opens a separate save dialog for each selected file.
        For Each item As ListViewItem In ListView1.SelectedItems
            DownLoadFileFTP(item.Text)
        Next
    End Sub
End Class
