Imports System.IO
Imports System.Drawing
Imports System.Text
Imports TSSFL.Net.Mail
Imports TSSFL.Utility
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Convert
Imports System.Xml
Imports System.Net
Imports System.Net.Mail
Imports Ionic.Zip

''' <summary>
''' Provides routines that directly access TMailMessage class and auxiliaries.
''' </summary>
Module SelfService
#Region "TSS Mail Service"
    ''' <summary>
    ''' Builds a temporary SMTP client from the stored account record for smtpAcc, optionally routed
    ''' through a proxy, and returns True only when both Connect and TestLogon succeed. An unknown
    ''' account returns False at once. The optional proxy argument is the tab-separated "server,
    ''' port, user" key that SelectProxy returns, and it must match a stored proxy record. Unlike
    ''' ConnectSMTP, the client is always thrown away, so the check leaves no open connection
    ''' behind.
    ''' </summary>
    Public Function TestSMTP(ByVal smtpAcc As String, Optional ByVal proxy As String = "") As Boolean
        ' When startPath does not end with "Debug", runtime errors are skipped and execution
        ' continues at the next statement. A failure anywhere therefore falls through to the final
        ' Return, and success still holds False unless the logon line was reached.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim success As Boolean = False
        Dim smtp As TSSFL.Net.Mail.SMTP
        Dim smtpNode As XmlNode = DataService.QuerySMTP(smtpAcc)
        If smtpNode Is Nothing Then
            Return False
        Else
            smtp = New TSSFL.Net.Mail.SMTP
        End If
        ' The stored protocol letter selects the transport: "N" is plain, "S" is SSL and "T" is
        ' TLS. Any other letter leaves the client's own default protocol in place.
        Select Case smtpNode.Attributes("protocol").Value
            Case "N"
                smtp.Protocol = TSSFL.Net.Mail.SecureProtocol.None
            Case "S"
                smtp.Protocol = TSSFL.Net.Mail.SecureProtocol.SSL
            Case "T"
                smtp.Protocol = TSSFL.Net.Mail.SecureProtocol.TLS
        End Select
        If proxy.Length > 0 Then
            ' The proxy key is split on tabs into server (index 0), port (index 1) and user (index
            ' 2). All three are needed to find the matching stored proxy record.
            Dim s() As String = Split(proxy, Chr(9))
            Dim proxyNode As XmlNode = DataService.QueryProxy(s(0), s(1), s(2))
            ' An unknown proxy ends the function with the default False, before any connection is
            ' tried.
            If proxyNode Is Nothing Then Exit Function
            smtp.ProxyHost = proxyNode.Attributes("server").Value
            smtp.ProxyPort = CInt(proxyNode.Attributes("port").Value)
            ' Only the value "s5" selects SOCKS5. Every other stored proxy protocol value is
            ' treated as an HTTP proxy.
            smtp.ProxyProtocol = IIf(proxyNode.Attributes("protocol").Value = "s5", Starksoft.Net.Proxy.ProxyType.Socks5, Starksoft.Net.Proxy.ProxyType.Http)
            If proxyNode.Attributes("auth").Value = "Y" Then
                smtp.ProxyUser = proxyNode.Attributes("user").Value
                ' Stored passwords are Base64 text of UTF-8 bytes and are decoded back to plain
                ' text here before being handed to the client.
                smtp.ProxyPasswd = Encoding.UTF8.GetString(FromBase64String(proxyNode.Attributes("passwd").Value))
            End If
        End If
        If smtpNode.Attributes("auth").Value = "Y" Then
            smtp.SMTPUser = smtpNode.Attributes("user").Value
            smtp.SMTPPasswd = Encoding.UTF8.GetString(FromBase64String(smtpNode.Attributes("passwd").Value))
        End If
        ' The empty Then branch means a failed connect leaves success False and skips Disconnect.
        ' Only an open connection gets the logon test and is then closed.
        If smtp.Connect(smtpNode.Attributes("server").Value, CInt(smtpNode.Attributes("port").Value)) = False Then
        Else
            If smtp.TestLogon Then success = True
            smtp.Disconnect()
        End If
        smtp = Nothing
        Return success
    End Function

    ''' <summary>
    ''' Checks that a stored proxy works by opening a plain, unencrypted connection through it to a
    ''' fixed web host on port 80. No SMTP logon is attempted. The server and port come from the
    ''' arguments, while the protocol and credentials come from the stored record, which must exist
    ''' or the result is False. SelectProxy calls this for each proxy it tries.
    ''' </summary>
    Public Function TestProxy(ByVal server As String, ByVal port As String, ByVal user As String) As Boolean
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim proxyNode As XmlNode = DataService.QueryProxy(server, port, user)
        If proxyNode Is Nothing Then Return False
        Dim smtp As TSSFL.Net.Mail.SMTP = New TSSFL.Net.Mail.SMTP
        Dim success As Boolean = False
        smtp.Protocol = TSSFL.Net.Mail.SecureProtocol.None
        smtp.ProxyHost = server
        smtp.ProxyPort = CInt(port)
        smtp.ProxyProtocol = IIf(proxyNode.Attributes("protocol").Value = "s5", Starksoft.Net.Proxy.ProxyType.Socks5, Starksoft.Net.Proxy.ProxyType.Http)
        If proxyNode.Attributes("auth").Value = "Y" Then
            smtp.ProxyUser = proxyNode.Attributes("user").Value
            smtp.ProxyPasswd = Encoding.UTF8.GetString(FromBase64String(proxyNode.Attributes("passwd").Value))
        End If
        ' Reaching the fixed host on port 80 through the proxy is the whole test. A True from
        ' Connect is the only path that sets success.
        If smtp.Connect("www.vendor-site.example", 80) = True Then
            success = True
        End If
        ' Disconnect runs on both outcomes, so no connection is left open after the test.
        smtp.Disconnect()
        smtp = Nothing
        Return success
    End Function
#End Region

#Region "Default Settings Values"
    ' Init config values.
    Public Sub InitSettings()
        ' Resets the user settings to their factory values and writes them at once with Save, so
        ' they survive a restart. Any earlier user choice for these keys is overwritten.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        With My.Settings
            .useProxy = False
            .addSign = True
            .defFont = "Verdana"
            .defSize = "10"
            .defMailType = "P"
            .emptyFolder = False
            .startPos = "M"
            .resendInterval = 26
            .resendTimes = 1
            .failedInterval = 60
            .failedTimes = 1
            .oboInterval = 0
            .maxThreads = 5
            .getCopy = False
            .showExample = True
            .Save()
        End With
    End Sub
#End Region

#Region "Recipients File"
    ''' <summary>
    ''' Returns path to selected recipients data file.
    ''' </summary>
    ''' <returns></returns>
    Public Function SelRecFile() As String
        ' Returns the full path of a recipient file chosen by the user, or "" when the user backs
        ' out. When the showExample setting is on, the example dialog must close with OK before
        ' the file picker opens.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim ofd As New OpenFileDialog
        Dim fn As String = String.Empty
        If My.Settings.showExample Then
            Dim answer As DialogResult = My.Forms.RecFileExamples.ShowDialog
            If answer <> DialogResult.OK Then
                Return ""
            End If
        End If
        ' The filter string comes from the language file entry "ams_filter" through Nosa.
        ofd.Filter = Nosa("ams_filter")
        ofd.Multiselect = False
        ' The dialog result is not checked; an empty FileName after the dialog is what marks a
        ' cancel.
        ofd.ShowDialog()
        fn = ofd.FileName
        If fn.Length < 1 Then Return "" Else Return fn
    End Function

    ''' <summary>
    ''' Returns MailAddress based on different recipient formats.
    ''' </summary>
    Public Function CheckGetRecip(ByVal recip As String) As MailAddress
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim tmpMac As MailAddress = Nothing
        Dim s As String = recip.Trim
        Dim i As Integer = s.IndexOf("<")
        ' The test is i > 0, not i >= 0, so text that starts with "<" is checked whole, brackets
        ' included, in the bare-address branch.
        If i > 0 Then
            ' A "<" without a closing ">" as the final character yields Nothing.
            If s.Substring(s.Length - 1, 1) <> ">" Then Return tmpMac
            If TMailMessage.CheckEmailAddress(s.Substring(i + 1, s.Length - i - 2)) Then
                tmpMac = New MailAddress(s.Substring(i + 1, s.Length - i - 2), s.Substring(0, i).Trim)
            End If
        Else
            If TMailMessage.CheckEmailAddress(s) Then tmpMac = New MailAddress(s)
        End If
        Return tmpMac
    End Function
#End Region

