''' <summary>
''' Checks the license dialog of the free version. The shared helper starts the program, waits for
''' background jobs, and registers what to do inside the dialog. It then opens the dialog through
''' the License menu handler. One test reads the texts the dialog shows. The other tries an empty
''' key and a refused key, then checks the messages, the saved key and the license type.
''' </summary>
Public Class LicenseDialogTests
    ''' <summary>Opens License > View/upgrade license and does what act says in it, then closes it.</summary>
    Private Sub InLicense(ByVal act As Action(Of ViewUpgradeLicense))
        Program.Start()
        Program.WaitForBackJobs()
        UI.Run(Sub()
                   ' The action is registered before the menu handler runs, because that handler
                   ' opens the dialog and the action runs inside it.
                   UI.OnDialog(Of ViewUpgradeLicense)(Sub(f)
                                                          act(f)
                                                          f.Close()
                                                      End Sub)
                   UI.Invoke(My.Forms.Main, "tsddb_DropDownItemClicked", My.Forms.Main.tsddbLicense, New ToolStripItemClickedEventArgs(My.Forms.Main.tsmiLView))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheDialogShowsTheFreeVersionAndItsOffer()
        Dim shown As String() = Nothing
        InLicense(Sub(f) shown = {f.lLicenseType.Text, f.lCUName.Text, f.lOffer.Text, f.lExpire.Visible.ToString})
        Assert.Equal({SelfService.Nosa("free"), SelfService.Nosa("anybody"), SelfService.Nosa("offer_f"), "False"}, shown)
    End Sub

    <Fact>
    Public Sub AnEmptyKeyAndAKeyTheCheckRefusesLeaveTheFreeVersion()
        Dim messages As New List(Of String)
        InLicense(Sub(f)
                      ' Answers the message boxes that the two clicks below raise and records
                      ' their texts.
                      UI.Reply()
                      ' The first click has no key and gives no_key. The second has a key that the
                      ' check refuses and gives key_invalid.
                      f.bUpgrade.PerformClick()
                      f.tbKey.Text = "ABCD-1234-EFGH"
                      f.bUpgrade.PerformClick()
                      messages.AddRange(UI.Messages)
                  End Sub)
        Assert.Equal({SelfService.Nosa("no_key"), SelfService.Nosa("key_invalid")}, messages)
        ' Neither attempt stores a key, and the license type stays F.
        Assert.Equal("", My.Settings.key)
        Assert.Equal("F", Declarer.licType)
    End Sub
End Class
