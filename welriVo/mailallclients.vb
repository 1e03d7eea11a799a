' Declares the controls and private state of a Windows Forms window that pairs a RichTextBox mail
' body with a WebBrowser, surrounded by a menu strip, two tool strips, a context menu, a status
' strip and file, color and font dialogs. Each control field is Friend WithEvents, so handlers in
' this class can bind to it with a Handles clause, and any code in the same assembly can reach it.
' The class is Partial, so these declarations merge with the rest of mailallclients into one type
' when compiled. The private fields at the end hold per-window state: a Boolean flag, a
' System.Net.Mail attachment collection, the last inserted string and three HtmlElement
' references. The Imports line lets AttachmentCollection be named without its namespace.
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mailallclients
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Several items exist twice under names that differ only by a trailing digit, such as
    ''' CopyToolStripMenuItem and CopyToolStripMenuItem1; each is a separate field, and renaming one
    ''' means updating every Handles clause that names it.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Assigning a new RichTextBox to a WithEvents field such as MailBody detaches Handles-bound
    ''' handlers from the old instance and attaches them to the new one, and the same holds for
    ''' every WithEvents field here.
    ''' </summary>
    Friend WithEvents MailBody As System.Windows.Forms.RichTextBox
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewMailMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MailCenterUserGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMailCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is set as a control's ContextMenuStrip property or
    ''' shown explicitly, so declaring it and its items does not by itself put it on screen.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindNextToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Both dialogs report the user's choice through the DialogResult returned by ShowDialog, and
    ''' their Color and Font properties should be read only after that result is OK.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' WebBrowser1.Document is Nothing until the control has loaded content, so reading elements
    ''' from it before DocumentCompleted fires throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HyperLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BreakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TagContentToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextSiblingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextSibblingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents HTMLTagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrentTagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChildTagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TagContentToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParentToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SourceCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignerViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTMLToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignerToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents begintag As System.Windows.Forms.ToolStripButton
    Friend WithEvents endtag As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImageHostPanel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageHostPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A HelpProvider gives F1 help only to controls registered with it through calls such as
    ''' SetHelpString or SetHelpNavigator, so the declaration alone adds no help to the form.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents btnBuy As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents UserManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivationKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateSoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A class-level Boolean starts as False, so until something sets this flag the window behaves
    ''' as if it were off.
    ''' </summary>
    Private _MailHTML As Boolean
    ''' <summary>
    ''' Dim at class level makes this field Private. AttachmentCollection has no public constructor,
    ''' so the field stays Nothing until it is given the Attachments collection of a MailMessage,
    ''' and any use before that throws a NullReferenceException.
    ''' </summary>
    Dim mcAttach As AttachmentCollection
    ''' <summary>
    ''' Starts as Nothing. It is a plain String, so it keeps only the most recent value written to
    ''' it, with no history of earlier ones.
    ''' </summary>
    Dim lastinsert As String

    ''' <summary>
    ''' These three references point into one particular HtmlDocument; after the browser loads a new
    ''' document they still point at elements of the old one, so they need resetting whenever the
    ''' page changes, and each is Nothing until assigned.
    ''' </summary>
    Private _ChildElement As HtmlElement
    Private _CurrentElement As HtmlElement
    Private _ParentElement As HtmlElement
End Class
