' Calls Main's public helpers through MainForm after a real start-up: the settings list with
' SetReg, GetReg and CONFIG.DAT, list and list-view files, column widths, the SetRegOLD/GetRegOLD
' pair, sorts, string encoding, the CRC and text scraping. Each test ends by closing MainForm in
' its own work folder.
Imports PSPCOVERZ

''' <summary>
''' Main's public helpers as another form or caller reaches them, through MainForm.
''' </summary>
<Collection("Program")>
Public Class HelperTests
    Public Sub New(ByVal vendor As VendorFixture)
        vendor.OfferVersion(Nothing)
    End Sub

    <Fact>
    Public Sub SettingsListAndConfigFileFollowTheirRules()
        OnUiThread(
            Sub()
                Dim folder As String = NewWorkFolder()
                StartMain()
                Assert.Equal({"Version|1.0.0"}, MainForm.ConfigArray.Where(Function(l) l.StartsWith("Version")).ToArray())
                ' With the list emptied, GetReg answers its default and SetReg builds the list
                ' afresh.
                MainForm.ConfigArray = Nothing
                Assert.Equal(7, MainForm.GetReg("LEFT", 7))
                MainForm.SetReg("LEFT", 10)
                MainForm.SetReg("TOP", 20)
                ' Setting LEFT again replaces its line in place; Nothing is stored as an empty
                ' value, and a value containing a pipe is written whole.
                MainForm.SetReg("LEFT", 5)
                MainForm.SetReg("NOTE", Nothing)
                MainForm.SetReg("PIPE", "a|b")
                Assert.Equal({"LEFT|5", "TOP|20", "NOTE|", "PIPE|a|b"}, MainForm.ConfigArray)
                ' GetReg answers a stored number as the string "20", and only the text between the
                ' first and second pipe, so "PIPE|a|b" reads as "a".
                Assert.Equal("20", MainForm.GetReg("TOP", 0))
                Assert.Equal("a", MainForm.GetReg("PIPE", ""))
                Assert.Equal("fallback", MainForm.GetReg("MISSING", "fallback"))

                Dim file As String = Path.Combine(folder, "list.txt")
                MainForm.ArrayToFile(file, MainForm.ConfigArray)
                Assert.Equal(MainForm.ConfigArray, IO.File.ReadAllLines(file))
                Dim back() As String = Nothing
                MainForm.FileToArray(file, back)
                Assert.Equal(MainForm.ConfigArray, back)
                IO.File.WriteAllText(file, "")
                ' Neither an empty file nor an absent one changes back, which keeps the lines read
                ' before.
                MainForm.FileToArray(file, back)
                MainForm.FileToArray(Path.Combine(folder, "absent.txt"), back)
                Assert.Equal(MainForm.ConfigArray, back)
                MainForm.Close()
                Assert.Contains("PIPE|a|b", IO.File.ReadAllLines("CONFIG.DAT"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RegistryPairReadsWhatItWrote()
        OnUiThread(
            Sub()
                NewWorkFolder()
                StartMain()
                ' A fresh key per run keeps a value left by an earlier run from passing the test.
                Dim key As String = "Test" & Guid.NewGuid().ToString("N")
                MainForm.SetRegOLD(key, "blue")
                Assert.Equal("blue", MainForm.GetRegOLD(key, "none"))
                Assert.Equal("none", MainForm.GetRegOLD(key & "x", "none"))
                MainForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ListViewFileAndColumnWidthsRoundTrip()
        OnUiThread(
            Sub()
                Dim file As String = Path.Combine(NewWorkFolder(), "files.lst")
                StartMain()
                Dim lv As New ListView With {.Name = "Files", .View = View.Details}
                lv.Columns.Add("Name", 80)
                lv.Columns.Add("Size", 45)
                lv.Items.Add("a").SubItems.AddRange({"b", "c"})
                lv.Items.Add("d")
                MainForm.write_listview(lv, file)
                ' Each item becomes one line, with its subitem texts joined by pipes; an item
                ' without subitems is just its text.
                Assert.Equal({"a|b|c", "d"}, IO.File.ReadAllLines(file))
                Dim other As New ListView With {.Name = "Other"}
                other.Items.Add("old")
                MainForm.read_listview(other, file & ".absent")
                Assert.Equal("old", other.Items(0).Text)
                ' Reading replaces the old items and splits each line on pipes into an item and
                ' its subitems.
                MainForm.read_listview(other, file)
                Assert.Equal({"a,b,c", "d"}, other.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())
                other.Items.Clear()
                MainForm.write_listview(other, file)
                ' Writing an empty list removes the file written above.
                Assert.False(IO.File.Exists(file))

                MainForm.Save_Listview_Columns_Width(lv)
                ' Each width is stored under the list view's name and the column index, here
                ' Files0 = 80, and colsetup gains a matching assignment line.
                Assert.Equal("80", MainForm.GetReg("Files0", 0))
                Assert.Contains("Files.Columns(1).Width = 45", MainForm.colsetup)
                lv.Columns(0).Width = 200
                lv.Columns(1).Width = 10
                MainForm.Load_Listview_Columns_Width(lv)
                Assert.Equal({80, 45}, {lv.Columns(0).Width, lv.Columns(1).Width})
                MainForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SortsEncodingAndTextHelpers()
        OnUiThread(
            Sub()
                NewWorkFolder()
                StartMain()
                Dim down() As Object = {"b", "d", "a", "c", "b"}
                MainForm.QuickSortStringsDescending(down, 0, 4)
                Assert.Equal(New Object() {"d", "c", "b", "b", "a"}, down)
                Dim up() As String = {"pear", "apple", "fig", "apple"}
                MainForm.QuickSortStringsAscending(up, 0, 3)
                Assert.Equal({"apple", "apple", "fig", "pear"}, up)

                ' The encoded form of a fixed input is pinned, DecryptString must invert
                ' EncryptString, and malformed input decodes to an empty string.
                Assert.Equal("006501310198", MainForm.EncryptString("ABC"))
                Assert.Equal("Cover me!", MainForm.DecryptString(MainForm.EncryptString("Cover me!")))
                Assert.Equal("", MainForm.DecryptString("00x5"))
                Assert.Equal("131", MainForm.GetCRC("ab"))
                Assert.Throws(Of ArgumentOutOfRangeException)(Function() MainForm.GetCRC(""))

                Assert.Equal("x", MainForm.ScreenScrape("a<b>x</b>", 0, "<b>", "</b>"))
                ' The number is where the search for the start marker begins: from index 2 the <b>
                ' at 0 is passed over and the one at 8 yields "y".
                Assert.Equal("y", MainForm.ScreenScrape("<b>x</b><b>y</b>", 2, "<b>", "</b>"))
                ' A missing end or start marker gives an empty string.
                Assert.Equal("", MainForm.ScreenScrape("a<b>x", 0, "<b>", "</b>"))
                Assert.Equal("", MainForm.ScreenScrape("a x", 0, "<b>", "</b>"))
                ' CR, LF, tabs and trailing spaces are removed, and leading spaces stay.
                Assert.Equal("  ab", MainForm.trimGarbage("  a" & vbCrLf & vbTab & "b  " & vbLf))
                MainForm.Close()
            End Sub)
    End Sub
End Class
