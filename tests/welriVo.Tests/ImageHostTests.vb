' Tests the picture panel against a local FTP server: listing the host folder, uploading,
' renaming, and returning the chosen picture's address under the host's image URL. UseHost stores
' the host settings before the window starts. The server serves a temp folder whose contents the
' assertions read directly.
Imports Backend.Tests
Imports iVesCnfg
Imports welriVo

Public Class ImageHostTests
    Inherits MainWindow

    ''' <summary>
    ''' Only the password differs between the two tests, and it decides whether the login succeeds.
    ''' </summary>
    Private Shared Sub UseHost(ByVal password As String)
        Dim host As New mcMailHost With {.WebSite = "http://127.0.0.1/", .ImageUrl = "http://127.0.0.1/img/"}
        host.FtpClient.FtpUri = New Uri("ftp://127.0.0.1:2121/")
        host.FtpClient.UserName = "mailer"
        host.FtpClient.Password = password
        iVesSettings.UpdateMailHost(host)
    End Sub

    ''' <summary>
    ''' Sorted, so the comparison does not depend on the order in which the server lists files.
    ''' </summary>
    Private Shared Function Names(ByVal panel As BannerHTML) As String()
        Return panel.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub ThePanelListsUploadsAndRenamesPicturesAndHandsBackTheChosenAddress()
        Dim folder = Path.Combine(Path.GetTempPath(), "imagehost")
        ' Removes any folder left by an earlier run, so that the list holds only logo.png.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "logo.png"), "logo")
        Dim local = Path.Combine(Path.GetTempPath(), "banner.png")
        File.WriteAllText(local, "banner")
        UseHost("secret")
        Using ftp As LocalServer = LocalServer.Ftp(folder)
            StartWith()
            main.btnImageHostPanel.PerformClick()
            Dim panel = welriVo.My.MyProject.Forms.BannerHTML
            Assert.Equal({"logo.png"}, Names(panel))

            panel.UploadFile(local)
            Assert.Equal("banner", File.ReadAllText(Path.Combine(folder, "banner.png")))
            ' The list is rebuilt from the host folder before it is checked.
            panel.PopListView(panel.ImageHostFolder())
            Assert.Equal({"banner.png", "logo.png"}, Names(panel))

            Assert.False(panel.RenameFile("banner.png", "top.png"))
            Assert.True(File.Exists(Path.Combine(folder, "top.png")))
            panel.PopListView(panel.ImageHostFolder())
            panel.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "top.png").Selected = True
            panel.btnOK.PerformClick()
            Assert.Equal("http://127.0.0.1/img/top.png", panel.SelectedImage)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongLoginShowsTheServersErrorAndAnEmptyList()
        UseHost("wrong")
        Using ftp As LocalServer = LocalServer.Ftp(Path.GetTempPath())
            StartWith()
            main.btnImageHostPanel.PerformClick()
            Dim panel = welriVo.My.MyProject.Forms.BannerHTML
            Assert.Empty(panel.ListView1.Items)
            ' 530 is the FTP reply to a refused login; it reaches the status text while the list
            ' stays empty.
            Assert.Contains("530", panel.StatusText.Text)
        End Using
    End Sub
End Class
