''' <summary>
''' Start-up screen. Main's Load handler shows it modeless, writes its progress into Label1 and
''' Button1, and waits until Button1, the Continue button, clears MainForm.splashdisplayed.
''' </summary>
Public Class Splash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PictureBox1.Image = MainForm.imageProgram
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    ''' <summary>
    ''' Lets Main's Load handler leave its wait loop and show the main window.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            MainForm.splashdisplayed = False
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