#Region "Mail Obt."
    ''' <summary>
    ''' Reports whether the main form holds anything worth keeping as a template: recipients,
    ''' subject, attachments or body. Along the way it rebuilds the module-level macTo, macCC and
    ''' macBCC and rewrites the three typed recipient boxes into a normalised, deduplicated form, so
    ''' calling it changes what the user sees. AskSave relies on it before offering to save.
    ''' </summary>
    Public Function CheckTemplate() As Boolean
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim hasTemplate As Boolean = False
        ' The checkingTemplate flag stays True for the whole check and is cleared just before the
        ' return.
        Declarer.checkingTemplate = True
        With My.Forms.Main
            ' Reload recipients first.
            macTo = New TMailAddressCollection
            macCC = New TMailAddressCollection
            macBCC = New TMailAddressCollection
            If .rbRecs.Checked Then
                ' Passing True skips invalid entries instead of stopping, so the box is rebuilt
                ' from the valid addresses only. The reader also skips duplicates.
                ReadRecipientsFromStr(.tbTo.Text, macTo, True)
                .tbTo.Text = ""
                For Each recip As MailAddress In macTo
                    If recip.DisplayName.Trim.Length > 0 Then
                        .tbTo.Text &= recip.DisplayName & " <" & recip.Address & ">,"
                    Else
                        .tbTo.Text &= recip.Address & ","
                    End If
                Next
                If .tbTo.Text.Length > 0 Then If .tbTo.Text.Substring(.tbTo.Text.Length - 1, 1) = "," Then .tbTo.Text = .tbTo.Text.Substring(0, .tbTo.Text.Length - 1)
            End If
            If .rbRecsCC.Checked Then
                ReadRecipientsFromStr(.tbCC.Text, macCC, True)
                .tbCC.Text = ""
                ' The loop runs backwards so that RemoveAt does not shift entries not yet visited.
                ' As a result, the rebuilt CC text lists the kept addresses in reverse order, and
                ' any address already in To is dropped.
                For i As Integer = macCC.Count - 1 To 0 Step -1
                    If macTo.Contains(macCC(i)) Then
                        macCC.RemoveAt(i)
                    Else
                        If macCC(i).DisplayName.Trim.Length > 0 Then
                            .tbCC.Text &= macCC(i).DisplayName & " <" & macCC(i).Address & ">,"
                        Else
                            .tbCC.Text &= macCC(i).Address & ","
                        End If
                    End If
                Next
                If .tbCC.Text.Length > 0 Then If .tbCC.Text.Substring(.tbCC.Text.Length - 1, 1) = "," Then .tbCC.Text = .tbCC.Text.Substring(0, .tbCC.Text.Length - 1)
            End If
            If .rbRecsBCC.Checked Then
                ReadRecipientsFromStr(.tbBCC.Text, macBCC, True)
                .tbBCC.Text = ""
                For i As Integer = macBCC.Count - 1 To 0 Step -1
                    ' A BCC address that already appears in To or CC is removed, so each address
                    ' stays in only one of the three lists.
                    If macTo.Contains(macBCC(i)) OrElse macCC.Contains(macBCC(i)) Then
                        macBCC.RemoveAt(i)
                    Else
                        If macBCC(i).DisplayName.Trim.Length > 0 Then
                            .tbBCC.Text &= macBCC(i).DisplayName & " <" & macBCC(i).Address & ">,"
                        Else
                            .tbBCC.Text &= macBCC(i).Address & ","
                        End If
                    End If
                Next
                If .tbBCC.Text.Length > 0 Then If .tbBCC.Text.Substring(.tbBCC.Text.Length - 1, 1) = "," Then .tbBCC.Text = .tbBCC.Text.Substring(0, .tbBCC.Text.Length - 1)
            End If

            ' The first sign of content jumps straight to the label, checked in this order: To,
            ' CC, BCC, subject, attachments, body. In file mode a list counts only if its file
            ' exists; otherwise a non-blank typed box counts.
            If .rbFile.Checked Then
                If FileIO.FileSystem.FileExists(.lRecFileTo.Text) Then
                    hasTemplate = True
                    GoTo OneHasTemplate
                End If
            ElseIf .tbTo.Text.Trim.Length > 0 Then : hasTemplate = True : GoTo OneHasTemplate
            End If

            If .rbFileCC.Checked Then
                If FileIO.FileSystem.FileExists(.lRecFileCC.Text) Then
                    hasTemplate = True
                    GoTo OneHasTemplate
                End If
            ElseIf .tbCC.Text.Trim.Length > 0 Then : hasTemplate = True : GoTo OneHasTemplate
            End If

            If .rbFileBCC.Checked Then
                If FileIO.FileSystem.FileExists(.lRecFileBCC.Text) Then
                    hasTemplate = True
                    GoTo OneHasTemplate
                End If
            ElseIf .tbBCC.Text.Trim.Length > 0 Then : hasTemplate = True : GoTo OneHasTemplate
            End If

            ' A subject or attachment sets hasTemplate without a jump, but nothing else runs
            ' before the label, so the result is the same.
            If .tbSubject.Text.Trim.Length > 0 Then
                hasTemplate = True
            ElseIf .tlvAtts.Items.Count > 0 Then
                hasTemplate = True
            ElseIf .rbPlain.Checked Then
                If .tbBody.Text.Trim.Length > 0 Then
                    hasTemplate = True
                    GoTo OneHasTemplate
                End If
            ' In rich mode any designer body whose InnerText is not Nothing counts, even when that
            ' text is only whitespace.
            ElseIf .wbDesign.Document.Body.InnerText IsNot Nothing Then
                hasTemplate = True
                GoTo OneHasTemplate
            End If
