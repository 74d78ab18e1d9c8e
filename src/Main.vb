Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Net
''' <summary>
''' Main is both the application's only form and its shared service hub. It holds the working
''' bitmaps, the key|value settings list, the web helpers and the bug-report path that every other
''' method falls back on.
''' </summary>
Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer controls must exist before anything touches them, so InitializeComponent runs here,
    ''' ahead of the Load handler that fills them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Text of the most recent error report, assembled by BugReport just before its dialog opens.
    ''' </summary>
    Public bugtrack As String
    ''' <summary>
    ''' Working directory at startup, minus leading and trailing backslashes; the CONFIG.DAT path
    ''' and the Save As dialog's starting folder are built from it.
    ''' </summary>
    Public ApplicationFolder As String
    ''' <summary>
    ''' Gains one "name.Columns(i).Width = n" line per column each time Save_Listview_Columns_Width
    ''' runs; nothing here ever clears it.
    ''' </summary>
    Public colsetup As String = ""
    ''' <summary>
    ''' In-memory settings, one "key|value" string per element, Nothing until a config file is read
    ''' or SetReg adds a first key. LoadConfigFile fills it, SetReg and GetReg edit and read it, and
    ''' SaveConfigFile writes it back.
    ''' </summary>
    Public ConfigArray As String()
    ''' <summary>
    ''' Pages opened in the default browser by the Help menu commands.
    ''' </summary>
    Public URL_HOME As String = "http://www.vendor.example/PSPCoverz/"
    Public URL_HELP As String = "http://www.vendor.example/PSPCoverz/help.html"
    Public URL_SUPPORT As String = "http://www.vendor.example/support.html"
    Public URL_FORUMS As String = "http://www.vendor.example/phpBB2/"
    Public URL_PRIVACY As String = "http://www.vendor.example/privacy.html"
    Public URL_DONATE As String = "http://www.vendor.example/PSPCoverz/splash.html"
    Public URL_UPDATE_DAT As String = "http://www.vendor.example/updates/PCZDetails.dat"
    ''' <summary>
    ''' checkForUpdates downloads this file and reads only its first line, a dotted version number
    ''' handed to CheckVersion.
    ''' </summary>
    Public URL_UPDATE_VERSION As String = "http://www.vendor.example/updates/PCZVersion.dat"
    Public URL_UPDATE_FILE As String = "http://www.vendor.example/downloads/PSPCOVERZSetup.zip"
    Public ProgramName As String = "PSPCoverz"
    ''' <summary>
    ''' True while the splash screen is up; Main_Load spins on it and continues only once it turns
    ''' False.
    ''' </summary>
    Public splashdisplayed As Boolean
    Private UsageThread As Threading.Thread
    ''' <summary>
    ''' Raw text of the version file from the latest update check, left in place after
    ''' checkForUpdates returns.
    ''' </summary>
    Public webpageUpdate As String
    ''' <summary>
    ''' Images taken from the assembly's embedded resources at startup; of these, only
    ''' imageBackground is applied here, as the form background.
    ''' </summary>
    Public imageBackground As Bitmap
    Public imageBackgroundBugReport As Bitmap
    Public imageProgram As Bitmap
    Public imageeldeVel As Bitmap
    ''' <summary>
    ''' Cover template; its size fixes the composite canvas, the layout controls' maximums and the
    ''' printed size.
    ''' </summary>
    Public bmpTemplate As System.Drawing.Bitmap
    ''' <summary>
    ''' User photos drawn beneath the template; reset first loads them from default files, and the
    ''' Load buttons replace them.
    ''' </summary>
    Public bmpImage1 As System.Drawing.Bitmap
    Public bmpImage2 As System.Drawing.Bitmap
    Private transColor As Integer
    ''' <summary>
    ''' Path of the last successful Save As; while it is empty, Save behaves as Save As.
    ''' </summary>
    Private SaveImageFilename As String

    ''' <summary>
    ''' Windows Forms and its common dialogs need a single-threaded apartment, so the entry point is
    ''' marked STA before Application.Run starts the message loop.
    ''' </summary>
    <STAThread()> _
    Public Shared Overloads Sub Main()
        System.Windows.Forms.Application.Run(New Main)
    End Sub

