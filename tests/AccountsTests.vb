Imports System.Xml

''' <summary>
''' Drives the account editor through the Options dialog, then checks the data file, the settings
''' and the main window.
''' </summary>
Public Class AccountsTests
    ''' <summary>Opens Options from the toolbar as a user does, runs steps in it, then closes it.</summary>
    Friend Shared Sub InOptions(ByVal steps As Action(Of Options))
        ' The Options handler is queued before the toolbar click that opens it. The harness
        ' answers a modal form only when a handler for its type is waiting, so in the other order
        ' the dialog would stay open and Run would time out.
        UI.Run(Sub()
                   UI.OnDialog(Of Options)(Sub(o)
                                               steps(o)
                                               ' Closing Options ends its modal loop, so the
                                               ' toolbar call returns and Run can finish.
                                               o.Close()
                                           End Sub)
                   UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbOpt)
               End Sub)
    End Sub

    Private Shared Function Account(ByVal email As String) As XmlElement
        Return CType(DataService.QuerySMTP(email), XmlElement)
    End Function

    <Fact>
    Public Sub AccountsAreAddedEditedAndCopiedThroughTheEditor()
        Program.Start()
        ' Field values are captured inside the handlers and asserted only after InOptions returns.
        Dim gmail() As Object = Nothing, edited() As Object = Nothing
        InOptions(Sub(o)
                      ' Add a Gmail account: its server, port and protocol come filled in.
                      UI.OnDialog(Of SMTPEditor)(Sub(f)
                                                     ' Each OnDialog handler is used only once, so each
                                                     ' editor opened below gets its own, registered
                                                     ' before the call that opens it.
                                                     gmail = {f.tbServer.Text, f.tbPort.Text, f.rbSSL.Checked, f.tbUser.Enabled}
                                                     f.tbUser.Text = "ann" : f.tbPasswd.Text = "pässwört"
                                                     f.tbDisp.Text = "Ann Lee" : f.tbEmail.Text = "ann@example.com"
                                                     f.bOK.PerformClick()
                                                 End Sub)
                      ' Choosing the Gmail item of the add menu opens the editor with that
                      ' provider's server, port and protocol filled in.
                      UI.Invoke(o, "cmsSA_ItemClicked", o.cmsSA, New ToolStripItemClickedEventArgs(o.tsmiG))

                      ' Edit it: the fields come from the data file.
                      UI.OnDialog(Of SMTPEditor)(Sub(f)
                                                     ' The password comes back as typed, though the data
                                                     ' file holds it in Base64.
                                                     edited = {f.tbUser.Text, f.tbPasswd.Text, f.tbDisp.Text, f.rbSSL.Checked, f.cbAuth.Checked}
                                                     ' Choosing no encryption is stored as protocol "N",
                                                     ' as the check on Ann's entry shows.
                                                     f.tbServer.Text = "127.0.0.1" : f.tbPort.Text = "2525" : f.rbNone.Checked = True
                                                     f.bOK.PerformClick()
                                                 End Sub)
                      UI.Invoke(o, "Buttons_Click", o.bSAEdit, EventArgs.Empty)

                      ' Copy it under another address: a new account.
                      UI.OnDialog(Of SMTPEditor)(Sub(f)
                                                     f.tbEmail.Text = "bob@example.com" : f.tbDisp.Text = "Bob Stone"
                                                     f.bOK.PerformClick()
                                                 End Sub)
                      ' The copy keeps the server and port just set on Ann's account, as the
                      ' checks on Bob's entry show.
                      UI.Invoke(o, "Buttons_Click", o.bSACopy, EventArgs.Empty)
                  End Sub)
        Assert.Equal(New Object() {"smtp.gmail.com", "465", True, True}, gmail)
        Assert.Equal(New Object() {"ann", "pässwört", "Ann Lee", True, True}, edited)

        Dim ann As XmlElement = Account("ann@example.com"), bob As XmlElement = Account("bob@example.com")
        Assert.Equal({"127.0.0.1", "2525", "N", "Y", "ann"}, {ann.GetAttribute("server"), ann.GetAttribute("port"), ann.GetAttribute("protocol"), ann.GetAttribute("auth"), ann.GetAttribute("user")})
        ' A non-ASCII password checks that the stored value is the Base64 of its UTF-8 bytes.
        Assert.Equal(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("pässwört")), ann.GetAttribute("passwd"))
        Assert.Equal({"127.0.0.1", "2525", "Bob Stone"}, {bob.GetAttribute("server"), bob.GetAttribute("port"), bob.GetAttribute("dname")})
        ' The edit changed the first entry in place, so only the copy added a second.
        Assert.Equal(2, Declarer.xd("SE_DATA")("SMTPs").ChildNodes.Count)

        ' The first account is the default and fills the "my info" macros; the main window lists both.
        Assert.Equal("ann@example.com", My.Settings.defSMTP)
        ' The display name "Ann Lee" is split into first name "Ann" and last name "Lee".
        Assert.Equal({"Ann", "Lee", "ann@example.com"}, {DataService.QueryMacro("_my_first_").Attributes("text").Value, DataService.QueryMacro("_my_last_").Attributes("text").Value, DataService.QueryMacro("_my_email_").Attributes("text").Value})
        UI.Run(Sub() Assert.Equal({"ann@example.com", "bob@example.com"}, My.Forms.Main.cbAcc.Items.Cast(Of String).ToArray()))
    End Sub

    <Fact>
    Public Sub TheEditorRefusesMissingFieldsAndInvalidOrTakenAddresses()
        ' Both seeded accounts use port 2525, and Bob's address is already taken when Ann's
        ' account is edited.
        Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", 2525), SmtpServer.AccountXml("bob@example.com", 2525, "S2")))
        Dim refusals() As String = Nothing
        InOptions(Sub(o)
                      UI.OnDialog(Of SMTPEditor)(Sub(f)
                                                     ' With no answers queued, each refusal box is
                                                     ' cancelled, but its text is kept in Messages.
                                                     UI.Reply()
                                                     ' Three refusals come in order: an empty server, the
                                                     ' reply address "reply@example" refused as invalid,
                                                     ' and Bob's address.
                                                     f.tbServer.Text = "" : f.bOK.PerformClick()
                                                     f.tbServer.Text = "127.0.0.1" : f.tbRREmail.Text = "reply@example" : f.bOK.PerformClick()
                                                     f.tbRREmail.Text = "" : f.tbEmail.Text = "bob@example.com" : f.bOK.PerformClick()
                                                     ' The messages are taken before the last OK, which
                                                     ' succeeds, so the array holds only the three
                                                     ' refusals.
                                                     refusals = UI.Messages.ToArray()
                                                     ' Its own address is not another account's.
                                                     f.tbEmail.Text = "ann@example.com" : f.tbDisp.Text = "Ann Stone" : f.bOK.PerformClick()
                                                 End Sub)
                      UI.Invoke(o, "Buttons_Click", o.bSAEdit, EventArgs.Empty)
                  End Sub)
        ' The messages are compared with the texts Nosa gives for the three keys, in the order of
        ' the attempts.
        Assert.Equal({Nosa("need_info"), Nosa("invalid_ea"), Nosa("item_exist")}, refusals)
        Assert.Equal("Ann Stone", Account("ann@example.com").GetAttribute("dname"))
    End Sub
End Class
