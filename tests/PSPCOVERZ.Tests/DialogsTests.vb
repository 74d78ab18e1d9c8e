' Drives BugReport, Donate and About end to end on the shared UI thread. Each test starts Main in
' a fresh work folder, queues an answer with WhenShown before the click that opens a modal dialog,
' and then asserts on what the answer captured and on the vendor's log. The answer must be queued
' first, because the modal dialog holds the click until a timer tick answers it. The Program
' collection runs these tests one at a time against one vendor fixture.
Imports PSPCOVERZ

''' <summary>
''' BugReport, Donate and About, as Main's errors and Help menu open them.
''' </summary>
<Collection("Program")>
Public Class DialogsTests
    Private ReadOnly vendor As VendorFixture

    Public Sub New(ByVal vendor As VendorFixture)
        Me.vendor = vendor
        ' xUnit builds a new instance for each test, so the offered version is reset to Nothing
        ' before every test.
        vendor.OfferVersion(Nothing)
    End Sub

    <Fact>
    Public Sub CaughtErrorOpensReportThatSendsAndCanBeTurnedOff()
        OnUiThread(
            Sub()
                Dim broken As String = Path.Combine(NewWorkFolder(), "broken.gif")
                ' The file has a .gif name and text inside, so loading it as a template fails and
                ' Main's error path opens a report.
                File.WriteAllText(broken, "not a picture")
                Dim m As Main = StartMain()
                Dim shown As String = Nothing
                WhenShown(Of BugReport)(Sub(b)
                                            Assert.Same(m.imageBackgroundBugReport, b.BackgroundImage)
                                            shown = Find(Of TextBox)(b, "TextBoxReport").Text
                                            ' Load appended CRLF to bugtrack, so this sentence
                                            ' starts on its own line in what Send transmits.
                                            Find(Of TextBox)(b, "TextBoxReport").AppendText("I only loaded a template.")
                                            Find(Of Button)(b, "ButtonSend").PerformClick()
                                        End Sub)
                AnswerFileDialog(broken)
                Find(Of Button)(m, "ButtonTemplateLoad").PerformClick()
                Assert.Matches("^ERROR  : TemplateLoad\r\nPRODUCT: PSPCoverz\r\nVERSION: 1\.0\.0\r\nOS VERSION: .+\r\n.+", m.bugtrack)
                Assert.Equal(m.bugtrack & vbCrLf, shown)
                ' The vendor logs the unescaped query after "/cgi-bin/ ", so this shows that the
                ' whole edited text arrived intact.
                Assert.Contains("/cgi-bin/ " & shown & "I only loaded a template." & vbLf, vendor.Log())

                WhenShown(Of BugReport)(Sub(b)
                                            ' Checking the box raises CheckedChanged, which stores
                                            ' IgnoreBugs through SetReg before Cancel closes the
                                            ' dialog.
                                            Find(Of CheckBox)(b, "CheckBoxIgnoreBugs").Checked = True
                                            Find(Of Button)(b, "ButtonCancel").PerformClick()
                                        End Sub)
                AnswerFileDialog(broken)
                Find(Of Button)(m, "ButtonTemplateLoad").PerformClick()
                ' The Boolean was stored as text, so it reads back as "True".
                Assert.Equal("True", m.GetReg("IgnoreBugs", 0))
                Dim opened As Boolean = False
                WhenShown(Of BugReport)(Sub(b)
                                            opened = True
                                            b.Close()
                                        End Sub)
                AnswerFileDialog(broken)
                Find(Of Button)(m, "ButtonTemplateLoad").PerformClick()
                ' With IgnoreBugs set, the third failure opens no report, so this answer never
                ' runs.
                Assert.False(opened)
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SubmitBugReportOpensUserSubmissionAndReportsSendFailure()
        OnUiThread(
            Sub()
                NewWorkFolder()
                Dim m As Main = StartMain()
                Dim shown As String = Nothing
                Dim message As Func(Of String) = AnswerMessageBox()
                ' Kept so it can be restored right after Send, and Cancel and later tests use the
                ' normal proxy.
                Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
                WhenShown(Of BugReport)(Sub(b)
                                            shown = Find(Of TextBox)(b, "TextBoxReport").Text
                                            ' With the vendor out of reach, Send reports the failure and the dialog stays.
                                            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1/")
                                            ' Nothing listens on loopback port 1, so the request
                                            ' fails, Send shows its message box, and the dialog
                                            ' stays open for Cancel.
                                            Find(Of Button)(b, "ButtonSend").PerformClick()
                                            Net.WebRequest.DefaultWebProxy = proxy
                                            Find(Of Button)(b, "ButtonCancel").PerformClick()
                                        End Sub)
                ClickMenu(m, "Help", "Submit Bug Report")
                Assert.StartsWith("ERROR  : NONE" & vbCrLf, shown)
                ' Help's report starts with ERROR : NONE and ends with the User Submission line
                ' plus the CRLF that Load appends.
                Assert.EndsWith(vbCrLf & "User Submission" & vbCrLf, shown)
                Assert.StartsWith("Could Not Send Bug Report" & vbCrLf, message())
                Assert.DoesNotContain("User Submission", vendor.Log())
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DonateAndAboutShowTheirContent()
        OnUiThread(
            Sub()
                NewWorkFolder()
                Dim m As Main = StartMain()
                Dim shown As New List(Of String)
                WhenShown(Of Donate)(Sub(d)
                                         shown.Add(Find(Of Label)(d, "Label1").Text)
                                         shown.Add(Find(Of Button)(d, "ButtonDonate").Text)
                                         Find(Of Button)(d, "ButtonClose").PerformClick()
                                     End Sub)
                ClickMenu(m, "Help", "Donate")
                WhenShown(Of About)(Sub(a)
                                        Assert.Same(m.imageeldeVel, Find(Of PictureBox)(a, "PictureBox1").Image)
                                        shown.Add(Find(Of Label)(a, "LabelProduct").Text)
                                        shown.Add(Find(Of LinkLabel)(a, "LinkLabelPrivacy").Text)
                                        Find(Of Button)(a, "ButtonOK").PerformClick()
                                    End Sub)
                ClickMenu(m, "Help", "About")
                ' Entries follow the order of the answers: Donate's label and button, then About's
                ' label and link.
                Assert.Equal({"PSPCoverz is free. If it is of use to you, please consider a donation.", "Donate", "PSPCoverz v1.0.0", "Privacy Policy"}, shown)
                m.Close()
            End Sub)
    End Sub
End Class
