Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Text
Imports Backend.Tests
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32
Imports welriVo

''' <summary>
''' The main window as the program makes it: its default instance, shown, with its own Subs and
''' handlers called.
''' </summary>
Public MustInherit Class MainWindow
    Implements IDisposable

    Protected main As mailallclients

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree("Software\caldaRel\caldaRel Mailer", False)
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
        ' As My.Application.Run does with the project's EnableVisualStyles.
        Application.EnableVisualStyles()
        main = welriVo.My.MyProject.Forms.mailallclients
        main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Mono leaves the controls of tool strip hosts, and the dialogs, to their finalizers, which
        ' fail while the test domain unloads; they are disposed here, on the windows' thread, with
        ' the message boxes and file dialogs that the test answered.
        For Each f As Form In Answer.Answered
            f.Dispose()
        Next
        Answer.Answered.Clear()
        If main IsNot Nothing Then
            For Each host As ToolStripControlHost In {main.TextZoom, main.headinglist, main.cssstyles, main.TagInnerText}
                host.Control.Dispose()
            Next
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub
End Class
