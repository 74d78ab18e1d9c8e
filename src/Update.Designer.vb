Partial Class Update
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

    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents TextBoxDetails As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDownload As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.TextBoxDetails = New System.Windows.Forms.TextBox
        Me.ButtonDownload = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelVersion
        '
        Me.LabelVersion.Location = New System.Drawing.Point(8, 8)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(304, 16)
        Me.LabelVersion.TabIndex = 0
        '
        'TextBoxDetails
        '
        Me.TextBoxDetails.Location = New System.Drawing.Point(8, 32)
        Me.TextBoxDetails.Multiline = True
        Me.TextBoxDetails.Name = "TextBoxDetails"
        Me.TextBoxDetails.ReadOnly = True
        Me.TextBoxDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxDetails.Size = New System.Drawing.Size(304, 96)
        Me.TextBoxDetails.TabIndex = 1
        '
        'ButtonDownload
        '
        Me.ButtonDownload.Location = New System.Drawing.Point(152, 136)
        Me.ButtonDownload.Name = "ButtonDownload"
        Me.ButtonDownload.Size = New System.Drawing.Size(80, 24)
        Me.ButtonDownload.TabIndex = 2
        Me.ButtonDownload.Text = "Download"
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(240, 136)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(72, 24)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "Close"
        '
        'Update
        '
        Me.AcceptButton = Me.ButtonDownload
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(320, 176)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.TextBoxDetails)
        Me.Controls.Add(Me.ButtonDownload)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Update"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PSPCoverz Update"
        Me.ResumeLayout(False)

    End Sub
End Class
