Imports System.IO

Public Class LogViewerTests
    <Fact>
    Public Sub AfterASendTheLogViewerListsItItsRecipientsAndThePieOfResults()
        Using server As New SmtpServer()
            Program.Start(Sub(folder)
                              ' The account file is written inside the same callback, so it sits
                              ' beside the template in the fresh data folder.
                              SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", server.Port))(folder)
                              Directory.CreateDirectory(Path.Combine(folder, "templates"))
                              ' The template has two To addresses, one with a name, plus one CC
                              ' and one BCC address. That makes four recipients in one send.
                              File.WriteAllText(Path.Combine(folder, "templates", "Welcome.amsse"),
                                  "<SE_TEMP><Account>ann@example.com</Account><Subject>Hello</Subject><UseRecFileTo>N</UseRecFileTo><To>Bob Stone &lt;bob@example.com&gt;, carol@example.com</To>" &
                                  "<UseRecFileCC>N</UseRecFileCC><CC>dave@example.com</CC><UseRecFileBCC>N</UseRecFileBCC><BCC>erin@example.com</BCC><Type>P</Type><Priority>N</Priority><Receipt>N</Receipt>" &
                                  "<Attachments /><Content>Hi all</Content><DateTime>Actual</DateTime><OBO>N</OBO><Schedule /></SE_TEMP>")
                          End Sub)
            ' Background jobs finish before Send is clicked.
            Program.WaitForBackJobs()
            Dim sends, recipients As String() : Dim pie As Decimal() = Nothing
            UI.Run(Sub()
                       ' Answers No to the question that Send asks before sending.
                       UI.Reply(MsgBoxResult.No)
                       ' The progress window is closed once sending ends, so the test continues
                       ' with the log viewer.
                       UI.OnDialog(Of NonOBOProg)(Sub(f) SendTests.CloseWhenDone(f))
                       UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbSend)

                       ' F8, then the template chosen in the viewer's filter.
                       UI.OnDialog(Of LogViewer)(Sub(f)
                                                     ' Picking the template's name in the filter fills
                                                     ' both lists for that template only.
                                                     f.cbEmails.SelectedItem = "Welcome"
                                                     ' Columns 7 and 8 of a send row hold the recipient
                                                     ' count and the successes with their share, for
                                                     ' example "4 (100%)".
                                                     sends = f.tlvS.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(7).Text & "|" & i.SubItems(8).Text).ToArray()
                                                     recipients = f.tlvD.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(2).Text).ToArray()
                                                     ' The values are read before Close, while the dialog
                                                     ' is still alive.
                                                     pie = f.pc.Values
                                                     f.Close()
                                                 End Sub)
                       ' The viewer is opened through the shortcuts menu handler, after the send
                       ' has finished.
                       UI.Invoke(My.Forms.Main, "tsmiShortcuts_DropDownItemClicked", My.Forms.Main.tsmiShortcuts, New ToolStripItemClickedEventArgs(My.Forms.Main.tsmiLogS))
                   End Sub)
            Assert.Equal(New String() {"Welcome|4|4 (100%)"}, sends)
            ' The recipient list names each of the four, To then CC then BCC. A named address
            ' keeps its name form.
            Assert.Equal(New String() {"Bob Stone <bob@example.com>|" & Nosa("succ"), "carol@example.com|" & Nosa("succ"),
                                       "dave@example.com|" & Nosa("succ"), "erin@example.com|" & Nosa("succ")}, recipients)
            ' With four successes out of four, the first value is 100 and the other two are 0.
            Assert.Equal(New Decimal() {100, 0, 0}, pie)
        End Using
    End Sub
End Class
