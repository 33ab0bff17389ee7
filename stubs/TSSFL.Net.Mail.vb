' Stand-in for the TSSFL mail library (namespace TSSFL.Net.Mail), which no registry serves.
' It holds only the members the program calls; SMTP hands the real work on to MailKit.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports MailKit.Net.Proxy
Imports MailKit.Security
Imports MimeKit

Namespace TSSFL.Net.Mail

    Public Enum SecureProtocol
        None
        SSL
        TLS
    End Enum

    Public Class TMailAddressCollection
        Inherits Collection(Of MailAddress)
    End Class

    Public Class TMailMessage
        Public ReadOnly Property [To] As New TMailAddressCollection
        Public ReadOnly Property CC As New TMailAddressCollection
        Public ReadOnly Property Bcc As New TMailAddressCollection
        Public ReadOnly Property Attachments As New List(Of FileInfo)
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property IsBodyHtml As Boolean
        ''' <summary>X-Priority: "2" high, "3" normal, "4" low.</summary>
        Public Property Priority As String = "3"
        Public Property Receipt As Boolean
        ''' <summary>"Sun, 5 Jan 2026 10:00:00"; empty sends with the current time.</summary>
        Public Property SendTime As String = ""
        Public Property Sender As MailAddress
        Public Property From As MailAddress
        Public Property ReplyTo As MailAddress
        Public Property ReceiptReceiver As MailAddress

        Public Shared Function CheckEmailAddress(ByVal address As String) As Boolean
            If address Is Nothing Then Return False
            Return Regex.IsMatch(address, "^[^@\s<>(),;:""\[\]]+@[A-Za-z0-9-]+(\.[A-Za-z0-9-]+)*\.[A-Za-z]{2,}$")
        End Function
    End Class

    ''' <summary>
    ''' Connect opens the connection to the server (through the proxy when ProxyHost is set); the
    ''' SMTP session on it starts with the first log-on or message.
    ''' </summary>
    Public Class SMTP
        Public Event Progress(ByVal id As Integer, ByVal desc As String)
        Public Event ErrorOccurred(ByVal desc As String)

        Public Property Protocol As SecureProtocol
        Public Property ProxyHost As String = ""
        Public Property ProxyPort As Integer
        Public Property ProxyProtocol As Starksoft.Net.Proxy.ProxyType
        Public Property ProxyUser As String = ""
        Public Property ProxyPasswd As String = ""
        Public Property SMTPUser As String = ""
        Public Property SMTPPasswd As String = ""

        Private _client As MailKit.Net.Smtp.SmtpClient
        Private _stream As Stream
        Private _host As String
        Private _port As Integer

        Public Function Connect(ByVal host As String, ByVal port As Integer) As Boolean
            Try
                Disconnect()
                _host = host : _port = port
                RaiseEvent Progress(1, "Connecting to " & host & ":" & port)
                If ProxyHost.Length > 0 Then
                    ' MailKit's proxy clients refuse Nothing for credentials: without a user they
                    ' are made without them.
                    Dim proxy As ProxyClient
                    If ProxyProtocol = Starksoft.Net.Proxy.ProxyType.Socks5 Then
                        proxy = If(ProxyUser.Length > 0, New Socks5Client(ProxyHost, ProxyPort, New NetworkCredential(ProxyUser, ProxyPasswd)), New Socks5Client(ProxyHost, ProxyPort))
                    Else
                        proxy = If(ProxyUser.Length > 0, New HttpProxyClient(ProxyHost, ProxyPort, New NetworkCredential(ProxyUser, ProxyPasswd)), New HttpProxyClient(ProxyHost, ProxyPort))
                    End If
                    _stream = proxy.Connect(host, port)
                Else
                    Dim tcp As New TcpClient()
                    tcp.Connect(host, port)
                    _stream = tcp.GetStream()
                End If
                _stream.ReadTimeout = 60000 : _stream.WriteTimeout = 60000
                RaiseEvent Progress(2, "Connected to " & host & ":" & port)
                Return True
            Catch ex As Exception
                RaiseEvent ErrorOccurred(ex.Message)
                Disconnect()
                Return False
            End Try
        End Function

        Private Function Session() As Boolean
            If _client IsNot Nothing Then Return True
            If _stream Is Nothing Then RaiseEvent ErrorOccurred("Not connected.") : Return False
            Try
                Dim client As New MailKit.Net.Smtp.SmtpClient()
                client.ServerCertificateValidationCallback = Function(s, c, ch, e) True
                Dim options As SecureSocketOptions = SecureSocketOptions.None
                If Protocol = SecureProtocol.SSL Then options = SecureSocketOptions.SslOnConnect
                If Protocol = SecureProtocol.TLS Then options = SecureSocketOptions.StartTls
                client.Connect(_stream, _host, _port, options)
                If SMTPUser.Length > 0 Then
                    RaiseEvent Progress(3, "Logging on as " & SMTPUser)
                    client.Authenticate(SMTPUser, SMTPPasswd)
                End If
                _client = client
                Return True
            Catch ex As Exception
                RaiseEvent ErrorOccurred(ex.Message)
                Return False
            End Try
        End Function

        Public Function TestLogon() As Boolean
            Return Session()
        End Function

        Public Function SendMsg(ByVal msg As TMailMessage) As Boolean
            Return SendMsgOnly(msg)
        End Function

        Public Function SendMsgOnly(ByVal msg As TMailMessage) As Boolean
            If Not Session() Then Return False
            Try
                RaiseEvent Progress(4, "Sending message")
                _client.Send(ToMime(msg))
                RaiseEvent Progress(5, "Message sent")
                Return True
            Catch ex As Exception
                RaiseEvent ErrorOccurred(ex.Message)
                Return False
            End Try
        End Function

        Public Sub Disconnect()
            Try
                If _client IsNot Nothing AndAlso _client.IsConnected Then _client.Disconnect(True)
            Catch
            End Try
            If _stream IsNot Nothing Then _stream.Dispose()
            _client = Nothing : _stream = Nothing
        End Sub

        Private Shared Function Box(ByVal a As MailAddress) As MailboxAddress
            Return New MailboxAddress(a.DisplayName, a.Address)
        End Function

        Private Shared Function ToMime(ByVal msg As TMailMessage) As MimeMessage
            Dim m As New MimeMessage()
            If msg.From IsNot Nothing Then m.From.Add(Box(msg.From))
            If msg.Sender IsNot Nothing Then m.Sender = Box(msg.Sender)
            If m.From.Count < 1 AndAlso m.Sender IsNot Nothing Then m.From.Add(m.Sender)
            If msg.ReplyTo IsNot Nothing Then m.ReplyTo.Add(Box(msg.ReplyTo))
            For Each a As MailAddress In msg.To : m.To.Add(Box(a)) : Next
            For Each a As MailAddress In msg.CC : m.Cc.Add(Box(a)) : Next
            For Each a As MailAddress In msg.Bcc : m.Bcc.Add(Box(a)) : Next
            m.Subject = msg.Subject
            m.Headers.Add("X-Priority", msg.Priority)
            If msg.Receipt AndAlso msg.ReceiptReceiver IsNot Nothing Then
                m.Headers.Add(HeaderId.DispositionNotificationTo, Box(msg.ReceiptReceiver).ToString())
            End If
            Dim sendTime As DateTime
            If DateTime.TryParse(msg.SendTime, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AssumeLocal, sendTime) Then
                m.Date = New DateTimeOffset(sendTime)
            End If
            Dim builder As New BodyBuilder()
            If msg.IsBodyHtml Then builder.HtmlBody = msg.Body Else builder.TextBody = msg.Body
            For Each f As FileInfo In msg.Attachments
                builder.Attachments.Add(f.FullName)
            Next
            m.Body = builder.ToMessageBody()
            Return m
        End Function
    End Class

End Namespace
