' Checks the main window's jobs from a real start. These are reading CONFIG.DAT for the window
' bounds, loading the default template and photos copied into each work folder, and drawing the
' composite where the photos show through the template's key colour. They also cover replacing the
' template and photos with the load buttons, saving the composite as JPEG, and writing the bounds
' on close. Default photo 1 shows red and photo 2 blue, so one pixel's colour tells which layer is
' on top.
Imports System.Drawing.Imaging
Imports PSPCOVERZ

''' <summary>
''' The jobs of the main window, from the program's own start.
''' </summary>
<Collection("Program")>
Public Class MainWindowTests
    Private ReadOnly vendor As VendorFixture

    Public Sub New(ByVal vendor As VendorFixture)
        Me.vendor = vendor
        vendor.OfferVersion(Nothing)
    End Sub

    ''' <summary>
    ''' Fetched afresh at each use, so each assertion sees the latest redraw.
    ''' </summary>
    Private Shared Function Composite(ByVal m As Main) As Bitmap
        Return DirectCast(Find(Of PictureBox)(m, "PictureBox1").Image, Bitmap)
    End Function

    Private Shared Sub AssertColour(ByVal expected As Color, ByVal actual As Color)
        ' Each channel may be off by less than 40, so JPEG loss passes and 230,20,20 counts as
        ' red; A must be 255, so a transparent pixel never matches.
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) < 40 AndAlso Math.Abs(CInt(expected.G) - actual.G) < 40 AndAlso
                    Math.Abs(CInt(expected.B) - actual.B) < 40 AndAlso actual.A = 255, "expected " & expected.ToString() & ", got " & actual.ToString())
    End Sub

    <Fact>
    Public Sub StartUpReadsConfigLoadsDefaultsAndPassesTheSplash()
        OnUiThread(
            Sub()
                NewWorkFolder()
                ' Written before start so that Load places the window at 30,40 with a size of 600
                ' by 580.
                File.WriteAllLines("CONFIG.DAT", {"LEFT|30", "TOP|40", "WIDTH|600", "HEIGHT|580"})
                Dim m As Main = StartMain()
                Assert.Same(m, MainForm)
                ' Continue has been clicked: the flag is cleared and no splash is left open.
                Assert.False(m.splashdisplayed)
                Assert.Empty(Application.OpenForms.OfType(Of Splash)())
                Assert.Equal(New Rectangle(30, 40, 600, 580), m.Bounds)
                Assert.Equal("PSPCoverz v1.0.0", m.Text)
                ' These are the sizes of the default template and the two photos the work folder
                ' received.
                Assert.Equal(New Size(480, 620), m.bmpTemplate.Size)
                Assert.Equal(New Size(400, 300), m.bmpImage1.Size)
                Assert.Equal(New Size(500, 350), m.bmpImage2.Size)
                Assert.Equal(New Size(480, 620), Composite(m).Size)
                ' Start-up adds the Version line and keeps the keys that were already there.
                Assert.Equal("1.0.0", ConfigFile()("Version"))
                Assert.Equal("30", ConfigFile()("LEFT"))
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub CompositeShowsPhotosThroughTheKeyColourAndRedraws()
        OnUiThread(
            Sub()
                NewWorkFolder()
                Dim m As Main = StartMain()
                ' Photo 1 (red) covers 0,0 400x310; photo 2 (blue) 0,310 480x310.
                AssertColour(Color.Red, Composite(m).GetPixel(100, 100))
                AssertColour(Color.Blue, Composite(m).GetPixel(100, 400))
                ' The template's own black shows at its edges. 440,100 lies right of photo 1 and
                ' above photo 2, so it is key colour with no photo behind it and fully
                ' transparent.
                AssertColour(Color.Black, Composite(m).GetPixel(5, 5))
                AssertColour(Color.Black, Composite(m).GetPixel(100, 610))
                Assert.Equal(0, Composite(m).GetPixel(440, 100).A)
                ' Photo 1 moved down over photo 2 stays on top; its old place empties.
                Find(Of NumericUpDown)(m, "YSize1").Value = 200
                AssertColour(Color.Red, Composite(m).GetPixel(100, 400))
                Assert.Equal(0, Composite(m).GetPixel(100, 100).A)
                Find(Of NumericUpDown)(m, "XSize2").Value = 100
                AssertColour(Color.Blue, Composite(m).GetPixel(440, 550))
                ' Widening photo 1 to 450 makes it reach x 440 at y 300.
                Find(Of NumericUpDown)(m, "WidthSize1").Value = 450
                AssertColour(Color.Red, Composite(m).GetPixel(440, 300))
                Find(Of NumericUpDown)(m, "HeightSize2").Value = 100
                Assert.Equal(0, Composite(m).GetPixel(50, 560).A)
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadButtonsReplaceTemplateAndPhotos()
        OnUiThread(
            Sub()
                Dim folder As String = NewWorkFolder()
                Using t As New Bitmap(500, 640)
                    Using g As Graphics = Graphics.FromImage(t)
                        g.Clear(Color.White)
                        ' The magenta area lets the photos show through, as red appears at 100,100
                        ' after this template loads.
                        g.FillRectangle(Brushes.Magenta, 40, 40, 400, 500)
                    End Using
                    t.Save(Path.Combine(folder, "new.gif"), ImageFormat.Gif)
                End Using
                Using p As New Bitmap(123, 77)
                    Graphics.FromImage(p).Clear(Color.Lime)
                    p.Save(Path.Combine(folder, "one.jpg"), ImageFormat.Jpeg)
                End Using
                Using p As New Bitmap(66, 99)
                    Graphics.FromImage(p).Clear(Color.Yellow)
                    p.Save(Path.Combine(folder, "two.jpg"), ImageFormat.Jpeg)
                End Using
                Dim m As Main = StartMain()
                AnswerFileDialog(Path.Combine(folder, "new.gif"))
                Find(Of Button)(m, "ButtonTemplateLoad").PerformClick()
                Assert.Equal(Path.Combine(folder, "new.gif"), Find(Of TextBox)(m, "TextBoxTemplate").Text)
                Assert.Equal(New Size(500, 640), Composite(m).Size)
                ' The composite takes the new template's size and its white border.
                AssertColour(Color.White, Composite(m).GetPixel(10, 10))
                AssertColour(Color.Red, Composite(m).GetPixel(100, 100))

                ' Each load button sits on its tab, and PerformClick does nothing for a button
                ' that can't be selected, so the tab is shown first.
                Find(Of TabControl)(m, "TabControl1").SelectedIndex = 1
                AnswerFileDialog(Path.Combine(folder, "one.jpg"))
                Find(Of Button)(m, "ButtonImage1Load").PerformClick()
                Assert.Equal(New Size(123, 77), Find(Of PictureBox)(m, "PictureBoxImage1").Image.Size)
                ' The labels report the loaded photo's pixel size.
                Assert.Equal("Width: 123", Find(Of Label)(m, "Label1W").Text)
                Assert.Equal("Height: 77", Find(Of Label)(m, "Label1H").Text)
                ' Lime at 100,100 shows that the new photo replaced photo 1 in the composite.
                AssertColour(Color.Lime, Composite(m).GetPixel(100, 100))

                Find(Of TabControl)(m, "TabControl1").SelectedIndex = 2
                AnswerFileDialog(Path.Combine(folder, "two.jpg"))
                Find(Of Button)(m, "ButtonImage2Load").PerformClick()
                Assert.Equal(New Size(66, 99), Find(Of PictureBox)(m, "PictureBoxImage2").Image.Size)
                Assert.Equal("Width: 66", Find(Of Label)(m, "Label2W").Text)
                Assert.Equal("Height: 99", Find(Of Label)(m, "Label2H").Text)
                AssertColour(Color.Yellow, Composite(m).GetPixel(100, 400))
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveImageAsWritesJpegThenSaveOverwritesIt()
        OnUiThread(
            Sub()
                Dim target As String = Path.Combine(NewWorkFolder(), "cover.jpg")
                Dim m As Main = StartMain()
                ' The dialog answer gives the path that Save Image As writes.
                AnswerFileDialog(target)
                ClickMenu(m, "File", "Save Image As")
                Using saved As Image = Image.FromFile(target)
                    Assert.Equal(ImageFormat.Jpeg.Guid, saved.RawFormat.Guid)
                    Assert.Equal(New Size(480, 620), saved.Size)
                    AssertColour(Color.Red, DirectCast(saved, Bitmap).GetPixel(100, 100))
                End Using
                Find(Of NumericUpDown)(m, "XSize1").Value = 200
                ' No dialog answer is queued, because Save writes straight to the path chosen
                ' before.
                ClickMenu(m, "File", "Save")
                Using saved As New Bitmap(target)
                    AssertColour(Color.Blue, saved.GetPixel(100, 400))
                    AssertColour(Color.Red, saved.GetPixel(300, 100))
                    ' With photo 1 moved right to x 200, the pixel at 100,100 is no longer red.
                    Assert.True(saved.GetPixel(100, 100).R < 100, "photo 1 left 100,100")
                End Using
                m.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWritesTheWindowBounds()
        OnUiThread(
            Sub()
                NewWorkFolder()
                Dim m As Main = StartMain()
                m.Bounds = New Rectangle(12, 34, 640, 560)
                ' Close writes the bounds set just above to CONFIG.DAT, where they read back as
                ' strings.
                m.Close()
                Dim config As Dictionary(Of String, String) = ConfigFile()
                Assert.Equal({"12", "34", "640", "560"}, {config("LEFT"), config("TOP"), config("WIDTH"), config("HEIGHT")})
            End Sub)
    End Sub
End Class
