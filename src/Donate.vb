''' <summary>
''' Opened from Help > Donate: a line of thanks and the vendor's donation page.
''' </summary>
Public Class Donate
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ButtonDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDonate.Click
        Try
            Process.Start(MainForm.URL_DONATE)
        Catch ex As Exception
            MsgBox("Could Not Open " & MainForm.URL_DONATE & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