#Region "Main"
    ''' <summary>
    ''' Settings are loaded before Form_Setup because Form_Setup reads the saved window bounds
    ''' through GetReg; with no CONFIG.DAT, the current bounds remain as defaults.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loadingForm As Splash
        ' TrimEnd strips trailing backslashes, so a drive root such as "C:\" becomes "C:", and
        ' the config path then reads "C:\CONFIG.DAT" without a doubled separator; a share path
        ' keeps its leading "\\".
        ApplicationFolder = Environment.CurrentDirectory.TrimEnd("\")
        LoadConfigFile(ApplicationFolder & "\CONFIG.DAT")
        Form_Setup()
        ' Resource names carry the root namespace prefix used for manifest resources; a name that
        ' does not match yields no stream, and the Bitmap constructor then throws, uncaught here.
        imageBackground = New System.Drawing.Bitmap(GetEmbeddedResourceStream("PSPCOVERZ._background.jpg"))
        imageBackgroundBugReport = New System.Drawing.Bitmap(GetEmbeddedResourceStream("PSPCOVERZ._backgroundBugReport.jpg"))
        imageProgram = New System.Drawing.Bitmap(GetEmbeddedResourceStream("PSPCOVERZ._program.jpg"))
        imageeldeVel = New System.Drawing.Bitmap(GetEmbeddedResourceStream("PSPCOVERZ._eldeVelLogo.jpg"))
        Me.BackgroundImage = imageBackground

        ' MainForm is assigned before reset and redraw_image because their failure path,
        ' BugReport, reads the IgnoreBugs setting through MainForm.
        MainForm = Me
        Me.Text = ProgramName & " v" & Application.ProductVersion

        ' reset must come first, because redraw_image reads bmpTemplate, both photos and the eight
        ' layout controls that reset fills.
        reset()
        redraw_image()

        'SPLASH SCREEN
        loadingForm = New Splash
        ' The splash is modeless, and the DoEvents below lets it paint before the slower startup
        ' steps run on this same thread.
        loadingForm.Show()
        splashdisplayed = True
        loadingForm.Button1.Text = "Loading..."
        loadingForm.Label1.Text = "Loading..."
        loadingForm.Button1.Enabled = False
        Application.DoEvents()

        'USAGE STATISTICS
        usageStatistics()

        'END OF SPLASH
        loadingForm.Label1.Text &= vbCrLf & "-" & ProgramName & " Ready-"
        Application.DoEvents()
        ' Saving here persists the Version key written by Form_Setup, plus UsageCount if the
        ' background thread has already stored it.
        SaveConfigFile(ApplicationFolder & "\CONFIG.DAT")
        loadingForm.Button1.Text = "Continue"
        loadingForm.Button1.Enabled = True
        loadingForm.Button1.Focus()
        ' Busy-waits on the UI thread, pumping messages so the splash's Continue button stays
        ' clickable; startup continues only after splashdisplayed is set to False.
        While splashdisplayed
            Application.DoEvents()
        End While

        'SHOW MAIN FORM
        Me.Show()
        Application.DoEvents()

        ' The update check runs after the main form is shown, so any Update dialog opens over a
        ' visible window; this handler blocks while the version file downloads.
        checkForUpdates()
    End Sub

    ''' <summary>
    ''' Window bounds are copied into ConfigArray first and the file is written after, so the saved
    ''' CONFIG.DAT always carries the latest bounds.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Form_Save()
            SaveConfigFile(ApplicationFolder & "\CONFIG.DAT")
            Application.DoEvents()
        Catch ex As Exception
            BugReport("CLOSING", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every caught error in this form funnels here with a short code naming its origin. The dialog
    ''' is skipped when the IgnoreBugs setting is true; the default 0 converts to False, so reports
    ''' appear unless the user turned them off.
    ''' </summary>
    Private Sub BugReport(ByVal errorcode As String, Optional ByVal errorstring As String = "")
        Dim b As BugReport
        Try
            If MainForm.GetReg("IgnoreBugs", 0) = False Then
                ' Cleared first so the text holds only this report; concatenating onto Nothing
                ' yields just the appended text.
                bugtrack = Nothing
                bugtrack &= "ERROR  : " & errorcode & vbCrLf
                bugtrack &= "PRODUCT: " & ProgramName & vbCrLf
                bugtrack &= "VERSION: " & Application.ProductVersion & vbCrLf
                bugtrack &= "OS VERSION: " & GET_OS_VERSION() & vbCrLf
                bugtrack &= errorstring
                b = New BugReport
                b.ShowDialog()
            End If
        Catch ex As Exception
            ' A failure while building or showing the report ends in a plain message box, so
            ' BugReport never calls itself.
            MsgBox("Could Not Send Bug Report" & vbCrLf & ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Menu path: a True result means the Update dialog was already shown, so only the up-to-date
    ''' case needs a message here.
    ''' </summary>
    Private Sub CheckForUpdates_click()
        If checkForUpdates() = False Then
            MsgBox("You have the most current version", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Downloads the version file and compares its first line with the running version. getWebPage
    ''' returns an empty string on any download failure, which ends here as False, so being offline
    ''' looks the same as being up to date.
    ''' </summary>
    Private Function checkForUpdates() As Boolean
        Try
            webpageUpdate = getWebPage(URL_UPDATE_VERSION)
            If webpageUpdate <> "" Then
                ' Splitting on CR keeps only the first line; a trailing LF stays with the next
                ' element and never reaches CheckVersion.
                If CheckVersion(webpageUpdate.Split(vbCr)(0)) Then
                    Dim f As New Update
                    f.ShowDialog()
                    Return True
                Else
                    Return False
                End If
            End If
            Return False
        Catch ex As Exception
            BugReport("CFU", ex.Message)
        End Try
    End Function

    Private Function CheckVersion(ByVal VersionInfo As String) As Boolean
        Try
            Dim current As String = Application.ProductVersion
            If New Version(current) < New Version(VersionInfo) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            BugReport("CV", ex.Message)
        End Try
    End Function

#Region "USAGE STATISTICS"
    ''' <summary>
    ''' Reporting runs on a background thread so the network cannot hold up the splash, and
    ''' IsBackground lets the process exit without waiting for it.
    ''' </summary>
    Private Sub usageStatistics()
        Try
            UsageThread = New Threading.Thread(AddressOf UsageStatisticsThread)
            UsageThread.Name = "UsageThread"
            UsageThread.IsBackground = True
            UsageThread.Start()
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    ''' <summary>
    ''' Counts launches in the UsageCount setting and sends one GET request carrying product, host
    ''' name, version, OS and that count. Every failure is swallowed, so statistics never interrupt
    ''' the user.
    ''' </summary>
    Private Sub UsageStatisticsThread()
        Try
            Dim uriGetRequest As Uri
            Dim webpage As String
            Dim usage As String = GetReg("UsageCount", 0)
            ' GetReg returns stored text, so "5" + 1 becomes 6 through late binding and is stored
            ' back as text.
            usage = usage + 1
            SetReg("UsageCount", usage)
            Dim uriGetString As String
            uriGetString = "http://vendor.example/cgi-bin/usage.cgi" & _
                    "?title=" & ProgramName & _
                    "&name=" & Dns.GetHostName() & _
                    "&version=" & Application.ProductVersion & _
                    "&os=" & GET_OS_VERSION() & _
                    "&usage=" & usage
            uriGetRequest = New Uri(uriGetString)
            Dim objRequest As System.Net.WebRequest
            Dim objResponse As System.Net.WebResponse
            Dim objStreamReader As StreamReader
            objRequest = System.Net.WebRequest.Create(uriGetRequest)
            objResponse = objRequest.GetResponse
            objStreamReader = New StreamReader(objResponse.GetResponseStream, System.Text.Encoding.ASCII)
            ' The response body is read to the end so the request completes; its content is not
            ' used.
            webpage = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objResponse.Close()
        Catch ex As Exception
            'silent catch
        End Try
    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' Draws the composite at (25, 25) at the template's pixel size. A print Graphics measures in
    ''' hundredths of an inch by default, so a 600 x 400 template prints at about 6 x 4 inches, a
    ''' quarter inch in from the page origin.
    ''' </summary>
    Private Sub PrintDocumentHandler(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim g As Graphics
        Try
            If PictureBox1.Image IsNot Nothing Then
                g = e.Graphics
                g.DrawImage(PictureBox1.Image, 25, 25, bmpTemplate.Width, bmpTemplate.Height)
            End If
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is printed until a composite exists; the page itself is produced by PrintDocument1's
    ''' PrintPage handlers.
    ''' </summary>
    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If PictureBox1.Image IsNot Nothing Then
                ' Removed first, so repeated prints keep one added handler instead of piling them up.
                RemoveHandler PrintDocument1.PrintPage, AddressOf PrintDocumentHandler
                AddHandler PrintDocument1.PrintPage, AddressOf PrintDocumentHandler
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    ''' <summary>
    ''' The preview renders through the same PrintDocument1, so it reflects the current page
    ''' settings and the same PrintPage drawing that Print uses.
    ''' </summary>
    Private Sub PrintPreview()
        Try
            Dim ppd As New PrintPreviewDialog
            ppd.TopMost = True
            ppd.WindowState = FormWindowState.Maximized
            Dim controller As System.Drawing.Printing.PrintController = PrintDocument1.PrintController
            ppd.Document = PrintDocument1
            ppd.ShowDialog()
            PrintDocument1.PrintController = controller
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    ''' <summary>
    ''' Same drawing as PrintDocumentHandler; as a Handles handler, it runs for every PrintDocument1
    ''' page, preview pages included.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
        Handles PrintDocument1.PrintPage
        Dim g As Graphics
        Try
            g = e.Graphics
            g.DrawImage(PictureBox1.Image, 25, 25, bmpTemplate.Width, bmpTemplate.Height)
        Catch ex As Exception
            'silent fail
        End Try
    End Sub

    ''' <summary>
    ''' The dialog starts from the document's current defaults and copies its result back only on
    ''' OK, so Cancel leaves earlier settings untouched.
    ''' </summary>
    Private Sub PrintPageSetup()
        Try
            PageSetupDialog1.Document = PrintDocument1
            PageSetupDialog1.AllowPrinter = True
            With PageSetupDialog1
                .PageSettings = PrintDocument1.DefaultPageSettings
            End With

            If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
                PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Every position, size and hidden crop control redraws the composite on each change, so the
    ''' preview follows the numbers; values assigned in reset raise these handlers too.
    ''' </summary>
    Private Sub HeightSize1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeightSize1.ValueChanged
        redraw_image()
    End Sub

    Private Sub XSize1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XSize1.ValueChanged
        redraw_image()
    End Sub

    Private Sub YSize1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YSize1.ValueChanged
        redraw_image()
    End Sub

    Private Sub WidthSize1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WidthSize1.ValueChanged
        redraw_image()
    End Sub

    Private Sub LeftCrop1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftCrop1.ValueChanged
        redraw_image()
    End Sub

    Private Sub TopCrop1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopCrop1.ValueChanged
        redraw_image()
    End Sub

    Private Sub BottomCrop1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomCrop1.ValueChanged
        redraw_image()
    End Sub

    Private Sub RightCrop1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightCrop1.ValueChanged
        redraw_image()
    End Sub

    ''' <summary>
    ''' Replaces photo 1 with the chosen file and redraws, keeping the layout numbers, so the new
    ''' photo is stretched into the same rectangle. Cancel changes nothing; an unreadable file is
    ''' reported after the path box has changed but before the picture does.
    ''' </summary>
    Private Sub ButtonImage1Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImage1Load.Click
        Dim result As DialogResult = Nothing
        Try
            'Set up the properties of the OpenFileDialog
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.AddExtension = True
            OpenFileDialog1.DefaultExt = ".JPG"
            OpenFileDialog1.Title = "Choose Your Image1 File"
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.Filter = "JPG FILES(*.JPG)|*.JPG|GIF FILES(*.GIF)|*.GIF|All files (*.*)|*.*"
            ' FilterIndex is one-based, so 1 preselects the JPG entry.
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.RestoreDirectory = True
            'Display the Dialog - setting answer to OK (1) or CANCEL(2)
            result = OpenFileDialog1.ShowDialog()
            'If OK was clicked (=1) then get the file name in the textfield
            If result = DialogResult.OK Then
                TextBoxImage1Load.Text = OpenFileDialog1.FileName
                ' A Bitmap built from a path keeps that file open for as long as the bitmap lives,
                ' so the replaced one is disposed once the picture box no longer shows it.
                Dim previous As Bitmap = bmpImage1
                bmpImage1 = New System.Drawing.Bitmap(TextBoxImage1Load.Text)

                'LOAD WINDOW WITH PICTURES
                PictureBoxImage1.Image = bmpImage1
                If previous IsNot Nothing Then previous.Dispose()
                Label1W.Text = "Width: " & bmpImage1.Width
                Label1H.Text = "Height: " & bmpImage1.Height
                redraw_image()
            End If
        Catch ex As Exception
            BugReport("ButtonImage1Load_Click", ex.Message)
        End Try
    End Sub

    Private Sub YSize2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YSize2.ValueChanged
        redraw_image()
    End Sub

    Private Sub WidthSize2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WidthSize2.ValueChanged
        redraw_image()
    End Sub

    Private Sub HeightSize2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeightSize2.ValueChanged
        redraw_image()
    End Sub

    Private Sub XSize2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XSize2.ValueChanged
        redraw_image()
    End Sub

    ''' <summary>
    ''' Mirror of ButtonImage1Load_Click for photo 2 and its own tab controls.
    ''' </summary>
    Private Sub ButtonImage2Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImage2Load.Click
        Dim result As DialogResult = Nothing
        Try
            'Set up the properties of the OpenFileDialog
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.AddExtension = True
            OpenFileDialog1.DefaultExt = ".JPG"
            OpenFileDialog1.Title = "Choose Your Image2 File"
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.Filter = "JPG FILES(*.JPG)|*.JPG|GIF FILES(*.GIF)|*.GIF|All files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.RestoreDirectory = True
            'Display the Dialog - setting answer to OK (1) or CANCEL(2)
            result = OpenFileDialog1.ShowDialog()
            'If OK was clicked (=1) then get the file name in the textfield
            If result = DialogResult.OK Then
                TextBoxImage2Load.Text = OpenFileDialog1.FileName
                Dim previous As Bitmap = bmpImage2
                bmpImage2 = New System.Drawing.Bitmap(TextBoxImage2Load.Text)
                'LOAD WINDOW WITH PICTURES
                PictureBoxImage2.Image = bmpImage2
                If previous IsNot Nothing Then previous.Dispose()
                Label2W.Text = "Width: " & bmpImage2.Width
                Label2H.Text = "Height: " & bmpImage2.Height
                redraw_image()
            End If
        Catch ex As Exception
            BugReport("ButtonImage2Load_Click", ex.Message)
        End Try
    End Sub

    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes Nothing for both arguments, neither of which PrintButton_Click reads.
    ''' </summary>
    Private Sub MenuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        PrintButton_Click(Nothing, Nothing)
    End Sub

    Private Sub MenuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        PrintPreview()
    End Sub

    Private Sub MenuOnlineHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Process.Start(URL_HELP)
    End Sub

    Private Sub MenuForums_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Process.Start(URL_FORUMS)
    End Sub

    Private Sub MenuViewWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Process.Start(URL_HOME)
    End Sub

    Private Sub MenuCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        CheckForUpdates_click()
    End Sub

    Private Sub MenuSupportWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Process.Start(URL_SUPPORT)
    End Sub

    ''' <summary>
    ''' Opens the report dialog with code "NONE" so users can write in without an error having
    ''' occurred; the IgnoreBugs setting still applies.
    ''' </summary>
    Private Sub MenuSubmitBugReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        BugReport("NONE", "User Submission")
    End Sub

    Private Sub MenuDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim donateForm As Donate
        donateForm = New Donate
        donateForm.ShowDialog()
    End Sub

    Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim aboutForm As About
        aboutForm = New About
        aboutForm.ShowDialog()
    End Sub

    Private Sub MenuPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        PrintPageSetup()
    End Sub

    ''' <summary>
    ''' The first Save acts as Save As; later Saves overwrite that same file without asking.
    ''' </summary>
    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Try
            If SaveImageFilename <> "" Then
                SavePicture("save")
            Else
                SavePicture("saveas")
            End If
        Catch ex As Exception
            BugReport("MenuSave_Click", ex.Message)
        End Try
    End Sub

    Private Sub MenuSaveImageAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        SavePicture("saveas")
    End Sub

    Private Sub MenuSaveLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        MsgBox("Not Yet Implemented")
    End Sub

    Private Sub MenuLoadLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        MsgBox("Not Yet Implemented")
    End Sub

    ''' <summary>
    ''' A savetype of "save" writes straight to SaveImageFilename, while any other value shows the
    ''' dialog. Either way, the written image is the composite held by PictureBox1 at full template
    ''' size, not the stretched on-screen view.
    ''' </summary>
    Private Sub SavePicture(ByVal savetype As String)
        Dim saving As SaveFileDialog = New SaveFileDialog()
        Try
            Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
            Dim myImageCodecInfos As System.Drawing.Imaging.ImageCodecInfo()
            Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters
            Dim myImageCodecInfoJPG As System.Drawing.Imaging.ImageCodecInfo

            'Get the array of ImageCodecInfo objects.
            myImageCodecInfos = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
            'Find the index of the JPEG file.
            myImageCodecInfoJPG = Nothing
            ' The loop keeps the last encoder whose MIME type is image/jpeg; with no match, the
            ' variable stays Nothing.
            For Each myImageCodecInfo In myImageCodecInfos
                If myImageCodecInfo.MimeType = "image/jpeg" Then
                    myImageCodecInfoJPG = myImageCodecInfo
                End If
            Next myImageCodecInfo

            ' Get an EncoderParameters object. 
            myEncoderParameters = New System.Drawing.Imaging.EncoderParameters()

            ' You can save as jpg quality of 0 - 100
            myEncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 95L)

            If savetype = "save" Then
                PictureBox1.Image.Save(SaveImageFilename, myImageCodecInfoJPG, myEncoderParameters)
            Else
                'Set the Various Parameters
                saving.AddExtension = True
                saving.DefaultExt = ".JPG"
                saving.Title = "Save Image As"
                saving.Filter = "Jpeg FILES(*.JPG)|*.JPG|All files (*.*)|*.*"
                saving.FilterIndex = 1
                saving.RestoreDirectory = True
                saving.InitialDirectory = ApplicationFolder
                If saving.ShowDialog() = DialogResult.OK Then
                    PictureBox1.Image.Save(saving.FileName, myImageCodecInfoJPG, myEncoderParameters)
                    ' Recorded only after a successful write, so a later Save reuses this path.
                    SaveImageFilename = saving.FileName
                End If
            End If
        Catch ex As Exception
            BugReport("SavePicture", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the default template and photos by relative name, which resolve against the working
    ''' directory, then bounds every layout control by the template's size.
    ''' </summary>
    Private Sub reset()
        Try
            'LOAD WINDOW WITH PICTURES
            TextBoxTemplate.Text = "PSPTemplateBlack.gif"
            TextBoxImage1Load.Text = "PSPTop.jpg"
            TextBoxImage2Load.Text = "PSPBottom.jpg"
            bmpTemplate = New System.Drawing.Bitmap(TextBoxTemplate.Text)
            bmpImage1 = New System.Drawing.Bitmap(TextBoxImage1Load.Text)
            bmpImage2 = New System.Drawing.Bitmap(TextBoxImage2Load.Text)

            'LOAD WINDOW WITH PICTURES
            PictureBoxImage1.Image = bmpImage1
            Label1W.Text = "Width: " & bmpImage1.Width
            Label1H.Text = "Height: " & bmpImage1.Height
            'LOAD WINDOW WITH PICTURES
            PictureBoxImage2.Image = bmpImage2
            Label2W.Text = "Width: " & bmpImage2.Width
            Label2H.Text = "Height: " & bmpImage2.Height

            'LOAD CONTROL MAXIMUMS THAT ARE THE SAME AS THE TEMPLATE IMAGE
            YSize1.Maximum = bmpTemplate.Height
            XSize1.Maximum = bmpTemplate.Width
            YSize1.Value = 0
            XSize1.Value = 0
            WidthSize1.Maximum = bmpTemplate.Width
            HeightSize1.Maximum = bmpTemplate.Height
            ' The starting width is the smaller of photo and template: a 700-pixel photo on a
            ' 480-pixel template starts at 480, while a 300-pixel photo starts at 300.
            WidthSize1.Value = IIf(bmpImage1.Width < bmpTemplate.Width, bmpImage1.Width, bmpTemplate.Width)
            HeightSize1.Value = IIf(bmpImage1.Height < bmpTemplate.Height, bmpImage1.Height, bmpTemplate.Height)
            HeightSize1.Value = 310

            YSize2.Maximum = bmpTemplate.Height
            XSize2.Maximum = bmpTemplate.Width
            YSize2.Value = 0
            XSize2.Value = 0
            WidthSize2.Maximum = bmpTemplate.Width
            HeightSize2.Maximum = bmpTemplate.Height
            WidthSize2.Value = IIf(bmpImage2.Width < bmpTemplate.Width, bmpImage2.Width, bmpTemplate.Width)
            HeightSize2.Value = IIf(bmpImage2.Height < bmpTemplate.Height, bmpImage2.Height, bmpTemplate.Height)
            ' With photo 1 at Y 0 and 310 high, starting photo 2 at Y 310 stacks it directly
            ' below. These fixed values need a template at least 310 pixels high; otherwise the
            ' assignment exceeds Maximum, throws, and the reset is reported.
            YSize2.Value = 310
            HeightSize2.Value = 310

        Catch ex As Exception
            BugReport("Reset", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the composite from scratch on every change. A blank canvas of template size
    ''' receives photo 2, then photo 1 on top where they overlap, then the template with one color
    ''' made transparent, so the photos show only where the template has that color.
    ''' </summary>
    Private Sub redraw_image()
        Try
            Dim composite As New Bitmap(bmpTemplate.Width, bmpTemplate.Height)
            ' Transparency is applied to a copy, so bmpTemplate keeps the original color for the
            ' GetPixel read on the next redraw.
            Dim frame As New Bitmap(bmpTemplate)
            Dim gDrawing As Graphics
            gDrawing = Graphics.FromImage(composite)

            'LAYOUT User images
            gDrawing.DrawImage(bmpImage2, XSize2.Value, YSize2.Value, WidthSize2.Value, HeightSize2.Value)
            gDrawing.DrawImage(bmpImage1, XSize1.Value, YSize1.Value, WidthSize1.Value, HeightSize1.Value)

            'LAYOUT TEMPLATE
            frame.MakeTransparent(bmpTemplate.GetPixel(50, 50))
            gDrawing.DrawImage(frame, 0, 0)

            'LOAD WINDOW WITH PICTURES
            Dim previous As Image = PictureBox1.Image
            PictureBox1.Image = composite
            'REMOVE DISPOSABLE IMAGES FROM MEMORY
            If previous IsNot Nothing Then previous.Dispose()
            frame.Dispose()
            'REMOVE DISPOSABLE GRAPHICS FROM MEMORY
            gDrawing.Dispose()
        Catch ex As Exception
            BugReport("redraw_image", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps in a new template and redraws; FilterIndex 2 preselects GIF, matching the default
    ''' template's file type.
    ''' </summary>
    Private Sub TemplateLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTemplateLoad.Click
        Dim result As DialogResult = Nothing
        Try

            'Set up the properties of the OpenFileDialog
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.AddExtension = True
            OpenFileDialog1.DefaultExt = ".JPG"
            OpenFileDialog1.Title = "Choose Your Template Image"
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.Filter = "JPG FILES(*.JPG)|*.JPG|GIF FILES(*.GIF)|*.GIF|All files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True
            'Display the Dialog - setting answer to OK (1) or CANCEL(2)
            result = OpenFileDialog1.ShowDialog()
            'If OK was clicked (=1) then get the file name in the textfield
            If result = DialogResult.OK Then
                TextBoxTemplate.Text = OpenFileDialog1.FileName
                Dim previous As Bitmap = bmpTemplate
                bmpTemplate = New System.Drawing.Bitmap(TextBoxTemplate.Text)
                If previous IsNot Nothing Then previous.Dispose()
                redraw_image()
            End If
        Catch ex As Exception
            BugReport("TemplateLoad", ex.Message)
        End Try
    End Sub


    Private Sub SaveLayout_Click()
        Dim sLayoutString As String
        Dim FolderSelected As FolderBrowserDialog = New FolderBrowserDialog
        Try
            FolderSelected.RootFolder() = ApplicationFolder
            FolderSelected.ShowNewFolderButton = True
            If FolderSelected.ShowDialog = Windows.Forms.DialogResult.OK Then
                'SAVE IMAGES
                bmpImage1.Save("image1.jpg", Imaging.ImageFormat.Jpeg)
                bmpImage2.Save("image2.jpg", Imaging.ImageFormat.Jpeg)
                bmpTemplate.Save("template.jpg", Imaging.ImageFormat.Jpeg)
                ' Eight values joined by "|": X, Y, width and height for photo 1, then the same
                ' for photo 2. The reset defaults give something like "0|0|480|310|0|310|480|310".
                sLayoutString = (XSize1.Value & _
                          "|" & YSize1.Value & _
                          "|" & WidthSize1.Value & _
                          "|" & HeightSize1.Value & _
                          "|" & XSize2.Value & _
                          "|" & YSize2.Value & _
                          "|" & WidthSize2.Value & _
                          "|" & HeightSize2.Value)
            End If
        Catch ex As Exception

        End Try
    End Sub

#Region "Comm"
    ''' <summary>
    ''' Downloads an entire response body decoded as ASCII. Any failure returns an empty string,
    ''' which callers treat as no data; only a failure whose message is exactly the English 404 text
    ''' stays out of BugReport.
    ''' </summary>
    Public Function getWebPage(ByVal URL As String) As String
        Try
            Dim uriGetRequest As Uri
            Dim webpage As String
            uriGetRequest = New Uri(URL)
            Dim objRequest As System.Net.WebRequest
            Dim objResponse As System.Net.WebResponse
            Dim objStreamReader As StreamReader
            objRequest = System.Net.WebRequest.Create(uriGetRequest)
            objResponse = objRequest.GetResponse
            objStreamReader = New StreamReader(objResponse.GetResponseStream, System.Text.Encoding.ASCII)
            webpage = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objResponse.Close()
            Return webpage
        Catch ex As Exception
            getWebPage = ""
            If ex.Message <> "The remote server returned an error: (404) Not Found." Then
                BugReport("GWP:" & URL, ex.Message)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Registry-based counterparts of SetReg and GetReg that store values under the current user's
    ''' Software key named after ProgramName; GetValue returns the supplied default when the value
    ''' is absent.
    ''' </summary>
    Public Sub SetRegOLD(ByVal key As String, ByVal value As Object)
        Try
            Dim reg As Microsoft.Win32.RegistryKey
            Dim sk1 As Microsoft.Win32.RegistryKey
            reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
            sk1 = reg.CreateSubKey(ProgramName)
            sk1.SetValue(key, value)
        Catch ex As Exception
            BugReport("SETREGISTRY:" & key.ToString, ex.Message)
        End Try
    End Sub
    Public Function GetRegOLD(ByVal key As String, ByVal value As Object) As Object
        Try
            Dim reg As Microsoft.Win32.RegistryKey
            reg = Microsoft.Win32.Registry.CurrentUser
            reg = reg.OpenSubKey("SOFTWARE\" & ProgramName)
            value = reg.GetValue(key, value)
            Return value
        Catch ex As Exception
            BugReport("GETREGISTRY:" & key.ToString, ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Inserts or updates one setting. Given {"LEFT|10"}, SetReg("TOP", 20) appends to make
    ''' {"LEFT|10", "TOP|20"}, and SetReg("LEFT", 5) then rewrites the first element in place. Keys
    ''' match on the text before the first "|", and Nothing is stored as an empty value.
    ''' </summary>
    Public Sub SetReg(ByVal key As String, ByVal value As Object)
        Try
            If value Is Nothing Then value = ""
            If ConfigArray Is Nothing Then
                ReDim ConfigArray(0)
                ConfigArray(0) = key & "|" & value
            Else
                For k As Integer = 0 To ConfigArray.Length - 1
                    If ConfigArray(k).Split("|")(0) = key Then
                        ConfigArray(k) = key & "|" & value
                        Exit Sub
                    End If
                Next
                ' ReDim Preserve to the current Length grows the array by exactly one slot, which
                ' the next line fills.
                ReDim Preserve ConfigArray(ConfigArray.Length)
                ConfigArray(ConfigArray.Length - 1) = key & "|" & value
            End If
        Catch ex As Exception
            BugReport("SETREGISTRY:" & key.ToString, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the text after the first "|" of the first matching line, or the supplied default
    ''' when the key or the whole list is missing. Numbers come back as strings, e.g. "640" for
    ''' "WIDTH|640", and callers rely on implicit conversion; a "|" inside a stored value truncates
    ''' what is read.
    ''' </summary>
    Public Function GetReg(ByVal key As String, ByVal value As Object) As Object
        Try
            If ConfigArray Is Nothing Then Return value
            For k As Integer = 0 To ConfigArray.Length - 1
                If ConfigArray(k).Split("|")(0) = key Then
                    value = ConfigArray(k).Split("|")(1)
                    Return value
                End If
            Next
            Return value
        Catch ex As Exception
            BugReport("GETREGISTRY:" & key.ToString, ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' A missing file leaves ConfigArray as it was, so every GetReg falls back to its default.
    ''' </summary>
    Private Sub LoadConfigFile(ByVal filename As String)
        If File.Exists(filename) Then FileToArray(filename, ConfigArray)
    End Sub
    Private Sub SaveConfigFile(ByVal filename As String)
        ArrayToFile(filename, ConfigArray)
    End Sub
#End Region

#Region "UTILS"
    Public colAlternate As Color = Color.FromArgb(RGB(240, 240, 245))
    Public Property AlternateColor() As Color
        Get
            Return colAlternate
        End Get
        Set(ByVal Value As Color)
            colAlternate = Value
        End Set
    End Property
    ''' <summary>
    ''' Colors rows in pairs, the even row with AlternateColor and the odd row with the window
    ''' color, only while EnableRowColor is true. Indexing past the last item raises
    ''' ArgumentOutOfRangeException, which ends the loop quietly.
    ''' </summary>
    Private Function AlternateRowColors(ByVal lv As ListView) As Boolean
        Dim intRowCounter As Integer
        Try
            If MainForm.GetReg("EnableRowColor", True) = True Then
                For intRowCounter = 0 To lv.Items.Count Step 2
                    lv.Items(intRowCounter).BackColor = AlternateColor
                    lv.Items(intRowCounter + 1).BackColor = SystemColors.Window
                Next
            End If
        Catch ex_ArgumentOutOfRange As ArgumentOutOfRangeException
            'to get here, the listview is usually empty
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error while alternating row colors...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Stores the running version and applies the saved window bounds; each GetReg gets the current
    ''' value as its default, so a missing key leaves that edge unchanged.
    ''' </summary>
    Public Sub Form_Setup()
        SetReg("Version", Application.ProductVersion)
        Me.Left = GetReg("LEFT", Me.Left)
        Me.Top = GetReg("TOP", Me.Top)
        Me.Width = GetReg("WIDTH", Me.Width)
        Me.Height = GetReg("HEIGHT", Me.Height)
        Me.Text = ProgramName & " v" & Application.ProductVersion
    End Sub
    ''' <summary>
    ''' Skipped while minimized, so the stored bounds stay those of the last normal window.
    ''' </summary>
    Public Sub Form_Save()
        If Me.WindowState <> FormWindowState.Minimized Then
            SetReg("LEFT", Me.Left)
            SetReg("TOP", Me.Top)
            SetReg("WIDTH", Me.Width)
            SetReg("HEIGHT", Me.Height)
        End If
    End Sub
    ''' <summary>
    ''' Stores each column width under the list view's name plus the column index, so column 0 of a
    ''' view named Files uses key "Files0". Load_Listview_Columns_Width reads the same keys, with
    ''' the current widths as defaults.
    ''' </summary>
    Public Sub Save_Listview_Columns_Width(ByVal lv As ListView)
        Try
            Dim lngCounter As Integer
            For lngCounter = 0 To (lv.Columns.Count - 1)
                SetReg(lv.Name & lngCounter.ToString.Trim(" "), lv.Columns.Item(lngCounter).Width)
                colsetup = colsetup & lv.Name & ".Columns(" & lngCounter.ToString & ").Width = " & lv.Columns.Item(lngCounter).Width.ToString & vbCrLf
            Next
        Catch ex As Exception
            BugReport("SLCW:" & lv.Name, ex.Message)
        End Try
    End Sub
    Public Sub Load_Listview_Columns_Width(ByVal lv As ListView)
        Try
            Dim lngCounter As Integer
            For lngCounter = 0 To (lv.Columns.Count - 1)
                lv.Columns.Item(lngCounter).Width = GetReg(lv.Name & lngCounter.ToString.Trim(" "), lv.Columns.Item(lngCounter).Width)
            Next
        Catch ex As Exception
            BugReport("LLCW:" & lv.Name, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a text file line by line through legacy file numbers, growing the ByRef array one
    ''' element per line. An empty file leaves the array untouched, and any error is swallowed,
    ''' keeping whatever lines were read so far.
    ''' </summary>
    Public Sub FileToArray(ByVal filename As String, ByRef TheArray() As String)
        Dim TextLine As String
        Dim FileNumber As Short
        Dim LineCount As Integer
        Try
            FileNumber = FreeFile()
            FileOpen(FileNumber, filename, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Do While Not EOF(FileNumber)
                TextLine = LineInput(FileNumber)
                ReDim Preserve TheArray(LineCount)
                TheArray(LineCount) = TextLine
                LineCount = LineCount + 1
            Loop
            FileClose(FileNumber)
        Catch ex As Exception
            'do nothing here!
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the file from scratch, one element per line, locked against other readers and
    ''' writers while open; a Nothing array makes UBound fail, which is reported as "ATF".
    ''' </summary>
    Public Sub ArrayToFile(ByVal filename As String, ByRef TheArray() As String)
        Dim FileNumber As Short
        Dim ArrayIndex As Integer
        Try
            FileNumber = FreeFile()
            FileOpen(FileNumber, filename, OpenMode.Output, OpenAccess.Default, OpenShare.LockReadWrite)
            For ArrayIndex = 0 To UBound(TheArray)
                PrintLine(FileNumber, TheArray(ArrayIndex))
            Next
            FileClose(FileNumber)
        Catch ex As Exception
            BugReport("ATF:" & filename, ex.Message)
        End Try
    End Sub
#Region "SORTING"
    ''' <summary>
    ''' In-place quicksort, largest first: the middle element is the pivot, two cursors walk inward
    ''' swapping pairs on the wrong side, then each side is sorted recursively. The midpoint uses
    ''' floating division and rounds to even, so bounds 0 and 3 give index 2.
    ''' </summary>
    Public Sub QuickSortStringsDescending(ByRef sarray() As Object, ByRef inLow As Integer, ByRef inHi As Integer)
        Try
            Dim pivot As String
            Dim tmpSwap As String
            Dim tmpLow As Integer
            Dim tmpHi As Integer
            tmpLow = inLow
            tmpHi = inHi
            pivot = sarray((inLow + inHi) / 2)
            While (tmpLow <= tmpHi)
                ' The tmpLow < inHi and tmpHi > inLow guards keep both cursors inside the range
                ' even when every element equals the pivot.
                While ((sarray(tmpLow) > pivot) And (tmpLow < inHi))
                    tmpLow = tmpLow + 1
                End While
                While ((pivot > sarray(tmpHi)) And (tmpHi > inLow))
                    tmpHi = tmpHi - 1
                End While
                If (tmpLow <= tmpHi) Then
                    tmpSwap = sarray(tmpLow)
                    sarray(tmpLow) = sarray(tmpHi)
                    sarray(tmpHi) = tmpSwap
                    tmpLow = tmpLow + 1
                    tmpHi = tmpHi - 1
                End If
            End While
            If (inLow < tmpHi) Then QuickSortStringsDescending(sarray, inLow, tmpHi)
            If (tmpLow < inHi) Then QuickSortStringsDescending(sarray, tmpLow, inHi)
        Catch ex As Exception
            BugReport("QSSD", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of the descending sort with the comparisons reversed; although the array is passed
    ''' ByVal, it is a reference, so its elements are still sorted in place for the caller.
    ''' </summary>
    Public Sub QuickSortStringsAscending(ByVal sarray() As String, ByVal inLow As Long, ByVal inHi As Long)
        Try
            Dim pivot As String
            Dim tmpSwap As String
            Dim tmpLow As Long
            Dim tmpHi As Long
            tmpLow = inLow
            tmpHi = inHi
            pivot = sarray((inLow + inHi) / 2)
            While (tmpLow <= tmpHi)
                While ((sarray(tmpLow) < pivot) And (tmpLow < inHi))
                    tmpLow = tmpLow + 1
                End While
                While ((pivot < sarray(tmpHi)) And (tmpHi > inLow))
                    tmpHi = tmpHi - 1
                End While
                If (tmpLow <= tmpHi) Then
                    tmpSwap = sarray(tmpLow)
                    sarray(tmpLow) = sarray(tmpHi)
                    sarray(tmpHi) = tmpSwap
                    tmpLow = tmpLow + 1
                    tmpHi = tmpHi - 1
                End If
            End While
            If (inLow < tmpHi) Then QuickSortStringsAscending(sarray, inLow, tmpHi)
            If (tmpLow < inHi) Then QuickSortStringsAscending(sarray, tmpLow, inHi)
        Catch ex As Exception
            BugReport("QSSA", ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Each line becomes one item: the text before the first "|" is the item text, and each further
    ''' field becomes a subitem, so "a|b|c" gives item "a" with subitems "b" and "c". A missing file
    ''' leaves the list untouched.
    ''' </summary>
    Public Sub read_listview(ByVal lv As ListView, ByVal fn As String)
        Dim i, c As Integer
        Dim lvi As ListViewItem
        Dim a() As String
        Dim TheArray() As Object = Nothing
        Try
            If Not File.Exists(fn) Then Exit Sub
            FileToArray(fn, TheArray)
            lv.Items.Clear()
            For c = 0 To UBound(TheArray)
                a = Split(TheArray(c), "|")
                lvi = lv.Items.Add(a(0))
                For i = 0 To UBound(a) - 1
                    lvi.SubItems.Add(a(i + 1))
                Next
            Next
        Catch ex As Exception
            BugReport("RLV:" & lv.Name, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inverse of read_listview, joining item and subitem texts with "|" on each line. An empty
    ''' list deletes the file instead of writing an empty one, and the inner handler catches write
    ''' errors so FileClose still runs.
    ''' </summary>
    Public Sub write_listview(ByVal lv As ListView, ByVal filename As String)
        Dim i, c As Integer
        Dim FileNumber As Short
        Dim x As String
        Try
            If lv.Items.Count > 0 Then
                FileNumber = FreeFile()
                Try
                    FileOpen(FileNumber, filename, OpenMode.Output, OpenAccess.Default, OpenShare.LockReadWrite)
                    For c = 0 To lv.Items.Count - 1
                        x = ""
                        For i = 0 To lv.Items.Item(c).SubItems.Count - 1
                            If x = "" Then
                                x = lv.Items.Item(c).SubItems.Item(i).Text
                            Else
                                x += "|" + lv.Items.Item(c).SubItems.Item(i).Text
                            End If
                        Next
                        PrintLine(FileNumber, x)
                    Next
                Catch ex As Exception
                    MsgBox("Could Not Write To File " & filename & vbCrLf & vbCrLf & "ERROR: " & ex.Message, MsgBoxStyle.Exclamation)
                End Try
                FileClose(FileNumber)
            Else
                File.Delete(filename)
            End If
        Catch ex As Exception
            BugReport("WLV:" & lv.Name, ex.Message)
        End Try
    End Sub

#Region "ENCODING"
    ''' <summary>
    ''' Reverses EncryptString. Each four-digit block after the first holds a character plus the sum
    ''' of all earlier characters, so subtracting the previous block leaves just that character; the
    ''' first block is the first character's code. Malformed input returns an empty string.
    ''' </summary>
    Public Function DecryptString(ByVal s As String) As String
        Dim r As String = ""
        Dim t As String = ""
        Dim c As Integer

        Try
            For c = s.Length - 4 To 4 Step -4
                t = CDbl(s.Substring(c, 4)) - CDbl(s.Substring(c - 4, 4))
                r = Chr(CInt(t)) & r
            Next
            r = Chr(CInt(s.Substring(0, 4))) & r
            Return r
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Writes each character as a four-digit number: the first as its code, each later one as its
    ''' code plus the codes of all characters before it. "ABC" becomes 0065, 66+65 = 0131 and 67+131
    ''' = 0198, giving "006501310198". The input must not be empty, since Substring(0, 1) is read
    ''' first.
    ''' </summary>
    Public Function EncryptString(ByVal s As String) As String
        Dim c As Integer
        Dim r As String = ""
        Dim a As Integer = 0
        r = Format(Asc(s.Substring(0, 1)), "0000")
        For c = 1 To s.Length - 1
            a = a + Asc(s.Substring(c - 1, 1))
            r = r & Format(Asc(s.Substring(c, 1)) + a, "0000")
        Next
        Return r
    End Function
    ''' <summary>
    ''' Sums the character codes of the upper-cased string and keeps the first three decimal digits:
    ''' "ab" becomes "AB", 65 + 66 = 131, result "131". A sum under 100, such as from an empty
    ''' string, has too few digits, and Substring throws.
    ''' </summary>
    Public Function GetCRC(ByVal s As String) As String
        Dim i As Integer = 0
        Dim c As String = Nothing
        c = s
        c = c.ToUpper
        For t As Integer = 0 To c.Length - 1
            i += Asc(c.Substring(t, 1))
        Next
        c = i.ToString.Substring(0, 3)
        Return c
    End Function
#End Region
    Protected Function GetEmbeddedResourceStream(ByVal ResourceName As String) As Stream
        Return System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(ResourceName)
    End Function
    ''' <summary>
    ''' Returns the text between the first StartText at or after StartIndex and the next EndText
    ''' after it. In "a&lt;b&gt;x&lt;/b&gt;" with "&lt;b&gt;" and "&lt;/b&gt;", StartPos is 1 and
    ''' EndPos is 5, giving the single character at index 4, "x". A missing start or end marker
    ''' returns an empty string.
    ''' </summary>
    Public Function ScreenScrape(ByVal TextToSearch As String, ByVal StartIndex As Integer, ByVal StartText As String, ByVal EndText As String) As String
        Dim StartPos As Integer
        Dim EndPos As Integer
        Try
            StartPos = TextToSearch.IndexOf(StartText, StartIndex)
            If (StartPos = -1) Then Return ""
            EndPos = TextToSearch.IndexOf(EndText, StartPos + StartText.Length)
            Return TextToSearch.Substring(StartPos + StartText.Length, EndPos - StartPos - StartText.Length)
        Catch
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Maps platform and version numbers to a product name for 9x-family minors 0, 10 and 90 and
    ''' for NT majors 3 to 5 (5.0 is 2000, any other 5.x is XP). Any other version, such as NT 6.1,
    ''' falls back to the framework's OSVersion text.
    ''' </summary>
    Public Function GET_OS_VERSION() As String
        Dim os As OperatingSystem
        Dim osa As String
        Try
            os = Environment.OSVersion
            With os
                Select Case .Platform
                    Case PlatformID.Win32Windows
                        Dim ver As Integer
                        Select Case .Version.Minor
                            Case 0
                                osa = "Windows 95"
                            Case 10
                                ver = .Version.Revision
                                If ver.ToString = "2222A" Then
                                    osa = "Windows 98 Second Edition"
                                Else
                                    osa = "Windows 98"
                                End If
                            Case 90
                                osa = "Windows Me"
                            Case Else
                                osa = Environment.OSVersion.ToString
                        End Select
                    Case PlatformID.Win32NT
                        Select Case .Version.Major
                            Case 3
                                osa = "Windows NT 3.51"
                            Case 4
                                osa = "Windows NT 4.0"
                            Case 5
                                If .Version.Minor = 0 Then
                                    osa = "Windows 2000"
                                Else
                                    osa = "Windows XP"
                                End If
                            Case Else
                                osa = Environment.OSVersion.ToString
                        End Select
                    Case Else
                        osa = Environment.OSVersion.ToString
                End Select
            End With
            Return osa
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Removes one element by shifting the later ones left and shrinking the array by one: {p, q,
    ''' r} at index 1 becomes {p, r}.
    ''' </summary>
    Private Sub DeleteArrayElementByIndex(ByRef a() As String, ByRef elementIndex As Integer)
        Dim ub As Short = UBound(a)
        Dim i As Short
        If elementIndex = ub Then
            ReDim Preserve a(ub - 1)
        Else
            For i = elementIndex To ub - 1
                a(i) = a(i + 1)
            Next
            ReDim Preserve a(ub - 1)
        End If
    End Sub
    ''' <summary>
    ''' Deletes every LF, CR and tab anywhere in the string, then trims spaces from the end only, so
    ''' leading spaces remain.
    ''' </summary>
    Public Function trimGarbage(ByVal s As String) As String
        s = s.Replace(vbLf, "")
        s = s.Replace(vbCr, "")
        s = s.Replace(vbTab, "")
        s = s.TrimEnd(" ")
        Return s
    End Function
#End Region
End Class
