Imports System.IO

Public Class StartupTests
    <Fact>
    Public Sub StartUpLoadsTheDataFileAndTheMainWindowListsItsAccountsAndTemplates()
        Program.Start(Sub(folder)
                          Dim data As String = File.ReadAllText(Path.Combine(folder, "amsse.xml"))
                          data = data.Replace("<SMTPs />", "<SMTPs><S1 server=""127.0.0.1"" port=""25"" protocol=""N"" auth=""N"" user="""" passwd="""" dname=""Ann Lee"" email=""ann@example.com"" receiptname="""" receiptemail="""" sendername="""" senderemail="""" replyname="""" replyemail="""" /></SMTPs>")
                          File.WriteAllText(Path.Combine(folder, "amsse.xml"), data)
                          Directory.CreateDirectory(Path.Combine(folder, "templates"))
                          ' The Welcome template names that same account and holds the subject
                          ' Hello and the To address that the editor boxes are checked against.
                          File.WriteAllText(Path.Combine(folder, "templates", "Welcome.amsse"),
                              "<SE_TEMP><Account>ann@example.com</Account><Subject>Hello</Subject><UseRecFileTo>N</UseRecFileTo><To>bob@example.com</To>" &
                              "<UseRecFileCC>N</UseRecFileCC><CC /><UseRecFileBCC>N</UseRecFileBCC><BCC /><Type>P</Type><Priority>N</Priority><Receipt>N</Receipt>" &
                              "<Attachments /><Content>Hi Bob</Content><DateTime>Actual</DateTime><OBO>N</OBO><Schedule /></SE_TEMP>")
                      End Sub)
        UI.Run(Sub()
                   With My.Forms.Main
                       Assert.Equal(New String() {"ann@example.com"}, .cbAcc.Items.Cast(Of String).ToArray())
                       ' Welcome is the only template, so it is row 0, and because its fields
                       ' appear in the boxes below it is also the one open after startup.
                       Assert.Equal("Welcome", .tlvTemps.Items(0).Text)
                       Assert.Equal("Hello", .tbSubject.Text)
                       Assert.Equal("bob@example.com", .tbTo.Text)
                       ' Four drop-down items are expected under tsmiRec; the Insert test in
                       ' TemplatesTests uses the first of them as a macro.
                       Assert.Equal(4, .tsmiRec.DropDownItems.Count)
                   End With
               End Sub)
    End Sub
End Class
