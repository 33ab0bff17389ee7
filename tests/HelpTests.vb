Imports System.IO
Imports System.Threading

Public Class HelpTests
    <Fact>
    Public Sub HelpShowsAboutAndOpensTheDataFolderAndTheWebPagesInExplorer()
        ' An explorer of this test's own, first on PATH, writes down what it is asked to open.
        Dim bin As String = Path.Combine(Program.Home, "bin"), opened As String = Path.Combine(Program.Home, "opened.txt")
        Directory.CreateDirectory(bin)
        ' The script appends all of its arguments as one line to opened.txt, so each open request
        ' adds exactly one line that the loop below can count.
        File.WriteAllText(Path.Combine(bin, "explorer"), "#!/bin/sh" & vbLf & "echo ""$*"" >> " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "explorer")).WaitForExit()
        ' Putting bin first on PATH makes this script the explorer that is found, ahead of any
        ' explorer already on the system.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Program.Start()
        ' Background startup work is finished before the UI is driven, so the Help menu items are
        ' already in place.
        Program.WaitForBackJobs()
        UI.Run(Sub()
                   With My.Forms.Main
                       UI.OnDialog(Of About)(Sub(f)
                                                 Assert.Equal(Nosa("free"), f.lLicenseType.Text)
                                                 Assert.Equal(Nosa("anybody"), f.lCUName.Text)
                                                 f.Close()
                                             End Sub)
                       TemplatesTests.Click(.tsmiAbout)
                       ' Every Help item except About and the version check is expected to hand
                       ' something to the explorer. These are the items whose opens get counted.
                       Dim items As ToolStripItem() = .tsddbHelp.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(i) i IsNot .tsmiAbout AndAlso i IsNot .tsmiCheckVer).ToArray()
                       For Each item As ToolStripItem In items
                           TemplatesTests.Click(item)
                       Next
                       Dim lines As String() = {}
                       ' The explorer runs in its own process and appends later, so the file is
                       ' polled up to 100 times at 50 ms, about 5 seconds. Polling stops as soon
                       ' as there is one line per clicked item.
                       For i As Integer = 1 To 100
                           If File.Exists(opened) Then lines = File.ReadAllLines(opened)
                           If lines.Length >= items.Length Then Exit For
                           Thread.Sleep(50)
                       Next
                       Assert.Equal(items.Length, lines.Length)
                       Assert.Contains(Program.DataFolder, lines)
                       ' Of all the opened targets, one is the data folder and every other one is
                       ' a web address starting with http.
                       Assert.Equal(items.Length - 1, lines.Count(Function(l) l.StartsWith("http")))
                   End With
               End Sub)
    End Sub
End Class
