' Declares the controls of a Windows Forms style dialog: combo boxes for padding, text alignment,
' spacing, indent, position, colour, style name and CSS type, most numeric ones paired with a unit
' combo box, plus a file dialog, split container and help provider. It also holds private per-form
' state as strings, a string array and a font dialog reference. Dispose releases the designer's
' component container before handing off to the base form.
Imports System.Windows.Forms
Imports HtmlTagSet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StyleDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), not
            ' from the finalizer path. The Nothing check covers a form whose designer never
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these controls attach to their events.
    ''' </summary>
    Friend WithEvents BoxPaddingBottomUnit As System.Windows.Forms.ComboBox
    Friend WithEvents BoxPaddingBottom As System.Windows.Forms.ComboBox
    Friend WithEvents BoxPaddingLeftUnit As System.Windows.Forms.ComboBox
    Friend WithEvents BoxPaddingLeft As System.Windows.Forms.ComboBox
    Friend WithEvents BoxPaddingTopUnit As System.Windows.Forms.ComboBox
    Friend WithEvents BoxPaddingTop As System.Windows.Forms.ComboBox
    Friend WithEvents lineHeight As System.Windows.Forms.ComboBox
    Friend WithEvents letterspacing As System.Windows.Forms.ComboBox
    Friend WithEvents wordspace As System.Windows.Forms.ComboBox
    Friend WithEvents whitespace As System.Windows.Forms.ComboBox
    Friend WithEvents textIndent As System.Windows.Forms.ComboBox
    Friend WithEvents TextAlign As System.Windows.Forms.ComboBox
    Friend WithEvents VerticalAlign As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents VerticalAlignUnit As System.Windows.Forms.ComboBox
    Friend WithEvents textIndentUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lineHeightUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents letterspacingUnit As System.Windows.Forms.ComboBox
    Friend WithEvents wordspaceUnit As System.Windows.Forms.ComboBox
    Friend WithEvents z_indexUnit As System.Windows.Forms.ComboBox
    Friend WithEvents font_color As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PositionBottom As System.Windows.Forms.ComboBox
    Friend WithEvents PositionTop As System.Windows.Forms.ComboBox
    Friend WithEvents PositionRight As System.Windows.Forms.ComboBox
    Friend WithEvents PositionLeft As System.Windows.Forms.ComboBox
    Friend WithEvents PositionHeight As System.Windows.Forms.ComboBox
    Friend WithEvents PositionWidth As System.Windows.Forms.ComboBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents StyleName As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents csstype As System.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    ''' <summary>
    ''' These fields lack WithEvents and are not designer controls; Dim at class level makes them
    ''' Private like ViewBox.
    ''' </summary>
    Private ViewBox As String
    Dim OpenTag As String
    Dim CloseTag As String
    Dim StyleAtt() As String
    ''' <summary>
    ''' Starting as String.Empty rather than Nothing keeps string operations on it from failing
    ''' before anything is assigned.
    ''' </summary>
    Dim _StyleString As String = String.Empty
    ''' <summary>
    ''' With no initializer this is Nothing until a FontDialog instance is assigned.
    ''' </summary>
    Dim myfonts As FontDialog

End Class
