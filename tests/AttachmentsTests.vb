Imports System.IO

Public Class AttachmentsTests
    <Fact>
    Public Sub AFileAndAFolderAreAttachedWithSizeAndIconSavedWithTheTemplateAndLoadedAgain()
        Program.Start()
        Dim work As String = Path.Combine(Program.Home, "work")
        Dim folder As String = Path.Combine(work, "figures")
        Directory.CreateDirectory(folder)
        ' The file has 3000 bytes and is listed as "3 KB". The folder's files add up to 3000 +
        ' 2000 = 5000 bytes, listed as "5 KB".
        File.WriteAllBytes(Path.Combine(work, "report.pdf"), New Byte(2999) {})
        File.WriteAllBytes(Path.Combine(folder, "q1.csv"), New Byte(2999) {})
        File.WriteAllBytes(Path.Combine(folder, "q2.csv"), New Byte(1999) {})
        UI.Run(Sub()
                   With My.Forms.Main
                       .tbSubject.Text = "Quarterly numbers"
                       ' The String array is wrapped in an Object array so that Invoke passes it
                       ' to AttachFiles as a single argument.
                       UI.Invoke(My.Forms.Main, "AttachFiles", New Object() {New String() {Path.Combine(work, "report.pdf")}})
                       UI.Invoke(My.Forms.Main, "AttachFolder", folder)
                       Dim shown As String() = .tlvAtts.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.ImageIndex).ToArray()
                       ' The folder has the folder icon (0), the file its own icon after it.
                       Assert.Equal(New String() {"report.pdf (3 KB)|1", "figures (5 KB)|0"}, shown)
                       Assert.Equal(2, .ilAtts.Images.Count)

                       ' The first save of a new template asks for its name; the list of templates is empty.
                       UI.Reply("Quarterly numbers")
                       Assert.True(SaveTemplate())
                       ' The saved template lists the attachment paths joined by "|".
                       Assert.Contains("<Attachments>" & Path.Combine(work, "report.pdf") & "|" & folder & "</Attachments>",
                                       File.ReadAllText(Path.Combine(Program.DataFolder, "templates", "Quarterly numbers.amsse")))

                       ' Choosing the template in the list loads it again.
                       .tlvAtts.Items.Clear()
                       ' Deselecting first makes the selection below a real change even if the
                       ' item was already selected, so the template loads.
                       .tlvTemps.Items(0).Selected = False
                       .tlvTemps.Items(0).Selected = True
                       Assert.Equal(New String() {"report.pdf (3 KB)", "figures (5 KB)"}, .tlvAtts.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                       ' Each item's Tag keeps the full path, while its text shows only the name
                       ' and size.
                       Assert.Equal(Path.Combine(work, "report.pdf"), .tlvAtts.Items(0).Tag)
                   End With
               End Sub)
    End Sub
End Class
