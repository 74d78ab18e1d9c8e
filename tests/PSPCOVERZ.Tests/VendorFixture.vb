''' <summary>
''' Runs the vendor web stand-in for the whole test run on the port that http_proxy names, over a
''' copy of its folder, so that a test can offer or withdraw an update.
''' </summary>
Public Class VendorFixture
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "vendor-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly LogFile As String = Path.Combine(Folder, "requests.log")
    Private ReadOnly server As Process

    Public Sub New()
        Dim shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www")
        For Each f As String In Directory.GetFiles(shipped, "*", SearchOption.AllDirectories)
            Dim copy As String = Path.Combine(Folder, "www", f.Substring(shipped.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            File.Copy(f, copy)
        Next
        Dim port As Integer = New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port
        server = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}"" ""{3}""",
            Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VendorServer.exe"), port, Path.Combine(Folder, "www"), LogFile)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
    End Sub

    ''' <summary>
    ''' Puts the shipped version file in place, writes another version, or with Nothing removes it.
    ''' </summary>
    Public Sub OfferVersion(ByVal version As String)
        Dim target As String = Path.Combine(Folder, "www", "updates", "PCZVersion.dat")
        If version Is Nothing Then
            File.Delete(target)
        ElseIf version = "shipped" Then
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www", "updates", "PCZVersion.dat"), target, True)
        Else
            File.WriteAllText(target, version & vbCrLf)
        End If
    End Sub

    Public Function Log() As String
        Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of VendorFixture)
End Class
