Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Text
Imports Backend.Tests
Imports Microsoft.VisualBasic.ApplicationServices
Imports welriVo

''' <summary>
''' The main window as the program makes it: its default instance, shown, with its own Subs and
''' handlers called.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Protected main As mailallclients

    Public Sub New()
        Home.Install()
        Home.WorkInOutputFolder()
    End Sub

    ''' <summary>
    ''' Starts the main window with the command line that the generated Sub Main hands to
    ''' My.Application.Run.
    ''' </summary>
    Protected Sub StartWith(ParamArray args() As String)
        Dim commandLine = GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance)
        commandLine.SetValue(welriVo.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
        main = welriVo.My.MyProject.Forms.mailallclients
        main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If main IsNot Nothing Then main.Dispose()
    End Sub

    <Fact>
    Public Sub StartLoadsTheBlankTemplateAndShowsBuy()
        StartWith()
        Assert.Equal(File.ReadAllText("templates/blanks/a-empty.htm", Encoding.Unicode), main.MailBody.Text)
        Assert.True(main.btnBuy.Visible)
        Assert.False(main.btnSave.Enabled)
    End Sub
End Class
