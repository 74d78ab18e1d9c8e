''' <summary>
''' Opened from Help > About: the program's name and version, the maker's logo and the privacy page.
''' </summary>
Public Class About
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure is swallowed and the dialog opens with its designed label and picture.
        Try
            ' With ProductVersion 1.0.0 this reads "PSPCoverz v1.0.0", as DialogsTests expects.
            LabelProduct.Text = MainForm.ProgramName & " v" & Application.ProductVersion
            PictureBox1.Image = MainForm.imageeldeVel
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    Private Sub LinkLabelPrivacy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPrivacy.LinkClicked
        Try
            ' Process.Start hands the URL to the system's handler; a failure shows the URL and the
            ' reason and leaves the dialog open.
            Process.Start(MainForm.URL_PRIVACY)
        Catch ex As Exception
            MsgBox("Could Not Open " & MainForm.URL_PRIVACY & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub
End Class
