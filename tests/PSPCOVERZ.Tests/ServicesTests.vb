' Drives the program's update check, usage reporting and printing end to end, checking the
' dialogs, files and web requests they produce. xUnit hands each test the one VendorFixture shared
' by the "Program" collection, and tests set PCZVersion.dat through OfferVersion before triggering
' a check. Dialog answers are registered with WhenShown before the action that opens the dialog,
' and the returned closures are read only after that action. Printing is checked by waiting for a
' new file in the PDF folder under HOME and rasterizing it with Ghostscript.
Imports PSPCOVERZ

''' <summary>
''' The update check, usage statistics and printing, through the running web and printer stand-ins.
''' </summary>
<Collection("Program")>
Public Class ServicesTests
    ''' <summary>
    ''' Shared across the whole collection, so its web folder and request log carry over from test
    ''' to test.
    ''' </summary>
    Private ReadOnly vendor As VendorFixture

    Public Sub New(ByVal vendor As VendorFixture)
        Me.vendor = vendor
        ' xUnit builds a new instance for each test, so this removes the offered version before
        ' every test; deleting an absent file does not throw.
        vendor.OfferVersion(Nothing)
    End Sub

    ''' <summary>
    ''' Answers the next Update dialog with Close and hands back the version and details it showed.
    ''' </summary>
    Private Shared Function AnswerUpdate() As Func(Of String)
        ' Captured by the handler and read through the returned function. It stays Nothing until
        ' an Update dialog has been answered, so call the function only after the action that
        ' opens the dialog.
        Dim shown As String = Nothing
        WhenShown(Of Update)(Sub(u)
                                 ' Joins label and details with "|", the form the assertions
                                 ' compare against, e.g. "Version 1.0.1 is available|" followed by
                                 ' the details file text.
                                 shown = Find(Of Label)(u, "LabelVersion").Text & "|" & Find(Of TextBox)(u, "TextBoxDetails").Text
                                 Find(Of Button)(u, "ButtonClose").PerformClick()
                             End Sub)
        Return Function() shown
    End Function

    ''' <summary>
    ''' Answers the next bug report, if one opens, and tells whether it did.
    ''' </summary>
    Private Shared Function WatchBugReport() As Func(Of Boolean)
        Dim opened As Boolean = False
        WhenShown(Of BugReport)(Sub(b)
                                    opened = True
                                    b.Close()
                                End Sub)
        Return Function() opened
    End Function

    <Fact>
    Public Sub UpdateCheckAtStartAndFromHelp()
        OnUiThread(
            Sub()
                NewWorkFolder()
                vendor.OfferVersion("shipped")
                ' Registered before StartMain because the assertion below expects the dialog to
                ' have been shown while the main form started.
                Dim update As Func(Of String) = AnswerUpdate()
                Dim m As Main = StartMain()
                Assert.Equal("Version 1.0.1 is available|" & File.ReadAllText(Path.Combine(vendor.Folder, "www", "updates", "PCZDetails.dat")), update())

                ' Offering the same version as the running 1.0.0 must give the up-to-date message
                ' rather than the Update dialog.
                vendor.OfferVersion("1.0.0")
                Dim message As Func(Of String) = AnswerMessageBox()
                ClickMenu(m, "Help", "Check for Updates")
                Assert.Equal("You have the most current version", message())

                ' With no version file, the program still reports itself current and opens no bug
                ' report, unlike the unparseable version in the last test.
                vendor.OfferVersion(Nothing)
                Dim bug As Func(Of Boolean) = WatchBugReport()
                message = AnswerMessageBox()
                ClickMenu(m, "Help", "Check for Updates")
                Assert.Equal("You have the most current version", message())
                Assert.False(bug())
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub UsageStatisticsCountStartsAndReportThem()
        OnUiThread(
            Sub()
                NewWorkFolder()
                ' Seeds a count of 4, so one start should store 5 and send usage=5.
                File.WriteAllLines("CONFIG.DAT", {"UsageCount|4"})
                Dim m As Main = StartMain()
                Dim deadline As Date = Now.AddSeconds(10)
                ' Pumps messages instead of sleeping so UI-thread work can go on; after 10 seconds
                ' it stops, and the assertions below fail rather than hang.
                While Not vendor.Log().Contains("usage=5") AndAlso Now < deadline
                    Application.DoEvents()
                End While
                m.Close()
                Assert.Equal("5", ConfigFile()("UsageCount"))
                ' Splits the log on line feeds and takes the latest usage=5 line; Last throws if
                ' none arrived.
                Dim entry As String = vendor.Log().Split(vbLf(0)).Last(Function(l) l.Contains("usage=5"))
                Assert.StartsWith("/cgi-bin/usage.cgi title=PSPCoverz&name=" & Net.Dns.GetHostName() & "&version=1.0.0&os=", entry)
            End Sub)
    End Sub

    ''' <summary>
    ''' Counts the pixels of a picture that are near pure red and near pure blue.
    ''' </summary>
    Private Shared Function RedAndBlue(ByVal picture As Bitmap) As Integer()
        Dim counts(1) As Integer
        For x As Integer = 0 To picture.Width - 1
            For y As Integer = 0 To picture.Height - 1
                Dim c As Color = picture.GetPixel(x, y)
                ' A pixel counts only when one channel is above 200 and both others are below 60,
                ' so mixed or blended pixels are left out.
                If c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60 Then counts(0) += 1
                If c.B > 200 AndAlso c.R < 60 AndAlso c.G < 60 Then counts(1) += 1
            Next
        Next
        Return counts
    End Function

    <Fact>
    Public Sub PrintWritesPdfPreviewRendersAndPageSetupCancelKeeps()
        OnUiThread(
            Sub()
                Dim folder As String = NewWorkFolder()
                Dim pdfs As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
                Directory.CreateDirectory(pdfs)
                ' Baseline count, so that PDFs already in the folder are not mistaken for the new
                ' one.
                Dim before As Integer = Directory.GetFiles(pdfs).Length
                Dim m As Main = StartMain()
                ClickMenu(m, "File", "Print")
                Dim deadline As Date = Now.AddSeconds(30)
                While Directory.GetFiles(pdfs).Length = before AndAlso Now < deadline
                    Threading.Thread.Sleep(200)
                End While
                ' Extra pause after the file appears, giving the newest file time to be finished
                ' before Ghostscript reads it.
                Threading.Thread.Sleep(500)
                Dim pdf As String = Directory.GetFiles(pdfs).OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
                ' At 40 dots an inch the composite lies at 10,10, 192 x 248: red above, blue below.
                Process.Start(New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=png16m -r40 -sOutputFile=page.png """ & pdf & """") With {.UseShellExecute = False}).WaitForExit()
                ' gs wrote page.png relative to its working directory, which this path takes to be
                ' the new work folder.
                Using page As New Bitmap(Path.Combine(folder, "page.png"))
                    ' The composite spans y 10 to 258, so its midline is 134; y 70 falls in the
                    ' red half and y 180 in the blue half.
                    Assert.Equal({True, True, True}, {page.GetPixel(90, 70).R > 200 AndAlso page.GetPixel(90, 70).B < 60,
                                                     page.GetPixel(90, 180).B > 200 AndAlso page.GetPixel(90, 180).R < 60, page.GetPixel(12, 12).R < 60})
                End Using

                Dim preview As Bitmap = Nothing
                WhenShown(Of PrintPreviewDialog)(Sub(d)
                                                     Dim c As PrintPreviewControl = All(Of PrintPreviewControl)(d).Single()
                                                     ' Lets the preview control render its page before it
                                                     ' is copied into a bitmap.
                                                     Application.DoEvents()
                                                     preview = New Bitmap(c.Width, c.Height)
                                                     c.DrawToBitmap(preview, New Rectangle(0, 0, c.Width, c.Height))
                                                     d.Close()
                                                 End Sub)
                ClickMenu(m, "File", "Print Preview")
                ' Both the red and the blue count must reach at least 100 pixels.
                Assert.All(RedAndBlue(preview), Sub(n) Assert.InRange(n, 100, Integer.MaxValue))
                ' After the preview, Print still reaches the printer.
                before = Directory.GetFiles(pdfs).Length
                ClickMenu(m, "File", "Print")
                deadline = Now.AddSeconds(30)
                While Directory.GetFiles(pdfs).Length = before AndAlso Now < deadline
                    Threading.Thread.Sleep(200)
                End While
                Assert.Equal(before + 1, Directory.GetFiles(pdfs).Length)

                Dim seen As New List(Of Boolean)
                For Each answer As String In {"OK", "Cancel", "Cancel"}
                    ' The Page Setup form is recognised by its Landscape radio button; Replace
                    ' drops the & mnemonic marker from the text.
                    WhenShown(Function(f) All(Of RadioButton)(f).Any(Function(r) r.Text.Replace("&", "") = "Landscape"),
                              Sub(f)
                                  Dim landscape As RadioButton = All(Of RadioButton)(f).Single(Function(r) r.Text.Replace("&", "") = "Landscape")
                                  seen.Add(landscape.Checked)
                                  All(Of RadioButton)(f).Single(Function(r) r.Text.Replace("&", "") = If(landscape.Checked, "Portrait", "Landscape")).Checked = True
                                  All(Of Button)(f).Single(Function(b) b.Text = answer).PerformClick()
                              End Sub)
                    ClickMenu(m, "File", "Page Setup")
                Next
                ' The first pass sees Portrait and keeps Landscape with OK. The next two see
                ' Landscape, because their switch back to Portrait was cancelled.
                Assert.Equal({False, True, True}, seen)
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub VersionsCompareByPartsAndFailedDownloadsReport()
        OnUiThread(
            Sub()
                NewWorkFolder()
                Dim m As Main = StartMain()
                ' 1.1 is newer than 1.0.0 although it has fewer digits; 0.9.10 is older though it has more.
                vendor.OfferVersion("1.1")
                Dim update As Func(Of String) = AnswerUpdate()
                ClickMenu(m, "Help", "Check for Updates")
                Assert.StartsWith("Version 1.1 is available|", update())
                vendor.OfferVersion("0.9.10")
                Dim message As Func(Of String) = AnswerMessageBox()
                ClickMenu(m, "Help", "Check for Updates")
                Assert.Equal("You have the most current version", message())
                ' A non-numeric version cannot be compared, and the test expects a bug report
                ' instead of either answer.
                vendor.OfferVersion("one")
                Dim bug As Func(Of Boolean) = WatchBugReport()
                AnswerMessageBox()
                ClickMenu(m, "Help", "Check for Updates")
                Assert.True(bug())
                ' Starts with the newest entry: after the failure below, the GWP entry comes
                ' first.
                Assert.StartsWith("ERROR  : CV" & vbCrLf, m.bugtrack)
                bug = WatchBugReport()
                ' Fetching the page named "vendor" is expected to fail, returning an empty string
                ' and opening a bug report.
                Assert.Equal("", m.getWebPage("vendor"))
                Assert.True(bug())
                Assert.StartsWith("ERROR  : GWP:vendor" & vbCrLf, m.bugtrack)
                m.Close()
            End Sub)
    End Sub
End Class
