Imports System.IO

Public Class OboTests
    ''' <summary>
    ''' Fills the main window for a one-by-one send to [to] and CC dave@example.com and clicks Send;
    ''' in the progress window runs during, waits for the end, and returns each row's texts.
    ''' </summary>
    Private Shared Function SendOneByOne(ByVal [to] As String, Optional ByVal during As Action(Of OBOProgress) = Nothing) As String()()
        Dim rows As String()() = Nothing
        UI.Run(Sub()
                   With My.Forms.Main
                       .cbAcc.Text = "ann@example.com"
                       .tbSubject.Text = "Hello {First Name of the Recipient}"
                       .rbRecs.Checked = True : .tbTo.Text = [to]
                       .rbRecsCC.Checked = True : .tbCC.Text = "dave@example.com"
                       .tbBody.Text = "Dear {First Name of the Recipient} at {Email Address of the Recipient}"
                       .cbOBO.Checked = True
                   End With
                   ' Answers No to the question that Send asks before sending.
                   UI.Reply(MsgBoxResult.No)
                   ' The optional action runs first. Then messages are pumped until the status
                   ' starts with finished2, and each row's subitem texts are collected before
                   ' Close.
                   UI.OnDialog(Of OBOProgress)(Sub(f)
                                                   If during IsNot Nothing Then during(f)
                                                   ' Pumping keeps the UI thread working, so progress
                                                   ' updates reach the list while the send runs.
                                                   UI.PumpUntil(Function() f.lStatus.Text.StartsWith(Nosa("finished2")))
                                                   rows = f.tlv.Items.Cast(Of ListViewItem).Select(Function(l) l.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()).ToArray()
                                                   f.Close()
                                               End Sub)
                   UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbSend)
               End Sub)
        Return rows
    End Function

    ' The day's send log followed by the free version's count (data.db).
    Private Shared Function LogAndCount() As String
        ' Returns the day's log file followed by the trimmed contents of data.db, so a count check
        ' can use EndsWith.
        Dim db As String = Path.Combine(Program.DataFolder, "data.db")
        ' The log path is logs/<yyyyMM>/<dd>.xml for the current date.
        Return File.ReadAllText(Path.Combine(Program.DataFolder, "logs", Format(Now, "yyyyMM"), Format(Now, "dd") & ".xml")) &
            If(File.Exists(db), File.ReadAllText(db).Trim(), "")
    End Function

    <Fact>
    Public Sub EachRecipientGetsItsOwnPersonalMessageAndEachIsLoggedAndCounted()
        Using server As New SmtpServer()
            Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", server.Port)))
            Program.WaitForBackJobs()
            Dim rows = SendOneByOne("Bob Stone <bob@example.com>, Carol King <carol@example.com>")
            ' The CC address gets its own row. Column 1 holds each row's address, in the order To
            ' then CC.
            Assert.Equal(New String() {"bob@example.com", "carol@example.com", "dave@example.com"}, rows.Select(Function(r) r(1)).ToArray())
            Assert.All(rows, Sub(r) Assert.Equal(Nosa("succ"), r(6)))

            Dim mails As List(Of MimeKit.MimeMessage) = server.Messages(3)
            Assert.Equal(3, mails.Count)
            For Each m As MimeKit.MimeMessage In mails
                ' Each message carries exactly one To address and no CC, and its X-RcptTo header
                ' must equal that address.
                Dim a As MimeKit.MailboxAddress = m.To.Mailboxes.Single()
                Assert.Empty(m.Cc)
                Assert.Equal(a.Address, m.Headers("X-RcptTo"))
                Dim first As String = If(a.Name = "", a.LocalPart, a.Name.Split(" "c)(0))
                Assert.Equal("Hello " & first, m.Subject)
                Assert.Contains("Dear " & first & " at " & a.Address, m.TextBody)
            Next

            Dim log As String = LogAndCount()
            Assert.Contains("<OBO>Y</OBO>", log)
            Assert.Contains("<Counts>3</Counts>", log)
            Assert.Contains("<Successes>3</Successes>", log)
            ' A log row separates its fields with "||". A named recipient ends with the escaped
            ' &gt;.
            Assert.Contains("carol@example.com&gt;||ann@example.com||" & Nosa("succ") & "||-", log)
            ' The count line is the month as yyyyMM, then "|" and the number sent.
            Assert.EndsWith(Format(Now, "yyyyMM") & "|3", log)
        End Using
    End Sub

    <Fact>
    Public Sub RowsFailWithTheirReasonWhenNoServerAnswersOrItStopsMidway()
        ' No server listens on a free port, so both rows, bob and the CC dave, fail with no_smtp.
        Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", SmtpServer.FreePort())))
        Program.WaitForBackJobs()
        Dim rows = SendOneByOne("bob@example.com")
        Assert.All(rows, Sub(r) Assert.Equal(New String() {Nosa("failure"), Nosa("no_smtp")}, New String() {r(6), r(7)}))
        Assert.Contains("<Failures>2</Failures>", LogAndCount())

        Using server As New SmtpServer()
            Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", server.Port)))
            Program.WaitForBackJobs()
            ' One thread and an interval of 2 leave a wait between messages in which the server
            ' can be stopped.
            My.Settings.maxThreads = 1 : My.Settings.oboInterval = 2
            ' The server stops in the wait after the first message.
            rows = SendOneByOne("bob@example.com, carol@example.com", Sub(f)
                                                                          ' Waits until the first row has a result before
                                                                          ' stopping the server.
                                                                          UI.PumpUntil(Function() f.tlv.Items(0).SubItems(6).Text <> "")
                                                                          server.Dispose()
                                                                      End Sub)
            Assert.Equal(Nosa("succ"), rows(0)(6))
            Assert.Equal(Nosa("failure"), rows(1)(6))
            ' The second row fails with some reason other than "-". The third row fails with
            ' not_conn.
            Assert.NotEqual("-", rows(1)(7))
            Assert.Equal(New String() {Nosa("failure"), Nosa("not_conn")}, New String() {rows(2)(6), rows(2)(7)})
        End Using
    End Sub

    <Fact>
    Public Sub CancelLeavesTheRecipientsNotYetSentCancelled()
        Using server As New SmtpServer()
            Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", server.Port)))
            Program.WaitForBackJobs()
            ' The same setup, one thread and an interval of 2, lets Cancel come after the first
            ' message and before the rest.
            My.Settings.maxThreads = 1 : My.Settings.oboInterval = 2
            Dim rows = SendOneByOne("bob@example.com, carol@example.com", Sub(f)
                                                                              UI.PumpUntil(Function() f.tlv.Items(0).SubItems(6).Text <> "")
                                                                              f.bCancel.PerformClick()
                                                                          End Sub)
            ' Only the first row is sent. The second To address and the CC row are both cancelled.
            Assert.Equal(New String() {Nosa("succ"), Nosa("cancelled"), Nosa("cancelled")}, rows.Select(Function(r) r(6)).ToArray())
            Assert.Single(server.Messages())
            Dim log As String = LogAndCount()
            Assert.Contains("<Successes>1</Successes>", log)
            Assert.Contains("<Cancels>2</Cancels>", log)
            ' Only the one message actually sent is added to the count.
            Assert.EndsWith(Format(Now, "yyyyMM") & "|1", log)
        End Using
    End Sub
End Class
