' STAND-IN for the vendor's web server, which can't be had here. The program reaches it through
' http_proxy, so its URLs stay as written. It serves the files of a folder by the request's URL
' path, answers 404 for what is not there, and appends each /cgi-bin/ request's query (usage
' statistics and bug reports) to a log file, answering with the entry it recorded.
' Usage: mono VendorServer.exe PORT FOLDER LOGFILE
Imports System.IO
Imports System.Net
Imports System.Text

Module VendorServer
    Sub Main(ByVal args() As String)
        Dim port As String = args(0)
        Dim folder As String = Path.GetFullPath(args(1))
        Dim logFile As String = Path.GetFullPath(args(2))
        Dim listener As New HttpListener
        ' Under Mono a wildcard prefix also receives requests sent to this port as a proxy.
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Console.WriteLine("VendorServer on port " & port & " serving " & folder)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context, folder, logFile)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal folder As String, ByVal logFile As String)
        Dim url As Uri = context.Request.Url
        Dim body() As Byte
        If url.AbsolutePath.StartsWith("/cgi-bin/") Then
            Dim entry As String = url.AbsolutePath & " " & Uri.UnescapeDataString(url.Query.TrimStart("?"c))
            File.AppendAllText(logFile, entry & vbLf)
            body = Encoding.UTF8.GetBytes(entry)
        Else
            Dim file As String = Path.Combine(folder, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c))
            If Not System.IO.File.Exists(file) Then
                context.Response.StatusCode = 404
                body = Encoding.UTF8.GetBytes("Not Found: " & url.AbsolutePath)
            Else
                body = System.IO.File.ReadAllBytes(file)
            End If
        End If
        Console.WriteLine(context.Response.StatusCode & " " & url.ToString())
        context.Response.OutputStream.Write(body, 0, body.Length)
    End Sub
End Module
