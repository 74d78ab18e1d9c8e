''' <summary>
''' Opened by Main's update check when the vendor's version file names a newer version: shows that
''' version and the update's details, and offers the download.
''' </summary>
Public Class Update
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The version is the first line of the file the check downloaded; the details are fetched
    ''' here, and getWebPage answers an empty string when they can't be had.
    ''' </summary>
    Private Sub Update_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LabelVersion.Text = "Version " & MainForm.webpageUpdate.Split(vbCr)(0) & " is available"
            TextBoxDetails.Text = MainForm.getWebPage(MainForm.URL_UPDATE_DAT)
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    Private Sub ButtonDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDownload.Click
        Try
            Process.Start(MainForm.URL_UPDATE_FILE)
        Catch ex As Exception
            MsgBox("Could Not Open " & MainForm.URL_UPDATE_FILE & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
