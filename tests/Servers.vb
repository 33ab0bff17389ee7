Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' A local SMTP server for a test: Debian's aiosmtpd on a free port, keeping each message it
''' receives (with its envelope recipients in X-RcptTo) in a mailbox folder.
''' </summary>
Public Class SmtpServer
    Implements IDisposable

    Public ReadOnly Port As Integer = FreePort()
    Private ReadOnly _box As String = Path.Combine(Path.GetTempPath(), "amsse-mailbox-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _process As Process

    Public Sub New()
        _process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -c aiosmtpd.handlers.Mailbox " & _box & " -l 127.0.0.1:" & Port) With {.UseShellExecute = False})
        WaitForPort(Port)
    End Sub

    ''' <summary>The messages received so far, waiting up to a few seconds for count of them.</summary>
    Public Function Messages(Optional ByVal count As Integer = 1) As List(Of MimeKit.MimeMessage)
        Dim found As New List(Of String)
        For i As Integer = 1 To 100
            found = New List(Of String)
            For Each d As String In New String() {"new", "cur"}
                If Directory.Exists(Path.Combine(_box, d)) Then found.AddRange(Directory.GetFiles(Path.Combine(_box, d)))
            Next
            If found.Count >= count Then Exit For
            Thread.Sleep(100)
        Next
        Return found.Select(Function(f) MimeKit.MimeMessage.Load(f)).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _process.HasExited Then _process.Kill()
    End Sub

    Public Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    Public Shared Sub WaitForPort(ByVal port As Integer)
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("nothing listens on port " & port)
    End Sub

    ''' <summary>A data-file account node for an SMTP server on this machine.</summary>
    Public Shared Function AccountXml(ByVal email As String, ByVal port As Integer, Optional ByVal id As String = "S1") As String
        Return "<" & id & " server=""127.0.0.1"" port=""" & port & """ protocol=""N"" auth=""N"" user="""" passwd="""" dname=""Ann Lee"" email=""" & email &
            """ receiptname="""" receiptemail="""" sendername="""" senderemail="""" replyname="""" replyemail="""" />"
    End Function

    ''' <summary>A setup for Program.Start: the data file gets these accounts, the first one the default.</summary>
    Public Shared Function WithAccounts(ByVal ParamArray accounts() As String) As Action(Of String)
        Return Sub(folder)
                   Dim f As String = Path.Combine(folder, "amsse.xml")
                   File.WriteAllText(f, File.ReadAllText(f).Replace("<SMTPs />", "<SMTPs>" & String.Join("", accounts) & "</SMTPs>"))
               End Sub
    End Function
End Class
