Imports System.IO

Public Class MainWindowTests
    Private Shared Sub StartWithAccount(Optional ByVal prompts As String = "")
        Program.Start(Sub(folder)
                          Dim data As String = File.ReadAllText(Path.Combine(folder, "amsse.xml"))
                          data = data.Replace("<SMTPs />", "<SMTPs><S1 server=""127.0.0.1"" port=""25"" protocol=""N"" auth=""N"" user="""" passwd="""" dname=""Ann Lee"" email=""ann@example.com"" receiptname="""" receiptemail="""" sendername="""" senderemail="""" replyname="""" replyemail="""" /></SMTPs>")
                          File.WriteAllText(Path.Combine(folder, "amsse.xml"), data)
                          ' prompts.txt gets the given lines, or nothing by default.
                          File.WriteAllText(Path.Combine(folder, "prompts.txt"), prompts)
                      End Sub)
    End Sub

    <Fact>
    Public Sub TheToRowTakesTypedPickedSavedAndFileRecipientsAsCCAndBCCDo()
        StartWithAccount("Bob Brown <bob@example.com>" & vbCrLf)
        Dim recs As String = Path.Combine(Program.Home, "recs.txt")
        Dim saved As String = Path.Combine(Program.Home, "saved.txt")
        ' The recipients file holds one line of name and address separated by a tab.
        File.WriteAllText(recs, "Dan Dee" & vbTab & "dan@example.com" & vbCrLf)
        ' The old file is removed so the save below writes a fresh one.
        File.Delete(saved)
        UI.Run(Sub()
                   With My.Forms.Main
                       .rbRecs.Checked = True
                       Assert.True(.tbTo.Visible AndAlso .pInputRecButtons.Visible AndAlso Not .lRecFileTo.Visible)
                       ' Typing shows the matching prompts; Enter takes the one selected.
                       .tbTo.Select()
                       ' Inserting "bo" acts like typing and shows the filter list of matching
                       ' prompts.
                       .tbTo.SelectedText = "bo"
                       Assert.True(.lbFilter.Visible)
                       ' Character 13 is Enter, which takes the selected prompt into the box.
                       UI.Invoke(.tbTo, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                       Assert.Equal("Bob Brown <bob@example.com>", .tbTo.Text)
                       ' Select recipients from a file in SelRecs.
                       UI.OnDialog(Of SelRecs)(Sub(f)
                                                   ' The item is added straight to the list, and OK
                                                   ' hands it back to the To box.
                                                   f.lb.Items.Add("Dan Dee <dan@example.com>")
                                                   f.bOK.PerformClick()
                                               End Sub)
                       .bSelRec.PerformClick()
                       ' Picked recipients are appended after the existing ones, separated by ",
                       ' ".
                       Assert.Equal("Bob Brown <bob@example.com>, Dan Dee <dan@example.com>", .tbTo.Text)
                       ' Save the typed list to a file.
                       UI.Reply(MsgBoxResult.Ok)
                       UI.Choose(saved)
                       .bSaveRec.PerformClick()
                       ' The typed list is saved one recipient per line as name, tab, address, the
                       ' same format as the recipients file.
                       Assert.Equal(New String() {"Bob Brown" & vbTab & "bob@example.com", "Dan Dee" & vbTab & "dan@example.com"}, File.ReadAllLines(saved))
                       ' Yes confirms the clear, whose message is del_rec.
                       UI.Reply(MsgBoxResult.Yes)
                       .bClsRec.PerformClick()
                       Assert.Equal(New String() {Nosa("del_rec")}, UI.Messages.ToArray())
                       Assert.Equal("", .tbTo.Text)
                       ' Use a recipients file: its label picks it, the clear button drops it.
                       My.Settings.showExample = False
                       .rbFile.Checked = True
                       Assert.True(.lRecFileTo.Visible AndAlso .pUseFileButtons.Visible AndAlso Not .tbTo.Visible)
                       UI.Choose(recs)
                       ' Clicking the label opens the file chooser, which returns the recipients
                       ' file queued by Choose.
                       UI.Invoke(.lRecFileTo, "OnClick", EventArgs.Empty)
                       Assert.Equal(recs, .lRecFileTo.Text)
                       .bClsFileTo.PerformClick()
                       ' Clearing the file puts the placeholder back as the label's text.
                       Assert.Equal(Nosa("sel_rec"), .lRecFileTo.Text)
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub AttachmentsAreAddedOpenedRemovedAndCleared()
        StartWithAccount()
        Dim a As String = Path.Combine(Program.Home, "a.txt"), b As String = Path.Combine(Program.Home, "b.txt")
        File.WriteAllText(a, "A") : File.WriteAllText(b, "B")
        UI.Run(Sub()
                   With My.Forms.Main
                       ' bFiles and bFolders hand the chosen paths to these two.
                       UI.Invoke(My.Forms.Main, "AttachFiles", New Object() {New String() {a, b}})
                       ' A folder is attached as one item, and its Tag holds the folder's path.
                       UI.Invoke(My.Forms.Main, "AttachFolder", Program.DataFolder)
                       Assert.Equal(New String() {a, b, Program.DataFolder}, .tlvAtts.Items.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag)).ToArray())
                       ' Console output is captured while bRun runs. The test expects the "open"
                       ' line for the first attachment, and the old writer is restored afterwards.
                       Dim out As New StringWriter(), was As TextWriter = Console.Out
                       Console.SetOut(out)
                       .bRun.PerformClick()
                       Console.SetOut(was)
                       Assert.Contains("open " & a, out.ToString())
                       ' Only the second attachment is selected, so bDel removes b and keeps a and
                       ' the folder.
                       .tlvAtts.Items(0).Selected = False : .tlvAtts.Items(1).Selected = True
                       .bDel.PerformClick()
                       Assert.Equal(New String() {a, Program.DataFolder}, .tlvAtts.Items.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag)).ToArray())
                       ' bCls removes all attachments, whatever is selected.
                       .bCls.PerformClick()
                       Assert.Equal(0, .tlvAtts.Items.Count)
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchingToPlainAsksBeforeLosingTheFormatting()
        StartWithAccount()
        UI.Run(Sub()
                   With My.Forms.Main
                       .tbBody.Text = "Hello"
                       ' Rich format shows tcR and hides the plain text box.
                       .rbRich.Checked = True
                       Assert.True(.tcR.Visible AndAlso Not .tbBody.Visible)
                       UI.Reply(MsgBoxResult.No)
                       .rbPlain.Checked = True
                       Assert.Equal(New String() {Nosa("lose_format")}, UI.Messages.ToArray())
                       Assert.True(.rbRich.Checked AndAlso .tcR.Visible)
                       UI.Reply(MsgBoxResult.Yes)
                       .rbPlain.Checked = True
                       Assert.True(.tbBody.Visible AndAlso Not .tcR.Visible)
                       Assert.Equal("Hello", .tbBody.Text)
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub AnInvalidAddressTypedIntoToStopsTheSend()
        StartWithAccount()
        Program.WaitForBackJobs()
        UI.Run(Sub()
                   With My.Forms.Main
                       .cbAcc.SelectedIndex = 0
                       .tbSubject.Text = "Hi"
                       .rbRecs.Checked = True
                       ' One address is valid and one is not. The invalid one must stop the send.
                       .tbTo.Text = "bob@example.com, not-an-address"
                       ' Answers the message box and records its text.
                       UI.Reply()
                       ' Send is clicked through the toolbar's item handler.
                       UI.Invoke(My.Forms.Main, "ts_ItemClicked", .ts, New ToolStripItemClickedEventArgs(.tsbSend))
                       ' The last message is the invalid_rec text followed by the offending
                       ' address.
                       Assert.Equal(Nosa("invalid_rec") & "not-an-address", UI.Messages.Last())
                       ' No progress window opens, so nothing was sent.
                       Assert.False(Application.OpenForms.OfType(Of NonOBOProg).Any())
                   End With
               End Sub)
    End Sub
End Class
