Imports System.Reflection
Imports System.Text
Imports Backend.Tests
Imports iVesCmpgnMngr
Imports welriVo

''' <summary>
''' The previews hand the mail to the stand-ins of stubs/, which tests/run.sh puts on PATH as the
''' README's start command does.
''' </summary>
Public Class PreviewTests
    Inherits MainWindow

    <Fact>
    Public Sub TheBrowserPreviewWritesTheBuiltMailToTempAndTheTempFileGoesWhenTheBrowserCloses()
        Home.WorkInOutputFolder()
        Dim mail = Path.Combine(Path.GetTempPath(), "preview.htm")
        Dim body = "<html><body><p>{Send_Name} writes to {Recvr_Name}</p></body></html>"
        File.WriteAllText(mail, body, Encoding.Unicode)
        Dim log = Path.Combine(Home.Personal, "stubs.log")
        File.Delete(log)
        StartWith(mail)

        ' The working folder may have moved, as a file dialog moves it, to one with its own data\.
        Dim elsewhere = Path.Combine(Path.GetTempPath(), "elsewhere")
        Directory.CreateDirectory(Path.Combine(elsewhere, "data"))
        File.Copy(Path.Combine("data", "footer.htm"), Path.Combine(elsewhere, "data", "footer.htm"), True)
        Directory.SetCurrentDirectory(elsewhere)
        main.InternetExplorerToolStripMenuItem1.PerformClick()
        Dim temp = Path.Combine(Application.StartupPath, "Temp", "preview.htm")
        Assert.Equal(iVes.BuildEmail(body), File.ReadAllText(temp))
        For i = 1 To 50
            If File.Exists(log) AndAlso File.ReadAllText(log).Contains("IExplore.exe " & temp) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("IExplore.exe " & temp, File.ReadAllText(log))

        Dim browsers = DirectCast(GetType(mailallclients).GetField("appslist", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), List(Of Process))
        browsers.Single().Kill()
        For i = 1 To 50
            If Not File.Exists(temp) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.False(File.Exists(temp))
    End Sub
End Class
