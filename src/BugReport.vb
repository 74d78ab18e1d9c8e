''' <summary>
''' Shows the report that Main's BugReport assembled in MainForm.bugtrack, lets the user add to it,
''' and sends it to the vendor. Users can turn further reports off with the IgnoreBugs setting.
''' </summary>
Public Class BugReport
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub BugReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.BackgroundImage = MainForm.imageBackgroundBugReport
            TextBoxReport.Text = MainForm.bugtrack & vbCrLf
            TextBoxReport.SelectionStart = TextBoxReport.Text.Length
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    ''' <summary>
    ''' Sends the text as one GET request, the way usage statistics are reported, rather than
    ''' through getWebPage, whose failures would open another bug report.
    ''' </summary>
    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        Try
            Dim objRequest As System.Net.WebRequest
            Dim objResponse As System.Net.WebResponse
            Dim objStreamReader As System.IO.StreamReader
            objRequest = System.Net.WebRequest.Create(New Uri("http://vendor.example/cgi-bin/?" & Uri.EscapeDataString(TextBoxReport.Text)))
            objResponse = objRequest.GetResponse
            objStreamReader = New System.IO.StreamReader(objResponse.GetResponseStream, System.Text.Encoding.ASCII)
            objStreamReader.ReadToEnd()
            objResponse.Close()
            Me.Close()
        Catch ex As Exception
            MsgBox("Could Not Send Bug Report" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub CheckBoxIgnoreBugs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxIgnoreBugs.CheckedChanged
        MainForm.SetReg("IgnoreBugs", CheckBoxIgnoreBugs.Checked)
    End Sub
End Class
