Imports System.IO

''' <summary>
''' Tests for the prompt manager, whose entries of the form "Name &lt;address&gt;" are kept in
''' prompts.txt and in Declarer.prompts.
''' </summary>
Public Class PromptsTests
    Private Shared Sub Click(ByVal f As PromptsManager, ByVal button As Button)
        UI.Invoke(f, "Buttons_Click", button, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub PromptsAreAddedEditedFoundAndDeletedInTheFileAndTheAutoCompleteList()
        Dim file As String = Path.Combine(Program.DataFolder, "prompts.txt")
        Program.Start(Sub(folder) IO.File.WriteAllText(Path.Combine(folder, "prompts.txt"), "Bob Stone <bob@example.com>" & vbCrLf & "Carol <carol@example.com>" & vbCrLf & "Big dave <dave@example.com>" & vbCrLf & "Stone <bob@example.com>" & vbCrLf))
        UI.Run(Sub()
                   UI.OnDialog(Of PromptsManager)(
                       Sub(f)
                           ' The first reply has no dot in its domain and draws valid_rec. The
                           ' second is accepted, and the name is taken from the part before the @.
                           UI.Reply("dave@example", "dave@example.com")
                           Click(f, f.bAdd)
                           Assert.Equal({Nosa("valid_rec")}, UI.Messages.ToArray())
                           Assert.Equal("dave <dave@example.com>", f.lb.SelectedItem)
                           ' The edited and deleted entries are also the endings of other entries, which stay as they are.
                           UI.Reply("Dave Hill <dave@example.com>")
                           Click(f, f.bEdit)
                           ' Searching for CAROL finds Carol, so matching ignores case.
                           UI.Reply("CAROL")
                           Click(f, f.bFind)
                           Assert.Equal({"Carol <carol@example.com>"}, f.lb.SelectedItems.Cast(Of String).ToArray())
                           ' SetSelected adds Stone to the selection Find left on Carol, so one
                           ' delete removes both entries.
                           f.lb.SetSelected(f.lb.FindStringExact("Stone <bob@example.com>"), True)
                           UI.Reply(MsgBoxResult.Yes)
                           Click(f, f.bDel)
                           Assert.Equal({"Big dave <dave@example.com>", "Bob Stone <bob@example.com>", "Dave Hill <dave@example.com>"}, f.lb.Items.Cast(Of String).ToArray())
                           f.Close()
                       End Sub)
                   TemplatesTests.Click(My.Forms.Main.tsbPrompts)
                   ' The file is written with CRLF after every entry, in the list's sorted order.
                   Assert.Equal("Bob Stone <bob@example.com>" & vbCrLf & "Big dave <dave@example.com>" & vbCrLf & "Dave Hill <dave@example.com>" & vbCrLf, IO.File.ReadAllText(file))
                   ' The in-memory list ends with an empty element after the three entries.
                   Assert.Equal({"Bob Stone <bob@example.com>", "Big dave <dave@example.com>", "Dave Hill <dave@example.com>", ""}, Declarer.prompts)

                   ' A saved template adds its new recipients.
                   With My.Forms.Main
                       .rbRecs.Checked = True
                       .tbTo.Text = "erin@example.com, bob@example.com"
                       UI.Reply("Note")
                       TemplatesTests.Click(.tsmiSave)
                   End With
                   ' Only erin is new, so only erin is added. Its name comes from the part before
                   ' the @, and it takes index 3, where the empty element was.
                   Assert.Equal("erin <erin@example.com>", Declarer.prompts(3))
               End Sub)
    End Sub
End Class
