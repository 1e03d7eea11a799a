Partial Class mailallclients
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private _mailfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\CaldarelMailer\untitled.htm"

    Private tgcon As New HtmlTagSet.TagControls

    Private InsertCTextFieldToolStrip As New ToolStripMenuItem

    Private undoText As New List(Of String)
    'List to capture text for redoing
    Private redoText As New List(Of String)
    'List of Running processes
    Private appslist As New List(Of Process)

    Private updPreview As Boolean = False

End Class
