Imports System.IO

''' <summary>
''' Tests for sending from the main window to a local SMTP server. The server keeps the received
''' messages, and the tests also check the log and counter files.
''' </summary>
Public Class SendTests
    ''' <summary>Fills the main window as a user does before a send.</summary>
    Private Shared Sub Compose(ByVal subject As String, ByVal [to] As String)
        With My.Forms.Main
            .cbAcc.Text = "ann@example.com"
            .tbSubject.Text = subject
            .rbRecs.Checked = True : .tbTo.Text = [to]
            .rbRecsCC.Checked = True : .tbCC.Text = "dave@example.com"
            .rbRecsBCC.Checked = True : .tbBCC.Text = "erin@example.com"
            .tbBody.Text = "Numbers attached."
        End With
    End Sub

    ''' <summary>Waits in the progress window until the send has a result, then closes it.</summary>
    Friend Shared Function CloseWhenDone(ByVal f As NonOBOProg) As String
        ' The send's result is read from the third column of the result row once it no longer
        ' shows "-".
        UI.PumpUntil(Function() f.tlv.Items("result").SubItems(2).Text <> "-")
        Dim result As String = f.tlv.Items("result").SubItems(2).Text
        f.Close()
        Return result
    End Function

    <Fact>
    Public Sub SendGoesToEveryRecipientWithTheFreeFooterAndIsLoggedAndCounted()
        Using server As New SmtpServer()
            Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", server.Port)))
            Program.WaitForBackJobs()
            ' The attachment lives in Program.Home, outside the data folder.
            Dim attachment As String = Path.Combine(Program.Home, "report.txt")
            File.WriteAllText(attachment, "1,2,3")
            Dim result As String = Nothing
            UI.Run(Sub()
                       Compose("Quarterly report", "Bob Stone <bob@example.com>, carol@example.com")
                       ' A "my information" macro, as adding the first account fills it in.
                       DataService.QueryMacro("_my_full_").Attributes("text").Value = "Ann Lee"
                       My.Forms.Main.tbBody.Text &= " {" & Nosa("_my_full_") & "}"
                       ' AttachFiles takes a String array, so that array is wrapped as the single
                       ' element of the argument array.
                       UI.Invoke(My.Forms.Main, "AttachFiles", New Object() {New String() {attachment}})
                       UI.Reply(MsgBoxResult.No)
                       UI.OnDialog(Of NonOBOProg)(Sub(f) result = CloseWhenDone(f))
                       UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbSend)
                   End Sub)
            Assert.Equal(Nosa("succ"), result)
            Assert.StartsWith(Nosa("free_balan"), UI.Messages(0))

            ' One message carries every recipient. Bcc stays out of its headers, and erin appears
            ' only in the envelope list kept in X-RcptTo.
            Dim m As MimeKit.MimeMessage = server.Messages().Single()
            Assert.Equal("Quarterly report", m.Subject)
            Assert.Equal(New String() {"bob@example.com", "carol@example.com"}, m.To.Mailboxes.Select(Function(a) a.Address).ToArray())
            Assert.Equal("Bob Stone", m.To.Mailboxes.First().Name)
            Assert.Equal("dave@example.com", m.Cc.Mailboxes.Single().Address)
            Assert.Empty(m.Bcc)
            Assert.Contains("erin@example.com", m.Headers("X-RcptTo"))
            Assert.Contains("Numbers attached. Ann Lee", m.TextBody)
            Assert.Contains(Nosa("self_se_p"), m.TextBody)
            Assert.Equal("report.txt", m.Attachments.Single().ContentDisposition.FileName)

            ' The log is kept per day under logs, then the yyyyMM folder, then dd.xml. Successes
            ' is 4: two To, one Cc and one Bcc recipient.
            Dim log As String = File.ReadAllText(Path.Combine(Program.DataFolder, "logs", Format(Now, "yyyyMM"), Format(Now, "dd") & ".xml"))
            Assert.Contains("<Successes>4</Successes>", log)
            Assert.Contains("erin@example.com", log)
            ' data.db holds the month and the send count, here 1.
            Assert.Equal(Format(Now, "yyyyMM") & "|1", File.ReadAllText(Path.Combine(Program.DataFolder, "data.db")).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub SendWithoutSubjectOrWithAnInvalidAddressIsRefused()
        Using server As New SmtpServer()
            Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", server.Port)))
            Program.WaitForBackJobs()
            UI.Run(Sub()
                       ' An empty subject draws only no_subject.
                       Compose("", "bob@example.com")
                       UI.Reply()
                       UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbSend)
                       Assert.Equal(New String() {Nosa("no_subject")}, UI.Messages.ToArray())

                       ' The refusal text ends with the invalid address, bob@example, so the first
                       ' bad recipient is the one named.
                       Compose("Quarterly report", "bob@example, carol@example.com")
                       UI.Reply()
                       UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbSend)
                       Assert.Equal(New String() {Nosa("invalid_rec") & "bob@example"}, UI.Messages.ToArray())
                   End Sub)
            ' A count of 0 is met on the first pass, so the check does not wait. The empty result
            ' shows that neither attempt reached the server.
            Assert.Empty(server.Messages(0))
        End Using
    End Sub

    <Fact>
    Public Sub CheckingTheLatestVersionFindsNoNewerOne()
        Program.Start()
        UI.Run(Sub()
                   UI.Reply()
                   Dim item As ToolStripItem = My.Forms.Main.tsddbHelp.DropDownItems("tsmiCheckVer")
                   ' The drop-down handler is called with the help menu and the version item, the
                   ' same arguments a real click passes.
                   UI.Invoke(My.Forms.Main, "tsddb_DropDownItemClicked", My.Forms.Main.tsddbHelp, New ToolStripItemClickedEventArgs(item))
                   Assert.Equal(New String() {Nosa("no_new_ver")}, UI.Messages.ToArray())
               End Sub)
    End Sub
End Class
