Imports System.IO

Public Class MacrosTests
    ''' <summary>
    ''' The selection is cleared first so only the named row is selected. First throws if no row has
    ''' that text.
    ''' </summary>
    Private Shared Sub Pick(ByVal m As MacrosManager, ByVal name As String)
        m.tlv.SelectedItems.Clear()
        m.tlv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Selected = True
    End Sub

    ' What the user does in the next MacroEditor: a preset's name cannot be typed over.
    Private Shared Sub OnEditor(ByVal name As String, ByVal text As String, Optional ByVal cate As Integer = 0)
        ' The handler is registered for the next editor that opens, so it must come before the
        ' button click that opens it.
        UI.OnDialog(Of MacroEditor)(Sub(ed)
                                          ' A preset's editor has its name field disabled, so the
                                          ' name is typed only when the field is enabled. Nothing
                                          ' is passed for presets.
                                          If ed.tbName.Enabled Then ed.tbName.Text = name
                                          ed.tbText.Text = text
                                          ed.cbCate.SelectedIndex = cate
                                          ed.bOK.PerformClick()
                                          ' If OK left the editor open because the entry was
                                          ' refused, Cancel closes it so the manager's button
                                          ' click returns.
                                          If ed.Visible Then ed.bCancel.PerformClick()
                                      End Sub)
    End Sub

    <Fact>
    Public Sub MacrosAreAddedRenamedInTemplatesAndDeletedButPresetsStay()
        ' The template uses {Town} in both subject and content, so a rename can be seen rewriting
        ' templates.
        Dim temp As String = Path.Combine(Program.DataFolder, "templates", "Welcome.amsse")
        Program.Start(Sub(folder)
                          Directory.CreateDirectory(Path.GetDirectoryName(temp))
                          File.WriteAllText(temp, "<SE_TEMP><Subject>From {Town}</Subject><Type>P</Type><Content>In {Town}</Content></SE_TEMP>")
                      End Sub)
        Dim before, after As Integer
        UI.Run(Sub()
                   UI.OnDialog(Of MacrosManager)(
                       Sub(m)
                           OnEditor("Town", "Paris")
                           m.bAdd.PerformClick()
                           OnEditor("Boss", "Ann Lee", 1)
                           m.bAdd.PerformClick()
                           Pick(m, "Town")
                           OnEditor("City", "Paris")
                           m.bEdit.PerformClick()
                           ' A preset is picked by its shown text. Only its text can be changed in
                           ' the editor.
                           Pick(m, Nosa("_my_first_"))
                           OnEditor(Nothing, "Ann")
                           m.bEdit.PerformClick()
                           ' The count is taken before the two deletions.
                           before = m.tlv.Items.Count
                           ' Queues two Yes answers, one for each delete confirmation.
                           UI.Reply(MsgBoxResult.Yes, MsgBoxResult.Yes)
                           Pick(m, "Boss") : m.bDel.PerformClick()
                           ' A preset is not removed, so the count drops by one, for Boss only.
                           Pick(m, Nosa("_first_")) : m.bDel.PerformClick()
                           after = m.tlv.Items.Count
                           m.bClose.PerformClick()
                       End Sub)
                   UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbMacros)
               End Sub)

        Assert.Equal("Paris", DataService.QueryMacro("City").Attributes("text").Value)
        ' After the rename the old name no longer exists.
        Assert.Null(DataService.QueryMacro("Town"))
        Assert.Equal("Ann", DataService.QueryMacro("_my_first_").Attributes("text").Value)
        Assert.Equal(before - 1, after)
        Assert.Null(DataService.QueryMacro("Boss"))
        Assert.NotNull(DataService.QueryMacro("_first_"))
        ' The renamed macro is saved to amsse.xml with the category M, which comes from index 0.
        Assert.Contains("name=""City"" text=""Paris"" category=""M""", File.ReadAllText(Path.Combine(Program.DataFolder, "amsse.xml")))
        ' The rename rewrites {Town} to {City} in the saved template's subject and content.
        Assert.Contains("From {City}", File.ReadAllText(temp))
        Assert.Contains("In {City}", File.ReadAllText(temp))
        ' The main window's macro menu lists the new name after the manager closes.
        UI.Run(Sub() Assert.Contains("City", My.Forms.Main.tsmiMy.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text)))
    End Sub

    <Fact>
    Public Sub CheckMacroRefusesAnEmptyNameAndAnotherMacrosName()
        Program.Start()
        Dim count As Integer
        UI.Run(Sub()
                   UI.OnDialog(Of MacrosManager)(
                       Sub(m)
                           ' The first OK has text but no name and is refused with mac_no_name.
                           ' The second uses a preset's shown name and is refused with item_exist.
                           ' Cancel then closes the editor.
                           UI.OnDialog(Of MacroEditor)(Sub(ed)
                                                           ed.tbText.Text = "x" : ed.bOK.PerformClick()
                                                           ed.tbName.Text = Nosa("_my_first_") : ed.bOK.PerformClick()
                                                           ed.bCancel.PerformClick()
                                                       End Sub)
                           m.bAdd.PerformClick()
                           ' The count is read while the manager is still open, after both
                           ' refusals.
                           count = m.tlv.Items.Count
                           m.bClose.PerformClick()
                       End Sub)
                   UI.Reply()
                   UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbMacros)
               End Sub)
        Assert.Equal(New String() {Nosa("mac_no_name"), Nosa("item_exist")}, UI.Messages.ToArray())
        Assert.Equal(22, count)
    End Sub
End Class
