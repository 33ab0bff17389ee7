' Stand-in for the vendor's web site, which the program asks for the server date and the newest
' version (www.updates.example and www.vendor-site.example, pointed at this machine by a hosts-file
' line). GET /getdate.php answers today's date (yyyy-MM-dd); GET /latestver.txt answers the
' content of latestver.txt beside this program. Usage: WebServer [port], 80 by default.
Imports System.IO
Imports System.Net
Imports System.Text

Module Program
    Sub Main(ByVal args() As String)
        Dim port As String = If(args.Length > 0, args(0), "80")
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://+:" & port & "/")
        listener.Start()
        Console.WriteLine("listening on port " & port)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As String = Nothing
            Select Case context.Request.Url.AbsolutePath.ToLowerInvariant()
                Case "/getdate.php"
                    body = DateTime.Now.ToString("yyyy-MM-dd")
                Case "/latestver.txt"
                    body = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "latestver.txt")).Trim()
            End Select
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.ToString() & " -> " & If(body, "404"))
            If body Is Nothing Then context.Response.StatusCode = 404 : body = "Not found"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
            context.Response.ContentType = "text/plain"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