OneHasTemplate:
        End With
        Declarer.checkingTemplate = False
        Return hasTemplate
    End Function

    ''' <summary>
    ''' Maps a licence letter (F, P, B or E) to its display text from the language file. Any other
    ''' letter falls back to the free-licence text.
    ''' </summary>
    Public Function GetLicenseText(ByVal licenseType As String) As String
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim s As String = String.Empty
        Select Case licenseType
            Case "F" : s = Nosa("free")
            Case "P" : s = Nosa("p")
            Case "B" : s = Nosa("b")
            Case "E" : s = Nosa("e")
            Case Else : s = Nosa("free")
        End Select
        Return s
    End Function

    ''' <summary>
    ''' Same mapping as GetLicenseText, but for the matching upgrade-offer text. Unknown letters
    ''' again fall back to the free-licence entry.
    ''' </summary>
    Public Function GetLicenseOffer(ByVal licenseType As String) As String
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim s As String = String.Empty
        Select Case licenseType
            Case "F" : s = Nosa("offer_f")
            Case "P" : s = Nosa("offer_p")
            Case "B" : s = Nosa("offer_b")
            Case "E" : s = Nosa("offer_e")
            Case Else : s = Nosa("offer_f")
        End Select
        Return s
    End Function

    ''' <summary>
    ''' Runs the whole send sequence. It validates the clock, the account and the subject, loads the
    ''' To, CC and BCC lists into the module collections and removes duplicates, adds an optional
    ''' copy to the user, picks a proxy, applies the licence limits, builds Declarer.tmmMain with
    ''' its body and attachments, and then opens the progress dialog for the chosen mode. Every
    ''' early exit jumps to BackToNormal so the form is unlocked again.
    ''' </summary>
    Public Sub SendMail()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        WaitPrompt(Nosa("before_send"), My.Forms.Main, My.Forms.Main.lProgress)
        ' serverDate must be a 10-character date string, which UpdateSpent stores. Sending is
        ' refused when the local clock differs from it by more than 2 days; for example, a local
        ' date 3 days after the server date gives |3| > 2 and the send stops.
        If serverDate.Length = 10 Then
            If Math.Abs(DateDiff(DateInterval.Day, CDate(serverDate), Now)) > 2 Then
                MsgBox(Nosa("invalid_date"), MsgBoxStyle.Information)
                GoTo BackToNormal
            End If
        Else
            MsgBox(Nosa("server_date"), MsgBoxStyle.Information)
            GoTo BackToNormal
        End If
        With My.Forms.Main
            If .cbAcc.Text.Length < 1 Then
                MsgBox(Nosa("no_smtp_send"), MsgBoxStyle.Information)
                ' Main.Tag is set to 0 here and to 1 in the proxy case below before the Options
                ' dialog opens, so the two cases can be told apart.
                My.Forms.Main.Tag = 0
                My.Forms.Options.ShowDialog()
            ElseIf .tbSubject.Text.Trim.Length < 1 Then
                MsgBox(Nosa("no_subject"), MsgBoxStyle.Information)
                .tbSubject.Select()
            Else
                Dim s As String = String.Empty
                ' Load recipients from file or str.

                macAll = New TMailAddressCollection
                ' The collections are rebuilt on every send, so no recipients carry over from an
                ' earlier attempt.
                macTo = New TMailAddressCollection
                macCC = New TMailAddressCollection
                macBCC = New TMailAddressCollection
                If .rbFile.Checked Then
                    ' A label still showing the "sel_rec" text means no file was picked, so s
                    ' stays empty. Reading with pass False stops at the first invalid address and
                    ' returns a message.
                    If .lRecFileTo.Text <> Nosa("sel_rec") Then _
                        s = ReadRecipientsFromFile(.lRecFileTo.Text, False, macTo)
                ElseIf .tbTo.Text.Trim.Length > 0 Then
                    s = ReadRecipientsFromStr(.tbTo.Text, macTo)
                End If
                ' The readers report problems as a non-empty message, so any returned text aborts
                ' the send after it is shown.
                If s.Length > 1 Then
                    MsgBox(s, MsgBoxStyle.Exclamation)
                    If .rbRecs.Checked Then .tbTo.Select()
                    GoTo BackToNormal
                End If
                ' In OBO mode every unique address from To, CC and BCC is gathered into macAll. In
                ' that mode the three lists are not cleaned against each other and never reach the
                ' message headers.
                If .cbOBO.Checked Then
                    For Each address As MailAddress In macTo
                        If Not macAll.Contains(address) Then macAll.Add(address)
                    Next
                End If
                s = String.Empty
                If .rbFileCC.Checked Then
                    If .lRecFileCC.Text <> Nosa("sel_rec") Then _
                        s = ReadRecipientsFromFile(.lRecFileCC.Text, False, macCC)
                ElseIf .tbCC.Text.Trim.Length > 0 Then
                    s = ReadRecipientsFromStr(.tbCC.Text, macCC)
                End If
                If s.Length > 1 Then
                    MsgBox(s, MsgBoxStyle.Exclamation)
                    If .rbRecsCC.Checked Then .tbCC.Select()
                    GoTo BackToNormal
                End If
                ' The loop runs backwards for the same reason as the CC loop above. Outside OBO
                ' mode, CC entries already present in To are dropped.
                For i As Integer = macCC.Count - 1 To 0 Step -1
                    If .cbOBO.Checked Then
                        If Not macAll.Contains(macCC(i)) Then macAll.Add(macCC(i))
                    ElseIf macTo.Contains(macCC(i)) Then
                        macCC.RemoveAt(i)
                    End If
                Next
                s = String.Empty
                If .rbFileBCC.Checked Then
                    If .lRecFileBCC.Text <> Nosa("sel_rec") Then _
                        s = ReadRecipientsFromFile(.lRecFileBCC.Text, False, macBCC)
                ElseIf .tbBCC.Text.Trim.Length > 0 Then
                    s = ReadRecipientsFromStr(.tbBCC.Text, macBCC)
                End If
                If s.Length > 1 Then
                    MsgBox(s, MsgBoxStyle.Exclamation)
                    If .rbRecsBCC.Checked Then .tbBCC.Select()
                    GoTo BackToNormal
                End If
                For i As Integer = macBCC.Count - 1 To 0 Step -1
                    If .cbOBO.Checked Then
                        If Not macAll.Contains(macBCC(i)) Then macAll.Add(macBCC(i))
                    Else
                        If macTo.Contains(macBCC(i)) OrElse macCC.Contains(macBCC(i)) Then macBCC.RemoveAt(i)
                    End If
                Next

                ' AndAlso binds tighter than OrElse, so this reads as (OBO and macAll empty) or
                ' all three lists empty. Either way the send stops with a no-valid-recipient
                ' message.
                If .cbOBO.Checked AndAlso macAll.Count < 1 OrElse macTo.Count + macCC.Count + macBCC.Count < 1 Then
                    MsgBox(Nosa("no_valid_rec"), MsgBoxStyle.Information)
                    If .rbRecs.Checked Then .tbTo.Select()
                    GoTo BackToNormal
                End If
                ' Optionally add recipient in Get Copy.
                If My.Settings.getCopy Then
                    ' The copy address is added only when it is valid. It goes to macAll in OBO
                    ' mode and to CC otherwise, with the display name from the "me" entry. It is
                    ' added after the empty check, so the copy alone never counts as a recipient.
                    If TMailMessage.CheckEmailAddress(My.Settings.copyEmail) Then
                        If .cbOBO.Checked Then macAll.Add(New MailAddress(My.Settings.copyEmail, Nosa("me"))) _
                        Else macCC.Add(New MailAddress(My.Settings.copyEmail, Nosa("me")))
                    End If
                End If
                ' selProxy is reset on each send and stays "" when proxies are turned off.
                selProxy = ""
                ' Check necessary setups before really sending out.
                If My.Settings.useProxy Then
                    ' SelectProxy returns the key of the first reachable proxy, or "" when none
                    ' works. An empty result sends the user to Options and ends the send.
                    selProxy = SelectProxy()
                    If selProxy.Length < 1 Then
                        MsgBox(Nosa("no_proxy"), MsgBoxStyle.Information)
                        My.Forms.Main.Tag = 1
                        My.Forms.Options.ShowDialog()
                        GoTo BackToNormal
                    End If
                End If
                ' On the free licence the user sees the saved spent count and may open the order
                ' page. Sending goes on whatever the answer is.
                If licType = "F" Then
                    If MsgBox(Nosa("free_balan") & Declarer.savedSpent & vbCrLf & vbCrLf & Nosa("upg_lic"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Shell("explorer ""http://www.vendor-site.example/order.htm""", AppWinStyle.NormalFocus)
                    End If
                End If
                If licType <> "F" Then
                    ' A paid licence whose licExpire is on or before serverDate stops the send,
                    ' whether or not the user chooses to open the renewal page.
                    If DateDiff(DateInterval.Day, CDate(serverDate), CDate(licExpire)) <= 0 Then
                        If MsgBox(Nosa("lic_expi") & vbCrLf & vbCrLf & Nosa("renew_lic"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            Shell("explorer ""http://www.vendor-site.example/order.htm""", AppWinStyle.NormalFocus)
                            GoTo BackToNormal
                        Else
                            GoTo BackToNormal
                        End If
                    End If
                End If
                ' Usage is saved plus unsaved sends, checked against 16 for F, 300 for P and 900
                ' for B, while E has no limit. For example, a P licence with 290 saved and 10
                ' unsaved gives 300 >= 300, so the send is blocked.
                Dim consumedTimes As Integer = savedSpent + unsavedSpent
                Dim totalTimes As Integer
                Select Case licType
                    Case "F" : totalTimes = 16
                    Case "P" : totalTimes = 300
                    Case "B" : totalTimes = 900
                End Select
                If licType <> "E" AndAlso consumedTimes >= totalTimes Then
                    If MsgBox(Nosa("consumed_all") & vbCrLf & Nosa("upg_lic"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Shell("explorer ""http://www.vendor-site.example/order.htm""", AppWinStyle.NormalFocus)
                        GoTo BackToNormal
                    Else
                        GoTo BackToNormal
                    End If
                End If
                ' Only when at least one list was typed rather than taken from a file does
                ' DataService save and then reload its prompts.
                If My.Forms.Main.rbRecs.Checked OrElse My.Forms.Main.rbRecsCC.Checked OrElse My.Forms.Main.rbRecsBCC.Checked Then
                    DataService.SavePrompts()
                    DataService.LoadPrompts()
                End If
                ' A fresh message replaces any earlier Declarer.tmmMain. Everything below fills
                ' this shared object before the progress dialog opens.
                Declarer.tmmMain = New TMailMessage
                With tmmMain
                    Dim i As Integer
                    ' Header recipients are filled only outside OBO mode. In OBO mode the message
                    ' is left without To, CC or Bcc entries.
                    If Not My.Forms.Main.cbOBO.Checked Then
                        For Each address As MailAddress In macTo
                            .To.Add(address)
                        Next
                        For Each address As MailAddress In macCC
                            .CC.Add(address)
                        Next
                        For Each address As MailAddress In macBCC
                            .Bcc.Add(address)
                        Next
                    End If
                    .Subject = My.Forms.Main.tbSubject.Text.Trim
                    .IsBodyHtml = My.Forms.Main.rbRich.Checked
                    ' Priority is kept as a string: "2" for high, "4" for low and "3" otherwise.
                    .Priority = IIf(My.Forms.Main.rbHigh.Checked, "2", IIf(My.Forms.Main.rbLow.Checked, "4", "3")).ToString
                    .Receipt = My.Forms.Main.cbRRR.Checked
                    If My.Forms.Main.rbCustom.Checked Then
                        ' A custom send time is written as "weekday, day month year HH:mm:ss"
                        ' using the English weekday and month names from TDateTime. No time-zone
                        ' part is appended.
                        .SendTime = TDateTime.GetEnglishWeekdayName(Weekday(My.Forms.Main.dtpD.Value, FirstDayOfWeek.Sunday)) & ", " & My.Forms.Main.dtpD.Value.Day & " " & TDateTime.GetEnglishMonthName(Month(My.Forms.Main.dtpD.Value)) & " " & Year(My.Forms.Main.dtpD.Value) & " " & Format(My.Forms.Main.dtpT.Value, "HH:mm:ss")
                    End If
                    If My.Forms.Main.rbPlain.Checked Then
                        .Body = My.Forms.Main.tbBody.Text.Trim
                    Else
                        ' For rich mail, the source tab (index 1) supplies the raw HTML; any other
                        ' tab takes DocumentText from the design browser.
                        If My.Forms.Main.tcR.SelectedIndex = 1 Then
                            .Body = My.Forms.Main.tbSource.Text.Trim
                        Else
                            .Body = My.Forms.Main.wbDesign.DocumentText
                        End If
                    End If
                    ' Free-licence messages get a product footer added, as an HTML link or as
                    ' plain text to match the body type.
                    If licType = "F" Then
                        If .IsBodyHtml Then
                            .Body &= "<br /><br />" & Nosa("self_se") & "<br /><a href=""http://www.vendor-site.example/product-se.htm"">" & Nosa("more_detail") & "</a>"
                        Else
                            .Body &= vbCrLf & vbCrLf & Nosa("self_se_p") & vbCrLf & "http://www.vendor-site.example/product-se.htm"
                        End If
                    End If
                    ' Macros are replaced once here only outside OBO mode. In OBO mode the
                    ' placeholders stay in tmmMain.
                    If Not My.Forms.Main.cbOBO.Checked Then MacrosReplace(tmmMain)

                    ' Earlier zip files in zipPathManual are deleted first. Dir returns "" when
                    ' there are none, so Kill is skipped.
                    If Dir(Declarer.zipPathManual & "*.zip").Length > 0 Then Kill(Declarer.zipPathManual & "*.zip")
                    For Each item As ListViewItem In My.Forms.Main.tlvAtts.Items
                        ' Each list item's Tag holds a path: a file is attached as it is, and a
                        ' folder is zipped and the zip attached.
                        If FileIO.FileSystem.FileExists(item.Tag.ToString) Then
                            .Attachments.Add(New System.IO.FileInfo(item.Tag.ToString))
                        ElseIf FileIO.FileSystem.DirectoryExists(item.Tag.ToString) Then
                            Dim tmpDir As New IO.DirectoryInfo(item.Tag.ToString)
                            Dim theZip As ZipFile
                            ' Zip names are kept unique within the folder. If "docs.zip" already
                            ' exists, the first free name among "docs_0.zip" to "docs_9999.zip" is
                            ' used; for example, two folders both named docs give docs.zip and
                            ' docs_0.zip.
                            If FileIO.FileSystem.FileExists(Declarer.zipPathManual & tmpDir.Name & ".zip") Then
                                For i = 0 To 9999
                                    If Not FileIO.FileSystem.FileExists(Declarer.zipPathManual & tmpDir.Name & "_" & i & ".zip") Then
                                        theZip = New ZipFile(Declarer.zipPathManual & tmpDir.Name & "_" & i & ".zip") : Exit For
                                    End If
                                Next
                            Else
                                theZip = New ZipFile(Declarer.zipPathManual & tmpDir.Name & ".zip")
                            End If
                            ' Save writes the archive to disk, and theZip.Name, the path given to
                            ' the constructor, is what gets attached.
                            theZip.AddDirectory(item.Tag.ToString)
                            theZip.Save()
                            .Attachments.Add(New System.IO.FileInfo(theZip.Name))
                        End If
                    Next
                End With
                ' Both progress dialogs are modal, so this routine waits until the dialog closes
                ' before restoring the form.
                If My.Forms.Main.cbOBO.Checked Then
                    My.Forms.OBOProgress.ShowDialog()
                Else
                    My.Forms.NonOBOProg.ShowDialog()
                End If
            End If
        End With
BackToNormal:
        ' This runs on every path, so the wait cursor and label are cleared whether the send
        ' finished or was aborted.
        AfterPrompt(My.Forms.Main, My.Forms.Main.lProgress)
    End Sub

    ''' <summary>
    ''' Fills placeholders in the subject and body of tmm. Recipient macros are filled only when one
    ''' recipient can be chosen: the single To entry, or if To is empty the single CC entry, or if
    ''' CC is also empty the single BCC entry. Date and time macros and the user's own macros are
    ''' always filled. English spellings and localised names are all accepted.
    ''' </summary>
    Public Sub MacrosReplace(ByRef tmm As TSSFL.Net.Mail.TMailMessage)
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim fn As String = String.Empty
        Dim ln As String = String.Empty
        Dim fullName As String = String.Empty
        Dim email As String = String.Empty
        Dim tmpMac As System.Net.Mail.MailAddress = Nothing
        With tmm
            If .To.Count = 1 Then
                tmpMac = .To(0)
            ElseIf .To.Count < 1 Then
                If .CC.Count = 1 Then
                    tmpMac = .CC(0)
                ElseIf .CC.Count < 1 Then
                    If .Bcc.Count = 1 Then tmpMac = .Bcc(0)
                End If
            End If
            If tmpMac IsNot Nothing Then
                If tmpMac.DisplayName.Trim.Length < 1 Then fullName = tmpMac.User Else fullName = tmpMac.DisplayName
                email = tmpMac.Address
                ' The first and last words split on spaces become the first and last names; for
                ' example, "Ann Marie Lee" gives "Ann" and "Lee". A one-word name fills both.
                fn = fullName.Split(" ")(0)
                Dim tmpArr() As String = fullName.Split(" ")
                ln = tmpArr(tmpArr.Length - 1)
            End If
            ' HTML bodies lose every CRLF before the placeholders are replaced, which changes the
            ' whole body and not only the macros.
            If .IsBodyHtml Then .Body = .Body.Replace(vbCrLf, "")
            If tmpMac IsNot Nothing Then
                ' Each recipient macro is replaced in both body and subject, under two English
                ' spellings and then under the localised name from Nosa.
                .Body = .Body.Replace("{First Name of the Recipient}", fn)
                .Subject = .Subject.Replace("{First Name of the Recipient}", fn)
                .Body = .Body.Replace("{Last Name of the Recipient}", ln)
                .Subject = .Subject.Replace("{Last Name of the Recipient}", ln)
                .Body = .Body.Replace("{Full Name of the Recipient}", fullName)
                .Subject = .Subject.Replace("{Full Name of the Recipient}", fullName)
                .Body = .Body.Replace("{Email Address of the Recipient}", email)
                .Subject = .Subject.Replace("{Email Address of the Recipient}", email)
                .Body = .Body.Replace("{First name of recipient}", fn)
                .Subject = .Subject.Replace("{First name of recipient}", fn)
                .Body = .Body.Replace("{Last name of recipient}", ln)
                .Subject = .Subject.Replace("{Last name of recipient}", ln)
                .Body = .Body.Replace("{Full name of recipient}", fullName)
                .Subject = .Subject.Replace("{Full name of recipient}", fullName)
                .Body = .Body.Replace("{eMail address of recipient}", email)
                .Subject = .Subject.Replace("{eMail address of recipient}", email)

                .Body = .Body.Replace("{" & Nosa("_first_") & "}", fn)
                .Subject = .Subject.Replace("{" & Nosa("_first_") & "}", fn)
                .Body = .Body.Replace("{" & Nosa("_last_") & "}", ln)
                .Subject = .Subject.Replace("{" & Nosa("_last_") & "}", ln)
                .Body = .Body.Replace("{" & Nosa("_full_") & "}", fullName)
                .Subject = .Subject.Replace("{" & Nosa("_full_") & "}", fullName)
                .Body = .Body.Replace("{" & Nosa("_email_") & "}", email)
                .Subject = .Subject.Replace("{" & Nosa("_email_") & "}", email)
            End If

            ' The date and time values use the current culture's long and short patterns ("D",
            ' "d", "T", "t"). Now() is read again for each replacement, so values can differ if
            ' the clock ticks between calls.
            .Body = .Body.Replace("{Long Date}", Format(Now(), "D"))
            .Body = .Body.Replace("{Short Date}", Format(Now(), "d"))
            .Body = .Body.Replace("{Long Time}", Format(Now(), "T"))
            .Body = .Body.Replace("{Short Time}", Format(Now(), "t"))
            .Body = .Body.Replace("{Long Date and Time}", Format(Now(), "D") & " " & Format(Now(), "T"))
            .Body = .Body.Replace("{Short Date and Time}", Format(Now(), "d") & " " & Format(Now(), "t"))
            .Subject = .Subject.Replace("{Long Date}", Format(Now(), "D"))
            .Subject = .Subject.Replace("{Short Date}", Format(Now(), "d"))
            .Subject = .Subject.Replace("{Long Time}", Format(Now(), "T"))
            .Subject = .Subject.Replace("{Short Time}", Format(Now(), "t"))
            .Subject = .Subject.Replace("{Long Date and Time}", Format(Now(), "D") & " " & Format(Now(), "T"))
            .Subject = .Subject.Replace("{Short Date and Time}", Format(Now(), "d") & " " & Format(Now(), "t"))

            .Body = .Body.Replace("{Long date}", Format(Now(), "D"))
            .Body = .Body.Replace("{Short date}", Format(Now(), "d"))
            .Body = .Body.Replace("{Long time}", Format(Now(), "T"))
            .Body = .Body.Replace("{Short time}", Format(Now(), "t"))
            .Body = .Body.Replace("{Long date time}", Format(Now(), "D") & " " & Format(Now(), "T"))
            .Body = .Body.Replace("{Short date time}", Format(Now(), "d") & " " & Format(Now(), "t"))
            .Subject = .Subject.Replace("{Long date}", Format(Now(), "D"))
            .Subject = .Subject.Replace("{Short date}", Format(Now(), "d"))
            .Subject = .Subject.Replace("{Long time}", Format(Now(), "T"))
            .Subject = .Subject.Replace("{Short time}", Format(Now(), "t"))
            .Subject = .Subject.Replace("{Long date time}", Format(Now(), "D") & " " & Format(Now(), "T"))
            .Subject = .Subject.Replace("{Short date time}", Format(Now(), "d") & " " & Format(Now(), "t"))
            .Body = .Body.Replace("{" & Nosa("_long_") & "}", Format(Now(), "D"))
            .Body = .Body.Replace("{" & Nosa("_short_") & "}", Format(Now(), "d"))
            .Body = .Body.Replace("{" & Nosa("_longt_") & "}", Format(Now(), "T"))
            .Body = .Body.Replace("{" & Nosa("_shortt_") & "}", Format(Now(), "t"))
            .Body = .Body.Replace("{" & Nosa("_longdt_") & "}", Format(Now(), "D") & " " & Format(Now(), "T"))
            .Body = .Body.Replace("{" & Nosa("_shortdt_") & "}", Format(Now(), "d") & " " & Format(Now(), "t"))
            .Subject = .Subject.Replace("{" & Nosa("_long_") & "}", Format(Now(), "D"))
            .Subject = .Subject.Replace("{" & Nosa("_short_") & "}", Format(Now(), "d"))
            .Subject = .Subject.Replace("{" & Nosa("_longt_") & "}", Format(Now(), "T"))
            .Subject = .Subject.Replace("{" & Nosa("_shortt_") & "}", Format(Now(), "t"))
            .Subject = .Subject.Replace("{" & Nosa("_longdt_") & "}", Format(Now(), "D") & " " & Format(Now(), "T"))
            .Subject = .Subject.Replace("{" & Nosa("_shortdt_") & "}", Format(Now(), "d") & " " & Format(Now(), "t"))

            Dim macText As String = String.Empty

            ' User macros come from the Macros node under SE_DATA. Only entries with preset="N"
            ' are applied. A name written as "_..._" is first turned into its localised text
            ' through Nosa, and its "text" attribute then replaces "{name}".
            For Each xeM As XmlElement In Declarer.xd("SE_DATA")("Macros").ChildNodes
                If xeM.GetAttribute("preset") = "N" Then
                    macText = xeM.GetAttribute("name")
                    If macText Like "_*_" Then macText = Nosa(macText)
                    .Body = .Body.Replace("{" & macText & "}", xeM.GetAttribute("text"))
                    .Subject = .Subject.Replace("{" & macText & "}", xeM.GetAttribute("text"))
                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' Downloads the published version string and compares it with MAIN_VER. A reply of 3 to 9
    ''' characters that differs in any way counts as a new version, since this is a plain string
    ''' inequality and not an ordering. Accepting opens two pages, sets upgradeExit and exits the
    ''' application. With silent set, the "no new version" and error messages are suppressed.
    ''' </summary>
    Public Sub CheckLatestVer(Optional ByVal silent As Boolean = False)
        Dim latestver As String = String.Empty
        Dim wClient As New WebClient
        Try
            latestver = wClient.DownloadString("http://www.vendor-site.example/latestver.txt")
            If latestver.Length > 2 AndAlso latestver.Length < 10 Then
                If latestver <> MAIN_VER Then
                    If MsgBox(Nosa("new_ver_found"), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then
                        Shell("explorer ""http://www.vendor-site.example/help/overview/what-new.htm""", AppWinStyle.NormalFocus)
                        Shell("explorer http://www.vendor-site.example/setup.zip", AppWinStyle.NormalFocus)
                        upgradeExit = True
                        ' upgradeExit is set before Application.Exit so code running during
                        ' shutdown can tell this exit apart.
                        Application.Exit()
                    End If
                Else
                    If silent Then Exit Sub
                    MsgBox(Nosa("no_new_ver"), MsgBoxStyle.Information)
                End If
            Else
                If silent Then Exit Sub
                MsgBox(Nosa("internet_err"), MsgBoxStyle.Exclamation)
            End If
        Catch ex As System.Exception
            If silent Then Exit Sub
            MsgBox(Nosa("internet_err"), MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the tab-joined "server, port, user" key of the first proxy that passes TestProxy, or
    ''' "" when none is stored or none is reachable. The default proxy is tried first, then the rest
    ''' in document order.
    ''' </summary>
    Public Function SelectProxy() As String
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim proxyInfo() As String
        Dim selected As String = String.Empty
        If Declarer.xd("SE_DATA")("Proxies").HasChildNodes = False Then Return selected
        If My.Settings.defProxy.Length > 0 Then
            proxyInfo = My.Settings.defProxy.Split(Chr(9))
            If TestProxy(proxyInfo(0), proxyInfo(1), proxyInfo(2)) Then
                selected = My.Settings.defProxy
                Return selected
            End If
        End If
        Dim xeProxy As XmlElement
        For Each xeProxy In Declarer.xd("SE_DATA")("Proxies").ChildNodes
            ' The key is built the same way as defProxy, so the default is not tested a second
            ' time.
            If xeProxy.GetAttribute("server") & vbTab & xeProxy.GetAttribute("port") & vbTab & xeProxy.GetAttribute("user") <> My.Settings.defProxy Then
                If TestProxy(xeProxy.GetAttribute("server"), xeProxy.GetAttribute("port"), xeProxy.GetAttribute("user")) Then
                    selected = xeProxy.GetAttribute("server") & vbTab & xeProxy.GetAttribute("port") & vbTab & xeProxy.GetAttribute("user")
                    Return selected
                End If
            End If
        Next
        Return selected
    End Function

    ''' <summary>
    ''' Returns recipients from file.
    ''' </summary>
    ''' <param name="fn">Passes file path/name.</param>
    ''' <param name="pass">Indicates checking preparation before send or not.</param>
    ''' <param name="mac">Receives recipients.</param>
    ''' <returns></returns>
    Public Function ReadRecipientsFromFile(ByVal fn As String, ByVal pass As Boolean, ByRef mac As TMailAddressCollection) As String
        ' Appends valid addresses from an Excel or delimited text file to mac, skipping
        ' duplicates. It returns "" on success or a message naming the first bad entry; with pass
        ' True, bad entries are skipped instead. Unlike the other routines, errors are always
        ' resumed here whatever the build path.
        On Error Resume Next
        Dim str As String = String.Empty
        If FileIO.FileSystem.FileExists(fn) = False Then Return Nosa("file_no_exist") & vbCrLf & fn
        Dim colCount As Integer
        Dim arraySheet As Object(,)
        Dim row As Integer
        Dim c As Integer
        Dim address As String
        Dim i As Integer
        Dim excel As Object
        Dim wb As System.Object
        Dim ws As System.Object
        ' The file extension decides the reader: .xls and .xlsx go through Excel automation, and
        ' every other file goes through the text parser.
        If Right(fn, 4).ToLower = ".xls" OrElse Right(fn, 5).ToLower = ".xlsx" Then
            ' The late-bound CreateObject needs Excel to be installed; if it returns Nothing, the
            ' "excel" message is the result.
            excel = CreateObject("Excel.Application")
            If excel Is Nothing Then
                str = Nosa("excel")
            Else
                ' The third Open argument opens the workbook read-only.
                wb = excel.Workbooks.Open(fn, , True)
                If wb Is Nothing Then
                    str = Nosa("invalid_pass")
                Else
                    c = wb.Worksheets.Count
                    For i = 1 To c
                        ws = wb.Worksheets(i)
                        colCount = CInt(ws.UsedRange.Columns.Count)
                        ' Only sheets with one or two used columns are read. One column means
                        ' addresses in A; two columns mean names in A and addresses in B.
                        If colCount > 2 OrElse 1 > colCount Then Continue For
                        row = CInt(ws.UsedRange.Rows.Count)
                        If colCount = 1 Then
                            ' Range.Value returns a 1-based two-dimensional array, so the first
                            ' cell is (1, 1).
                            arraySheet = CType(ws.Range("A1:A" & row.ToString()).Value(), Object(,))
                            If arraySheet Is Nothing = False Then
                                ' Row 1 is handled separately so an invalid value there is skipped
                                ' quietly as a header. Later rows abort on an invalid address when
                                ' pass is False.
                                If arraySheet(1, 1) IsNot Nothing Then
                                    address = arraySheet(1, 1).ToString.Trim
                                    If address.Length > 0 Then
                                        If TMailMessage.CheckEmailAddress(address) Then
                                            Dim macTmp As MailAddress = New MailAddress(address)
                                            If Not mac.Contains(macTmp) Then mac.Add(macTmp)
                                        End If
                                    End If
                                End If
                                ' row is reused as the loop variable; the upper bound is read once
                                ' at loop start, so the loop still runs to the last used row.
                                For row = 2 To row
                                    If arraySheet(row, 1) IsNot Nothing Then
                                        address = arraySheet(row, 1).ToString.Trim
                                        If address.Length > 0 Then
                                            If TMailMessage.CheckEmailAddress(address) Then
                                                Dim macTmp As MailAddress = New MailAddress(address)
                                                If Not mac.Contains(macTmp) Then mac.Add(macTmp)
                                            Else
                                                ' This message is built from an English literal that
                                                ' includes the row number, unlike the two-column
                                                ' message, which comes from the language file.
                                                If Not pass Then str = "'" & address & "' is an invalid eMail address in " & fn & " at line " & CStr(row) & "." : GoTo CloseExcel
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Else
                            arraySheet = CType(ws.Range("A1:B" & row.ToString()).Value(), Object(,))
                            If arraySheet Is Nothing = False Then
                                If arraySheet(1, 2) IsNot Nothing Then
                                    address = arraySheet(1, 2).ToString.Trim
                                    If address.Length > 0 Then
                                        If TMailMessage.CheckEmailAddress(address) Then
                                            Dim macTmp As MailAddress
                                            If arraySheet(1, 1) IsNot Nothing Then
                                                If arraySheet(1, 1).ToString.Trim.Length > 0 Then
                                                    macTmp = New MailAddress(address, arraySheet(1, 1).ToString.Trim())
                                                Else
                                                    macTmp = New MailAddress(address)
                                                End If
                                            Else
                                                macTmp = New MailAddress(address)
                                            End If
                                            If Not mac.Contains(macTmp) Then mac.Add(macTmp)
                                        End If
                                    End If
                                End If
                                For row = 2 To row
                                    If arraySheet(row, 2) IsNot Nothing Then
                                        address = arraySheet(row, 2).ToString.Trim
                                        If address.Length > 0 Then
                                            If TMailMessage.CheckEmailAddress(address) Then
                                                Dim macTmp As MailAddress
                                                If arraySheet(row, 1) IsNot Nothing Then
                                                    If arraySheet(row, 1).ToString.Trim.Length > 0 Then
                                                        macTmp = New MailAddress(address, arraySheet(row, 1).ToString.Trim())
                                                    Else
                                                        macTmp = New MailAddress(address)
                                                    End If
                                                Else
                                                    macTmp = New MailAddress(address)
                                                End If
                                                If Not mac.Contains(macTmp) Then mac.Add(macTmp)
                                            Else
                                                If Not pass Then str = Nosa("found_invalid") & vbCrLf & fn & ":" & address : GoTo CloseExcel
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
CloseExcel:
                ' Both normal completion and the CloseExcel jump close the workbook and quit
                ' Excel.
                wb.Close()
                excel.Quit()
            End If
        Else
            ' Encoding.Default reads the file in the system's ANSI code page.
            Dim txtFields As FileIO.TextFieldParser = New FileIO.TextFieldParser(fn, System.Text.Encoding.Default)
            ' The delimiter is a tab for .txt and a comma for .csv. For any other file the user is
            ' asked, where "{Tab}" in any case means a tab; with pass True a tab is used without
            ' asking.
            If Right(fn, 4).ToLower = ".txt" Then
                txtFields.SetDelimiters(Chr(9))
            ElseIf Right(fn, 4).ToLower = ".csv" Then
                txtFields.SetDelimiters(",")
            Else
                Dim sep As String = String.Empty
                If pass Then
                    sep = "{tab}"
                Else
                    Do
                        ' The prompt repeats until it returns text, and since Cancel returns "",
                        ' cancelling just shows it again.
                        sep = InputBox(Nosa("separator"), , "{Tab}")
                    Loop Until sep.Length > 0
                End If
                If sep.ToLower = "{tab}" Then txtFields.SetDelimiters(Chr(9)) Else txtFields.SetDelimiters(sep)
            End If
            Dim fields As String()
            ' isHead is False only for the first record, so a first line whose address is invalid
            ' is skipped as a header; for example, a CSV starting "Name,Email" loses only that
            ' line.
            Dim isHead As Boolean = False
            While Not txtFields.EndOfData
                fields = txtFields.ReadFields()
                If Not isHead Then
                    If fields.Length = 1 Then If Not TMailMessage.CheckEmailAddress(fields(0).Trim) Then GoTo NextLine
                    If fields.Length = 2 Then If Not TMailMessage.CheckEmailAddress(fields(1).Trim) Then GoTo NextLine
                End If
                ' Records with more than two fields are ignored; with two fields, the first is the
                ' name and the second the address.
                If fields.Length = 1 Then
                    address = fields(0).Trim
                    If address.Length > 0 Then
                        If TMailMessage.CheckEmailAddress(address) Then
                            Dim macTmp As MailAddress = New MailAddress(address)
                            If Not mac.Contains(macTmp) Then mac.Add(macTmp)
                        Else
                            ' Exit While still reaches txtFields.Close below.
                            If pass = False Then str = Nosa("found_invalid") & vbCrLf & fn & ":" & address : Exit While
                        End If
                    End If
                ElseIf fields.Length = 2 Then
                    address = fields(1).Trim
                    If address.Length > 0 Then
                        If TMailMessage.CheckEmailAddress(address) Then
                            Dim macTmp As MailAddress
                            If fields(0).Trim.Length > 0 Then
                                macTmp = New MailAddress(address, fields(0).Trim())
                            Else
                                macTmp = New MailAddress(address)
                            End If
                            If Not mac.Contains(macTmp) Then mac.Add(macTmp)
                        Else
                            If pass = False Then str = Nosa("found_invalid") & vbCrLf & fn & ":" & address : Exit While
                        End If
                    End If
                End If
NextLine:
                isHead = True
            End While
            txtFields.Close()
        End If
        Return str
    End Function

    ''' <summary>
    ''' Returns recipients from string with each recipient separated by nsString and counting while creating new recipients string.
    ''' </summary>
    ''' <param name="recs">Recipents to be handled.</param>
    ''' <param name="mac">Receives recipients.</param>
    ''' <param name="pass">Indicates checking preparation before send or not.</param>
    ''' <returns></returns>
    Public Function ReadRecipientsFromStr(ByVal recs As String, ByRef mac As TMailAddressCollection, Optional ByVal pass As Boolean = False) As String
        ' Splits a comma-separated recipient list, checks each item with CheckGetRecip and adds
        ' new addresses to mac. It returns "" on success, the "input_rece" message for blank input
        ' even when pass is True, or the first invalid item when pass is False.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim str As String = String.Empty
        Dim recArr() As String
        Dim tmpStr As String = String.Empty
        Dim tmpMac As MailAddress
        tmpStr = recs.Trim
        tmpStr = tmpStr.Replace(",,", ",")
        If Left(tmpStr, 1) = "," Then tmpStr = tmpStr.Substring(1)
        If Right(tmpStr, 1) = "," Then tmpStr = tmpStr.Substring(0, tmpStr.Length - 1)
        recArr = tmpStr.Split(",")

        If tmpStr.Length < 1 Then
            str = Nosa("input_rece")
        Else
            For Each item As String In recArr
                tmpStr = item.Trim
                If tmpStr.Length > 0 Then
                    tmpMac = CheckGetRecip(tmpStr)
                    If tmpMac Is Nothing Then
                        ' Without pass, the first invalid item stops the loop and is returned
                        ' after the "invalid_rec" text. With pass, it is skipped.
                        If Not pass Then str = Nosa("invalid_rec") & tmpStr : Exit For Else Continue For
                    Else
                        If Not mac.Contains(tmpMac) Then mac.Add(tmpMac)
                    End If
                End If
            Next
        End If
        Return str
    End Function

    ''' <summary>
    ''' Returns first available smtp account e-mail address or nothing without avoiding special account if possible.
    ''' </summary>
    ''' <param name="proxy">Passes in server, port, user combination of selected proxy which will be used to connect.</param>
    ''' <param name="special">Passes e-mail address of one smtp account which should be avoided, 
    ''' it'll be used if all other accounts are unavailable but this one.</param>
    ''' <returns></returns>
    Public Function SelectSMTP(Optional ByVal checkDefault As Boolean = True, Optional ByVal proxy As String = "", Optional ByVal special As String = "", Optional ByVal pass As String = "") As String
        ' Picks a working SMTP account and returns its address, or "" when none passes TestSMTP.
        ' It tries the special account first, then the default if checkDefault is set and it
        ' differs from special, then every stored account that is not the default, special or
        ' pass. Addresses from the stored list are returned lower-cased.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim str As String = String.Empty
        If special.Trim.Length > 0 Then
            If TestSMTP(special, proxy) Then
                str = special
                Return str
            End If
        End If
        If checkDefault Then
            If My.Settings.defSMTP.Trim.Length > 0 AndAlso My.Settings.defSMTP.Trim.ToLower <> special.Trim.ToLower Then
                If TestSMTP(My.Settings.defSMTP, proxy) Then
                    str = My.Settings.defSMTP
                    Return str
                End If
            End If
        End If
        Dim acc As String = String.Empty
        Dim xeSMTP As XmlElement
        For Each xeSMTP In Declarer.xd("SE_DATA")("SMTPs").ChildNodes
            acc = xeSMTP.GetAttribute("email").ToLower
            ' The default is skipped here even when checkDefault is False, so it is never tried in
            ' that case.
            If acc <> My.Settings.defSMTP.ToLower AndAlso acc <> special.Trim.ToLower AndAlso acc <> pass.Trim.ToLower Then
                If TestSMTP(acc, proxy) Then
                    str = acc
                    Return str
                End If
            End If
        Next
        Return str
    End Function

    ''' <summary>
    ''' Logons SMTP which specified by email with or without proxy depending on parameter given.
    ''' </summary>
    ''' <param name="smtpObj">Passes to-be internet logged TSS SMTP object.</param>
    ''' <param name="acc">Passes e-mail address of SMTP account.</param>
    ''' <param name="proxy">Passes server, port, user address of proxy.</param>
    ''' <returns></returns>
    Public Function ConnectSMTP(ByRef smtpObj As TSSFL.Net.Mail.SMTP, ByVal acc As String, Optional ByVal proxy As String = "") As Boolean
        ' Configures the caller's smtpObj from the stored account and optional proxy and connects
        ' it. On success the connection is left open for the caller; on failure Disconnect is
        ' called. No logon test is made here, unlike TestSMTP.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim proxyInfo() As String
        Dim success As Boolean = False
        Dim smtpNode As XmlNode = DataService.QuerySMTP(acc)
        If smtpNode Is Nothing Then Return success
        Select Case smtpNode.Attributes("protocol").Value
            Case "N"
                smtpObj.Protocol = TSSFL.Net.Mail.SecureProtocol.None
            Case "S"
                smtpObj.Protocol = TSSFL.Net.Mail.SecureProtocol.SSL
            Case "T"
                smtpObj.Protocol = TSSFL.Net.Mail.SecureProtocol.TLS
        End Select
        If proxy.Length > 0 Then
            proxyInfo = Split(proxy, Chr(9))
            ' A proxy key must split into exactly three tab-separated fields, or the function
            ' returns False before connecting.
            If proxyInfo.Length <> 3 Then Return success
            Dim proxyNode As XmlNode = DataService.QueryProxy(proxyInfo(0), proxyInfo(1), proxyInfo(2))
            If proxyNode Is Nothing Then Return success
            smtpObj.ProxyHost = proxyNode.Attributes("server").Value
            smtpObj.ProxyPort = CInt(proxyNode.Attributes("port").Value)
            smtpObj.ProxyProtocol = IIf(proxyNode.Attributes("protocol").Value = "s5", Starksoft.Net.Proxy.ProxyType.Socks5, Starksoft.Net.Proxy.ProxyType.Http)
            If proxyNode.Attributes("auth").Value = "Y" Then
                smtpObj.ProxyUser = proxyNode.Attributes("user").Value
                smtpObj.ProxyPasswd = Encoding.UTF8.GetString(FromBase64String(proxyNode.Attributes("passwd").Value))
            End If
        End If
        If smtpNode.Attributes("auth").Value = "Y" Then
            smtpObj.SMTPUser = smtpNode.Attributes("user").Value
            smtpObj.SMTPPasswd = Encoding.UTF8.GetString(FromBase64String(smtpNode.Attributes("passwd").Value))
        End If
        If smtpObj.Connect(smtpNode.Attributes("server").Value, CInt(smtpNode.Attributes("port").Value)) Then
            success = True
        Else
            smtpObj.Disconnect()
        End If
        Return success
    End Function

    ''' <summary>
    ''' Has silent passing chance to user to choose saving modified template or keeping current one.
    ''' </summary>
    Public Function AskSave() As Boolean
        ' Returns True only when the caller should abort: the user pressed Cancel, or the save
        ' failed. It returns False without asking when nothing changed or when CheckTemplate finds
        ' the form empty, and that call can rewrite the recipient boxes.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim cancelled As Boolean = False
        Dim answer As MsgBoxResult
        If templateChanged = False Then Return cancelled
        If CheckTemplate() = False Then Return cancelled
        answer = MsgBox(Nosa("save_temp_p"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
        If answer = MsgBoxResult.Yes Then
            If DataService.SaveTemplate(False) = False Then cancelled = True
        ElseIf answer = MsgBoxResult.Cancel Then : cancelled = True
        End If
        Return cancelled
    End Function

    ''' <summary>
    ''' Calculates consumed times of trial version of ElraVex and ElraVex Standard Edition.
    ''' </summary>
    Public Sub UpdateSpent()
        ' Fetches the server date into serverDate, which SendMail later checks against the local
        ' clock. For P and B licences, it then merges the unsaved send count into the monthly
        ' count held by the server, using the format "yyyyMM|count".
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim wClient As New WebClient
        serverDate = wClient.DownloadString("http://www.vendor-site.example/getdate.php")
        Dim spentReport As String
        ' Only P and B licences are synchronised with the server; any other letter only refreshes
        ' serverDate.
        If General.InStrings(licType, New String() {"P", "B"}) Then
            spentReport = wClient.DownloadString("http://www.vendor-site.example/getspent.php?prod=AMSSE&key=" & My.Settings.key)
            If spentReport.Length > 0 Then
                ' A report for a different month resets the count; for example, a matching
                ' "yyyyMM|40" with 3 unsaved sends gives savedSpent 43 and unsaved 0, and that
                ' total is uploaded.
                If spentReport.Split("|")(0) = Format(CDate(serverDate), "yyyyMM") Then
                    savedSpent = CInt(spentReport.Split("|")(1))
                Else
                    savedSpent = 0
                End If
            Else
                savedSpent = 0
            End If
            ' Unsaved sends are added even after a month reset, so they count toward the new
            ' month.
            savedSpent += unsavedSpent
            unsavedSpent = 0
            spentReport = Format(CDate(serverDate), "yyyyMM") & "|" & savedSpent
            wClient.DownloadString("http://www.vendor-site.example/updatespent.php?prod=AMSSE&key=" & My.Settings.key & "&spent=" & spentReport)
        End If
    End Sub

    ''' <summary>
    ''' Fills In specified mail message with sender, sendername, replyname addresses of SMTP account e-mail.
    ''' </summary>
    ''' <param name="tmm">Passes in TMailMessage object which will be filled.</param>
    ''' <param name="smtp">Passes in e-mail of designated SMTP account.</param>
    ''' <returns></returns>
    Public Function SetMailSMTPInfo(ByRef tmm As TMailMessage, ByVal smtp As String) As Boolean
        ' Fills in the sender details on tmm from the stored account; it returns False, changing
        ' nothing, when the account is unknown. Sender is always the account address. From,
        ' ReplyTo and ReceiptReceiver share one fallback rule: the specific address, or else the
        ' account address; the specific name, or else dname, or else no name.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim success As Boolean
        Dim smtpNode As XmlNode = DataService.QuerySMTP(smtp)
        If smtpNode IsNot Nothing Then
            With tmm
                .Sender = New MailAddress(smtpNode.Attributes("email").Value)
                ' Example of the fallback: with senderemail and sendername empty and dname
                ' "Sales", From becomes the account address with the display name "Sales".
                If smtpNode.Attributes("senderemail").Value.Length > 0 Then
                    If smtpNode.Attributes("sendername").Value.Length > 0 Then
                        .From = New MailAddress(smtpNode.Attributes("senderemail").Value, smtpNode.Attributes("sendername").Value)
                    ElseIf smtpNode.Attributes("dname").Value.Length > 0 Then
                        .From = New MailAddress(smtpNode.Attributes("senderemail").Value, smtpNode.Attributes("dname").Value)
                    Else
                        .From = New MailAddress(smtpNode.Attributes("senderemail").Value)
                    End If
                Else
                    If smtpNode.Attributes("sendername").Value.Length > 0 Then
                        .From = New MailAddress(smtpNode.Attributes("email").Value, smtpNode.Attributes("sendername").Value)
                    ElseIf smtpNode.Attributes("dname").Value.Length > 0 Then
                        .From = New MailAddress(smtpNode.Attributes("email").Value, smtpNode.Attributes("dname").Value)
                    Else
                        .From = New MailAddress(smtpNode.Attributes("email").Value)
                    End If
                End If
                If smtpNode.Attributes("replyemail").Value.Length > 0 Then
                    If smtpNode.Attributes("replyname").Value.Length > 0 Then
                        .ReplyTo = New MailAddress(smtpNode.Attributes("replyemail").Value, smtpNode.Attributes("replyname").Value)
                    ElseIf smtpNode.Attributes("dname").Value.Length > 0 Then
                        .ReplyTo = New MailAddress(smtpNode.Attributes("replyemail").Value, smtpNode.Attributes("dname").Value)
                    Else
                        .ReplyTo = New MailAddress(smtpNode.Attributes("replyemail").Value)
                    End If
                Else
                    If smtpNode.Attributes("replyname").Value.Length > 0 Then
                        .ReplyTo = New MailAddress(smtpNode.Attributes("email").Value, smtpNode.Attributes("replyname").Value)
                    ElseIf smtpNode.Attributes("dname").Value.Length > 0 Then
                        .ReplyTo = New MailAddress(smtpNode.Attributes("email").Value, smtpNode.Attributes("dname").Value)
                    Else
                        .ReplyTo = New MailAddress(smtpNode.Attributes("email").Value)
                    End If
                End If
                ' The receipt address is set only when Receipt is already True, so Receipt must be
                ' set before this call.
                If .Receipt Then
                    If smtpNode.Attributes("receiptemail").Value.Length > 0 Then
                        If smtpNode.Attributes("receiptname").Value.Length > 0 Then
                            .ReceiptReceiver = New MailAddress(smtpNode.Attributes("receiptemail").Value, smtpNode.Attributes("receiptname").Value)
                        ElseIf smtpNode.Attributes("dname").Value.Length > 0 Then
                            .ReceiptReceiver = New MailAddress(smtpNode.Attributes("receiptemail").Value, smtpNode.Attributes("dname").Value)
                        Else
                            .ReceiptReceiver = New MailAddress(smtpNode.Attributes("receiptemail").Value)
                        End If
                    Else
                        If smtpNode.Attributes("receiptname").Value.Length > 0 Then
                            .ReceiptReceiver = New MailAddress(smtpNode.Attributes("email").Value, smtpNode.Attributes("receiptname").Value)
                        ElseIf smtpNode.Attributes("dname").Value.Length > 0 Then
                            .ReceiptReceiver = New MailAddress(smtpNode.Attributes("email").Value, smtpNode.Attributes("dname").Value)
                        Else
                            .ReceiptReceiver = New MailAddress(smtpNode.Attributes("email").Value)
                        End If
                    End If
                End If
            End With
            success = True
        End If
        Return success
    End Function

    ''' <summary>
    ''' Waits in specified form.
    ''' </summary>
    ''' <param name="prompt">Passes to alert string.</param>
    ''' <param name="f">Passes form to alert in.</param>
    ''' <param name="l">Passes promt label control to use.</param>
    Public Sub WaitPrompt(ByVal prompt As String, ByRef f As Form, ByRef l As Label)
        ' Puts a form into a waiting state: wait cursor, form disabled, and the prompt label shown
        ' centred in the client area. For example, an 800-wide client with a 200-wide label puts
        ' the label at x = 300. AfterPrompt reverses this.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Pls Wait first.
        Cursor.Current = Cursors.WaitCursor
        f.Enabled = False
        l.Visible = True
        l.Text = prompt
        l.Location = New Point((f.ClientSize.Width - l.Width) / 2, (f.ClientSize.Height - l.Height) / 2)
        l.BringToFront()
        ' Refresh repaints at once so the prompt appears before the long work that follows blocks
        ' the UI thread.
        f.Refresh()
    End Sub

    ''' <summary>
    ''' After-prompt operations.
    ''' </summary>
    ''' <param name="f">Passes form to apply operations on.</param>
    ''' <param name="l">Passes label used to prompt at last.</param>
    Public Sub AfterPrompt(ByRef f As Form, ByRef l As Label)
        ' Undoes WaitPrompt: restores the cursor, hides the label and enables the form again.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Pls Wait next.
        Cursor.Current = Cursors.Default
        l.Visible = False
        f.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads configuration settings for former program version.
    ''' </summary>
    Public Sub UpgradeSettings()
        ' Migrates settings from an earlier install once, using the upgraded flag. The current
        ' language is kept if the migrated value is blank, and the result is saved.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim revLang As String
        If My.Settings.upgraded = False Then
            revLang = My.Settings.lang
            My.Settings.Upgrade()
            My.Settings.upgraded = True
            If My.Settings.lang.Trim.Length < 1 Then My.Settings.lang = revLang
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Tests internet connection by simply downloading the latest version info file.
    ''' </summary>
    ''' <returns></returns>
    Public Function CheckConnection() As Boolean
        ' Uses the same download and the same 3-to-9-character rule as CheckLatestVer. Any
        ' exception or out-of-range reply means no connection.
        Dim latestver As String = String.Empty
        Dim wClient As New WebClient
        Try
            latestver = wClient.DownloadString("http://www.vendor-site.example/latestver.txt")
            If latestver.Length > 2 AndAlso latestver.Length < 10 Then Return True Else Return False
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Get content by entry from the language file and if failed based on current language and returned
    ''' translated string based on default language.
    ''' </summary>
    ''' <param name="entry">Passes entry used to get content.</param>
    ''' <returns></returns>
    Public Function Nosa(ByVal entry As String) As String
        ' Looks up a lower-cased key in Declarer.xeL and returns its "text" attribute. A missing
        ' entry returns the key unchanged, so untranslated keys appear as raw text. Every UI
        ' string and localised macro name in this module comes through here.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        If Declarer.xeL(entry.ToLower) IsNot Nothing Then Return Declarer.xeL(entry.ToLower).GetAttribute("text")
        Return entry
    End Function
