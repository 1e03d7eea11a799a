Imports System.Reflection
Imports Backend.Tests
Imports iVesCnfg
Imports welriVo

Public Class ImageHostTests
    Inherits MainWindow

    Private Shared Sub UseHost(ByVal password As String)
        Dim host As New mcMailHost With {.WebSite = "http://127.0.0.1/", .ImageUrl = "http://127.0.0.1/img/"}
        host.FtpClient.FtpUri = New Uri("ftp://127.0.0.1:2121/")
        host.FtpClient.UserName = "mailer"
        host.FtpClient.Password = password
        iVesSettings.UpdateMailHost(host)
    End Sub

    Private Shared Function Names(ByVal panel As BannerHTML) As String()
        Return panel.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub ThePanelListsUploadsAndRenamesPicturesAndHandsBackTheChosenAddress()
        Dim folder = Path.Combine(Path.GetTempPath(), "imagehost")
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
            panel.PopListView(panel.ImageHostFolder())
            Assert.Equal({"banner.png", "logo.png"}, Names(panel))

            Assert.False(panel.RenameFile("banner.png", "top.png"))
            Assert.True(File.Exists(Path.Combine(folder, "top.png")))
            panel.PopListView(panel.ImageHostFolder())
            panel.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "top.png").Selected = True
            panel.btnOK.PerformClick()
            Assert.Equal("http://127.0.0.1/img/top.png", panel.SelectedImage)

            ' A delete or download that the server refuses is reported in the panel.
            panel.DeleteFile("gone.png")
            Assert.Contains("550", panel.StatusText.Text)
            panel.StatusText.Text = ""
            Answer.NextWindow(Of Form)(Sub(f) Answer.Click(f, "Save"))
            panel.DownLoadFileFTP("gone.png")
            Assert.Contains("550", panel.StatusText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ThePictureDialogsStyleDialogOpensOnNoStyleAndTakesTheChosenPictureOnce()
        Dim folder = Path.Combine(Path.GetTempPath(), "stylehost")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "logo.png"), "logo")
        UseHost("secret")
        Using ftp As LocalServer = LocalServer.Ftp(folder)
            StartWith()
            main.MailBody.Text = "<body><p>x</p></body>"
            main.MailBody.Select(9, 1)
            Dim style As String = Nothing
            Answer.NextWindow(Of PictureDialog)(Sub(p)
                                                    Answer.NextWindow(Of StyleDialog)(Sub(d)
                                                                                          Answer.NextWindow(Of BannerHTML)(Sub(panel)
                                                                                                                               panel.ListView1.Items(0).Selected = True
                                                                                                                               panel.btnOK.PerformClick()
                                                                                                                           End Sub)
                                                                                          d.TabControl1.SelectedTab = d.TabBackground
                                                                                          d.btnbackgroundImage.PerformClick()
                                                                                          ' Leaving the box, as a user moves on to OK.
                                                                                          GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.mcbackgroundImage, {EventArgs.Empty})
                                                                                          d.OK_Button.PerformClick()
                                                                                      End Sub)
                                                    p.btnStyle.PerformClick()
                                                    style = p.Style.Text
                                                    p.Button2.PerformClick()
                                                End Sub)
            main.PictureToolStripMenuItem.PerformClick()
            Assert.Equal("background-image: url(http://127.0.0.1/img/logo.png);", style)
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
            Assert.Contains("530", panel.StatusText.Text)
        End Using
    End Sub
End Class
