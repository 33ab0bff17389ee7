Imports System.IO

''' <summary>
''' Tests for the Options dialog's signature tab and preferences tab. They work its controls and
''' private handlers, then check the results against My.Settings, the main window and the data
''' document.
''' </summary>
Public Class OptionsTests
    ''' <summary>Opens Options from the toolbar on the given tab, does there what a user does, and closes it.</summary>
    Private Shared Sub InOptions(ByVal tab As Integer, ByVal work As Action(Of Options))
        ' The dialog action is set before the toolbar click that opens Options. It selects the
        ' tab, runs the caller's work, then closes the form, so callers never close it themselves.
        UI.OnDialog(Of Options)(Sub(f)
                                    f.tc.SelectedIndex = tab
                                    work(f)
                                    f.Close()
                                End Sub)
        TemplatesTests.Click(My.Forms.Main.tsbOpt)
    End Sub

    ''' <summary>
    ''' Buttons_Click is called by name, and the button is passed as the sender. The same handler
    ''' serves every button here; only the sender tells them apart.
    ''' </summary>
    Private Shared Sub Click(ByVal f As Options, ByVal button As Button)
        UI.Invoke(f, "Buttons_Click", button, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Every item's Selected is assigned, so only items whose text equals name stay selected. No
    ''' match leaves nothing selected, and duplicate names would all be selected.
    ''' </summary>
    Private Shared Sub SelectSign(ByVal f As Options, ByVal name As String)
        For Each item As ListViewItem In f.lvSigns.Items
            item.Selected = (item.Text = name)
        Next
    End Sub

    <Fact>
    Public Sub SignaturesAreAddedRenamedMadeDefaultAndDeletedAndANewTemplateGetsTheDefault()
        ' The data file starts with one text signature, Short (type T, content Ann). formal.txt
        ' holds the text that the file-type signature will point at.
        Dim file As String = Path.Combine(Program.Home, "formal.txt")
        Program.Start(Sub(folder)
                                 Dim data As String = IO.File.ReadAllText(Path.Combine(folder, "amsse.xml"))
                                 IO.File.WriteAllText(Path.Combine(folder, "amsse.xml"), data.Replace("<Signs />", "<Signs><S1 name=""Short"" type=""T"" content=""Ann"" /></Signs>"))
                                 IO.File.WriteAllText(file, "Yours faithfully, Ann Lee")
                             End Sub)
        UI.Run(Sub()
                   InOptions(2, Sub(f)
                                    ' The first signature shows its text, and it counts as written.
                                    Assert.Equal("Ann", f.tbSign.Text)
                                    ' Long is the name the Add click receives, and the new
                                    ' signature becomes the selected one.
                                    UI.Reply("Long")
                                    Click(f, f.bSAdd)
                                    Assert.Equal("Long", f.lvSigns.SelectedItems(0).Text)
                                    ' Long switches to file type, gets formal.txt through Open,
                                    ' and is made the default. It is then renamed to Formal while
                                    ' it is still selected.
                                    f.rbFile.Checked = True
                                    UI.Choose(file)
                                    Click(f, f.bSOpen)
                                    Click(f, f.bSDefault)
                                    UI.Reply("Formal")
                                    Click(f, f.bSRename)
                                    ' Short's edit is committed by calling the LostFocus handler
                                    ' directly, because no focus moves here. Selecting away and
                                    ' back then shows that both edits were kept.
                                    SelectSign(f, "Short")
                                    f.tbSign.Text = "Ann Lee"
                                    UI.Invoke(f, "tbSign_LostFocus", f.tbSign, EventArgs.Empty)
                                    SelectSign(f, "Formal")
                                    Assert.Equal(file, f.tbFile.Text)
                                    SelectSign(f, "Short")
                                    Assert.Equal("Ann Lee", f.tbSign.Text)
                                    ' Yes confirms deleting Short, which is selected, so Formal is
                                    ' left as the only signature.
                                    UI.Reply(MsgBoxResult.Yes)
                                    Click(f, f.bSDel)
                                End Sub)
                   ' The default setting followed the rename. The signature menu lists Formal with
                   ' its default suffix, and the single data node has type F, with the file path
                   ' as its content.
                   Assert.Equal("Formal", My.Settings.defSign)
                   Assert.Equal({"Formal" & Nosa("def")}, My.Forms.Main.tsmiSign.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
                   Dim sign As Xml.XmlElement = CType(Declarer.xd("SE_DATA")("Signs").FirstChild, Xml.XmlElement)
                   Assert.Equal({"Formal", "F", file}, {sign.GetAttribute("name"), sign.GetAttribute("type"), sign.GetAttribute("content")})
                   Assert.Single(Declarer.xd("SE_DATA")("Signs").ChildNodes)

                   ' A new template gets the default signature. For a file signature the body
                   ' receives the file's text, not its path.
                   UI.Reply()
                   TemplatesTests.Click(My.Forms.Main.tsbNew)
                   Assert.Equal("Yours faithfully, Ann Lee", My.Forms.Main.tbBody.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PreferencesAreSavedOnlyWithAValidCopyAddressOtherThanTheDefaultAccountAndRestored()
        ' One account on port 25 is made the default SMTP, so the copy-address check has an
        ' address to compare against.
        Program.Start(SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", 25)))
        UI.Run(Sub()
                   My.Settings.defSMTP = "ann@example.com"
                   InOptions(3, Sub(f)
                                    f.rbRich.Checked = True
                                    f.nudThreads.Value = 7
                                    ' A number typed into the box, not set with its arrows.
                                    f.nudSendInterval.Controls.OfType(Of TextBox).Single().Text = "5"
                                    f.cbGetCopy.Checked = True
                                    ' Each pair is a copy address and the only message its save
                                    ' shows. An address with no dot in its domain is invalid; the
                                    ' default account in other letter case is refused as the same
                                    ' address; the third address saves.
                                    For Each c As String() In {({"boss@example", "invalid_ea"}), ({"ANN@example.com", "same_ea"}), ({"boss@example.com", "save_succ"})}
                                        f.tbGetCopy.Text = c(0)
                                        UI.Reply()
                                        Click(f, f.bSave)
                                        Assert.Equal({Nosa(c(1))}, UI.Messages.ToArray())
                                    Next
                                End Sub)
                   ' Only the last, successful save reaches the settings: R for rich text, 7
                   ' threads, an interval of 5, copy on, and the copy address.
                   Assert.Equal({"R", "7", "5", "True", "boss@example.com"}, {My.Settings.defMailType, CStr(My.Settings.maxThreads), CStr(My.Settings.oboInterval), CStr(My.Settings.getCopy), My.Settings.copyEmail})

                   ' After Restore is confirmed, the form and the settings both show plain text, 5
                   ' threads and copy off.
                   InOptions(3, Sub(f)
                                    UI.Reply(MsgBoxResult.Yes)
                                    Click(f, f.bRestore)
                                    Assert.True(f.rbPlain.Checked)
                                    Assert.Equal(5, f.nudThreads.Value)
                                    Assert.False(f.cbGetCopy.Checked)
                                End Sub)
                   Assert.Equal({"P", "5", "False"}, {My.Settings.defMailType, CStr(My.Settings.maxThreads), CStr(My.Settings.getCopy)})
               End Sub)
    End Sub
End Class
