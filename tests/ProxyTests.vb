Imports System.IO
Imports System.Xml

''' <summary>
''' Tests for the proxy editor and for sending through a proxy. Each test checks what is saved in
''' the data document and My.Settings.
''' </summary>
Public Class ProxyTests
    ''' <summary>A setup for Program.Start: the data file gets these proxies ("server:port", no user).</summary>
    Private Shared Function WithProxies(ByVal ParamArray proxies() As String) As Action(Of String)
        Return Sub(folder)
                   Dim f As String = Path.Combine(folder, "amsse.xml"), xml As String = ""
                   For i As Integer = 0 To proxies.Length - 1
                       xml &= String.Format("<P{0} server=""{1}"" port=""{2}"" protocol=""s5"" auth=""N"" user="""" passwd="""" />", i + 1, proxies(i).Split(":"c)(0), proxies(i).Split(":"c)(1))
                   Next
                   File.WriteAllText(f, File.ReadAllText(f).Replace("<Proxies />", "<Proxies>" & xml & "</Proxies>"))
               End Sub
    End Function

    Private Shared Function Proxy(ByVal port As String) As XmlElement
        ' The XPath matches on the port alone and returns the first hit. The tests keep ports
        ' distinct so each lookup is unambiguous.
        Return CType(Declarer.xd.SelectSingleNode("/SE_DATA/Proxies/*[@port=""" & port & """]"), XmlElement)
    End Function

    <Fact>
    Public Sub ProxiesAreAddedEditedAndCopiedThroughTheEditor()
        Program.Start()
        Dim added() As Object = Nothing, edited() As Object = Nothing
        ' Tab 1 of Options holds the proxies. Each editor action is set before the button click
        ' that opens the editor.
        AccountsTests.InOptions(Sub(o)
                                    o.tc.SelectedIndex = 1
                                    UI.OnDialog(Of ProxyEditor)(Sub(f)
                                                                    ' A fresh editor shows Socks5 and keeps the user box
                                                                    ' disabled while auth is off.
                                                                    added = {f.cbProtocol.Text, f.tbUser.Enabled}
                                                                    f.tbAddr.Text = "127.0.0.1" : f.tbPort.Text = "1080" : f.cbAuth.Checked = True
                                                                    f.tbUser.Text = "u1" : f.tbPasswd.Text = "pässwört"
                                                                    f.bOK.PerformClick()
                                                                End Sub)
                                    UI.Invoke(o, "Buttons_Click", o.bPSAdd, EventArgs.Empty)

                                    ' Edit it into an HTTP proxy: the fields come from the data file.
                                    UI.OnDialog(Of ProxyEditor)(Sub(f)
                                                                    ' The edit dialog shows the stored proxy, including
                                                                    ' the password read back from its stored form.
                                                                    edited = {f.tbAddr.Text, f.tbPort.Text, f.cbProtocol.Text, f.cbAuth.Checked, f.tbUser.Text, f.tbPasswd.Text}
                                                                    ' Index 1 is HTTP. The check below shows HTTP is
                                                                    ' stored as an empty protocol attribute.
                                                                    f.cbProtocol.SelectedIndex = 1 : f.tbPort.Text = "3128"
                                                                    f.bOK.PerformClick()
                                                                End Sub)
                                    UI.Invoke(o, "Buttons_Click", o.bPSEdit, EventArgs.Empty)

                                    ' Copy it to another port: a new proxy.
                                    UI.OnDialog(Of ProxyEditor)(Sub(f)
                                                                    ' Copy starts from the edited proxy with only the
                                                                    ' port changed, so it adds a second node instead of
                                                                    ' replacing the first.
                                                                    f.tbPort.Text = "8080"
                                                                    f.bOK.PerformClick()
                                                                End Sub)
                                    UI.Invoke(o, "Buttons_Click", o.bPSCopy, EventArgs.Empty)
                                End Sub)
        Assert.Equal(New Object() {"Socks5", False}, added)
        Assert.Equal(New Object() {"127.0.0.1", "1080", "Socks5", True, "u1", "pässwört"}, edited)

        ' The password is stored as Base64 of its UTF-8 bytes, which keeps the non-ASCII letters
        ' intact.
        Dim passwd As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("pässwört"))
        For Each p As XmlElement In {Proxy("3128"), Proxy("8080")}
            Assert.Equal({"127.0.0.1", "", "Y", "u1", passwd}, {p.GetAttribute("server"), p.GetAttribute("protocol"), p.GetAttribute("auth"), p.GetAttribute("user"), p.GetAttribute("passwd")})
        Next
        ' Two nodes, not three: the edit replaced the 1080 proxy in place.
        Assert.Equal(2, Declarer.xd("SE_DATA")("Proxies").ChildNodes.Count)
        ' The first proxy is the default, and follows its edit.
        Assert.Equal("127.0.0.1" & vbTab & "3128" & vbTab & "u1", My.Settings.defProxy)
    End Sub

    <Fact>
    Public Sub TheEditorRefusesAMissingOrNonNumericPortAndAnotherProxysAddress()
        ' Both proxies share a server and an empty user, and differ only by port.
        Program.Start(WithProxies("127.0.0.1:1080", "127.0.0.1:3128"))
        Dim refusals() As String = Nothing
        AccountsTests.InOptions(Sub(o)
                                    o.tc.SelectedIndex = 1
                                    UI.OnDialog(Of ProxyEditor)(Sub(f)
                                                                    UI.Reply()
                                                                    ' The three attempts draw the three refusals in
                                                                    ' order: an empty port gives need_info, 10a80 gives
                                                                    ' invalid_port, and 3128 gives item_exist because it
                                                                    ' would duplicate the other proxy's server, port and
                                                                    ' user.
                                                                    f.tbPort.Text = "" : f.bOK.PerformClick()
                                                                    f.tbPort.Text = "10a80" : f.bOK.PerformClick()
                                                                    f.tbPort.Text = "3128" : f.bOK.PerformClick()
                                                                    refusals = UI.Messages.ToArray()
                                                                    ' Its own server, port and user are not another proxy's.
                                                                    f.tbPort.Text = "1080" : f.cbProtocol.SelectedIndex = 1 : f.bOK.PerformClick()
                                                                End Sub)
                                    UI.Invoke(o, "Buttons_Click", o.bPSEdit, EventArgs.Empty)
                                End Sub)
        Assert.Equal({Nosa("need_info"), Nosa("invalid_port"), Nosa("item_exist")}, refusals)
        Assert.Equal("", Proxy("1080").GetAttribute("protocol"))
    End Sub

    <Fact>
    Public Sub WithUseProxyASendGoesThroughTheDefaultSocks5Proxy()
        Dim port As Integer = SmtpServer.FreePort()
        ' microsocks connects out from 127.0.0.2, so the server sees that the mail came through it.
        Dim socks As Process = Process.Start(New ProcessStartInfo("/usr/bin/microsocks", "-i 127.0.0.1 -p " & port & " -b 127.0.0.2") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Using server As New SmtpServer()
                ' Process.Start returns before microsocks listens, so the port is polled before
                ' the program starts.
                SmtpServer.WaitForPort(port)
                Program.Start(Sub(folder)
                                  ' The two data-file setups are run on the same folder, one after
                                  ' the other.
                                  SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", server.Port))(folder)
                                  WithProxies("127.0.0.1:" & port)(folder)
                              End Sub)
                Program.WaitForBackJobs()
                Dim result As String = Nothing
                UI.Run(Sub()
                           ' defProxy is server, tab, port, tab, user; the user is empty here.
                           ' That is the same layout the editor test reads back.
                           My.Settings.useProxy = True : My.Settings.defProxy = "127.0.0.1" & vbTab & port & vbTab
                           With My.Forms.Main
                               .cbAcc.Text = "ann@example.com" : .tbSubject.Text = "Through the proxy"
                               .rbRecs.Checked = True : .tbTo.Text = "bob@example.com" : .tbBody.Text = "Hello."
                           End With
                           UI.Reply(MsgBoxResult.No)
                           UI.OnDialog(Of NonOBOProg)(Sub(f) result = SendTests.CloseWhenDone(f))
                           UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbSend)
                       End Sub)
                Assert.Equal(Nosa("succ"), result)
                Assert.StartsWith("('127.0.0.2'", server.Messages().Single().Headers("X-Peer"))
            End Using
        Finally
            socks.Kill()
        End Try
    End Sub
End Class
