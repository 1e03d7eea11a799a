<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindReplace
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FindText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReplaceText = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RadioButtonUp = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDown = New System.Windows.Forms.RadioButton()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Replace_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Find what:"
        '
        'FindText
        '
        Me.FindText.Location = New System.Drawing.Point(80, 12)
        Me.FindText.Name = "FindText"
        Me.FindText.Size = New System.Drawing.Size(200, 20)
        Me.FindText.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Replace with:"
        '
        'ReplaceText
        '
        Me.ReplaceText.Location = New System.Drawing.Point(80, 42)
        Me.ReplaceText.Name = "ReplaceText"
        Me.ReplaceText.Size = New System.Drawing.Size(200, 20)
        Me.ReplaceText.TabIndex = 1
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 75)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "Match case"
        '
        'RadioButtonUp
        '
        Me.RadioButtonUp.AutoSize = True
        Me.RadioButtonUp.Location = New System.Drawing.Point(130, 75)
        Me.RadioButtonUp.Name = "RadioButtonUp"
        Me.RadioButtonUp.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonUp.TabIndex = 2
        Me.RadioButtonUp.Text = "Up"
        '
        'RadioButtonDown
        '
        Me.RadioButtonDown.AutoSize = True
        Me.RadioButtonDown.Checked = True
        Me.RadioButtonDown.Location = New System.Drawing.Point(190, 75)
        Me.RadioButtonDown.Name = "RadioButtonDown"
        Me.RadioButtonDown.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonDown.TabIndex = 3
        Me.RadioButtonDown.Text = "Down"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(290, 10)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "Find Next"
        '
        'Replace_Button
        '
        Me.Replace_Button.Location = New System.Drawing.Point(290, 40)
        Me.Replace_Button.Name = "Replace_Button"
        Me.Replace_Button.Size = New System.Drawing.Size(75, 23)
        Me.Replace_Button.TabIndex = 6
        Me.Replace_Button.Text = "Replace"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(290, 70)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        '
        'FindReplace
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(377, 106)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FindText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ReplaceText)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.RadioButtonUp)
        Me.Controls.Add(Me.RadioButtonDown)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Replace_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindReplace"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Find and Replace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FindText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReplaceText As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonUp As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDown As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Replace_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
