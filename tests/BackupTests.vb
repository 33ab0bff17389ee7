Imports System.IO

Public Class BackupTests
    <Fact>
    Public Sub DataIsBackedUpIntoAFolderAndRestoredButNotIntoADriveRoot()
        ' With an account, so that no question to create one comes up in between.
        Program.Start(Sub(folder)
                          SmtpServer.WithAccounts(SmtpServer.AccountXml("ann@example.com", 25))(folder)
                          Directory.CreateDirectory(Path.Combine(folder, "templates"))
                          File.WriteAllText(Path.Combine(folder, "templates", "Welcome.amsse"), "<SE_TEMP />")
                          File.WriteAllText(Path.Combine(folder, "prompts.txt"), "Bob Stone <bob@example.com>" & vbCrLf)
                      End Sub)
        Dim target As String = Path.Combine(Program.Home, "backup-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(target)
        UI.Run(Sub()
                   UI.Reply(MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Ok)
                   ' "C:\" is a drive root, refused as every selected path of length 3 is. (Mono's dialog gives the
                   ' root of this file system as "/", which that rule lets through.)
                   ' /proc is a folder where no copy can be made.
                   UI.Choose("C:\", target, target, "/proc")
                   UI.OnDialog(Of BackupRestore)(Sub(f)
                                                     ' Mono keeps user.config elsewhere than the path the settings item copies.
                                                     f.clbOpts.SetItemChecked(1, False)
                                                     f.bBack.PerformClick()
                                                     f.bBack.PerformClick()
                                                     File.Delete(Path.Combine(Program.DataFolder, "templates", "Welcome.amsse"))
                                                     File.Delete(Path.Combine(Program.DataFolder, "prompts.txt"))
                                                     f.bRestore.PerformClick()
                                                     f.bBack.PerformClick()
                                                     f.Close()
                                                 End Sub)
                   UI.Invoke(My.Forms.Main, "ToolbarClicked", My.Forms.Main.tsbBR)
               End Sub)
        Assert.Equal(New String() {Nosa("back_root"), Nosa("backed_up_ok"), Nosa("override"), Nosa("restored_ok")}, UI.Messages.Take(4).ToArray())
        ' The failed copy's error is shown instead of the success message.
        Assert.Contains("/proc/", UI.Messages.Last())
        Assert.True(File.Exists(Path.Combine(target, "amsse.xml")))
        Assert.True(Directory.Exists(Path.Combine(target, "logs")))
        Assert.Equal("<SE_TEMP />", File.ReadAllText(Path.Combine(Program.DataFolder, "templates", "Welcome.amsse")))
        Assert.Equal("Bob Stone <bob@example.com>", Declarer.prompts(0))
    End Sub
End Class
