Partial Class About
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

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelProduct As System.Windows.Forms.Label
    Friend WithEvents LinkLabelPrivacy As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelProduct = New System.Windows.Forms.Label
        Me.LinkLabelPrivacy = New System.Windows.Forms.LinkLabel
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelProduct
        '
        Me.LabelProduct.Location = New System.Drawing.Point(80, 8)
        Me.LabelProduct.Name = "LabelProduct"
        Me.LabelProduct.Size = New System.Drawing.Size(152, 24)
        Me.LabelProduct.TabIndex = 1
        '
        'LinkLabelPrivacy
        '
        Me.LinkLabelPrivacy.Location = New System.Drawing.Point(80, 40)
        Me.LinkLabelPrivacy.Name = "LinkLabelPrivacy"
        Me.LinkLabelPrivacy.Size = New System.Drawing.Size(152, 16)
        Me.LinkLabelPrivacy.TabIndex = 2
        Me.LinkLabelPrivacy.TabStop = True
        Me.LinkLabelPrivacy.Text = "Privacy Policy"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(160, 80)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 24)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "OK"
        '
        'About
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(240, 128)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelProduct)
        Me.Controls.Add(Me.LinkLabelPrivacy)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About PSPCoverz"
        Me.ResumeLayout(False)

    End Sub
End Class