#End Region

#Region "Free Version Spent Times Handling"
    ''' <summary>
    ''' Keeps the free-licence monthly send count in data.db, in the same folder as dataFile, using
    ''' the format "yyyyMM|count". It always reloads savedSpent, resetting it to 0 for a different
    ''' month; with update set, it adds one and rewrites the file. serverDate must already be set.
    ''' </summary>
    Public Sub GetOrUpdateFreeSpent(Optional ByVal update As Boolean = False)
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim fi As New IO.FileInfo(dataFile)
        Dim sr As New IO.StreamReader(fi.DirectoryName & "\data.db", System.Text.Encoding.UTF8)
        Dim data As String = sr.ReadToEnd
        sr.Close()
        Dim sw As IO.StreamWriter

        If data.Length > 0 Then
            If data.Split("|")(0) = Format(CDate(serverDate), "yyyyMM") Then
                savedSpent = CInt(data.Split("|")(1))
            Else
                savedSpent = 0
            End If
        Else
            savedSpent = 0
        End If

        If update Then
            savedSpent += 1
            Dim fi1 As New IO.FileInfo(dataFile)
            ' The False argument overwrites the file, so it always holds a single current-month
            ' line.
            sw = New System.IO.StreamWriter(fi1.DirectoryName & "\data.db", False, System.Text.Encoding.UTF8)
            sw.WriteLine(Format(CDate(serverDate), "yyyyMM") & "|" & savedSpent)
            sw.Close()
        End If
    End Sub
#End Region

End Module
