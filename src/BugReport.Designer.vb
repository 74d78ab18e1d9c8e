Partial Class BugReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxReport As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxIgnoreBugs As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxReport = New System.Windows.Forms.TextBox
        Me.CheckBoxIgnoreBugs = New System.Windows.Forms.CheckBox
        Me.ButtonSend = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "An error occurred. Please add what you were doing, then send the report."
        '
        'TextBoxReport
        '
        Me.TextBoxReport.Location = New System.Drawing.Point(8, 32)
        Me.TextBoxReport.Multiline = True
        Me.TextBoxReport.Name = "TextBoxReport"
        Me.TextBoxReport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxReport.Size = New System.Drawing.Size(384, 160)
        Me.TextBoxReport.TabIndex = 1
        '
        'CheckBoxIgnoreBugs
        '
        Me.CheckBoxIgnoreBugs.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIgnoreBugs.Location = New System.Drawing.Point(8, 200)
        Me.CheckBoxIgnoreBugs.Name = "CheckBoxIgnoreBugs"
        Me.CheckBoxIgnoreBugs.Size = New System.Drawing.Size(216, 24)
        Me.CheckBoxIgnoreBugs.TabIndex = 2
        Me.CheckBoxIgnoreBugs.Text = "Don't show bug reports again"
        '
        'ButtonSend
        '
        Me.ButtonSend.Location = New System.Drawing.Point(232, 200)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(72, 24)
        Me.ButtonSend.TabIndex = 3
        Me.ButtonSend.Text = "Send"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(320, 200)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 24)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        '
        'BugReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(400, 248)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxReport)
        Me.Controls.Add(Me.CheckBoxIgnoreBugs)
        Me.Controls.Add(Me.ButtonSend)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "BugReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PSPCoverz Bug Report"
        Me.ResumeLayout(False)

    End Sub
End Class
