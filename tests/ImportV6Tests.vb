Imports System.IO
Imports System.Text

Public Class ImportV6Tests
    ''' <summary>Writes a file of the old version's data folder, lines separated by CRLF as it wrote them.</summary>
    Private Shared Sub WriteV6(ByVal v6 As String, ByVal name As String, ByVal ParamArray lines() As String)
        ' Creates whatever folder part the combined path has, so the write below does not fail for
        ' a missing folder.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(v6, name)))
        ' The lines are joined with CRLF and get no line break after the last one.
        File.WriteAllText(Path.Combine(v6, name), String.Join(vbCrLf, lines))
    End Sub

    <Fact>
    Public Sub FirstStartImportsTheDataOfVersion6()
        ' The old version's data is looked for under this folder of the test's home.
        Dim v6 As String = Path.Combine(Program.Home, "config", "TALMELIX", "AMS", "data")
        Try
            ' The callback writes the old files before the program starts, so the first start
            ' finds them and imports them.
            Program.Start(Sub(folder)
                              WriteV6(v6, "smtp.dll", String.Join(vbTab, "mail.example.com", "587", "T", "Y", "ann", "secret", "Ann Lee", "ann@example.com", "", "", "/SAEND"))
                              ' The proxy type Socks5 is expected to come out as the protocol s5.
                              WriteV6(v6, "proxy.dll", String.Join(vbTab, "Socks5", "proxy.example.com", "1080", "N", "", "", "/PSEND"))
                              WriteV6(v6, "prompts.dll", "Bob Stone <bob@example.com>", "carol@example.com")
                              ' {My First Name} is expected to land on the preset _my_first_. The
                              ' category Other of {Project} becomes O.
                              WriteV6(v6, "macros.dll", String.Join(vbTab, "{My First Name}", "Ann", "My info", "U"), String.Join(vbTab, "{Project}", "Apollo", "Other", "U"))
                              WriteV6(v6, "options.dll", "[Other]", "Startup=Main", "Font Name=Tahoma", "Font Size=12", "Format=Rich", "Del Folder=True",
                                      "[Proxy Server]", "Use=True", "[Signature]", "AutoAdd=True", "Default=Office",
                                      "[SMTP Account]", "Default=" & String.Join(vbTab, "mail.example.com", "587", "T", "Y", "ann", "secret", "Ann Lee", "ann@example.com"),
                                      "[System]", "Key=V6-KEY-1234")
                              WriteV6(v6, "signs\signs.dll", "Office" & vbTab)
                              WriteV6(v6, "signs\sign_Office.dll", "Ann Lee, Office")
                              WriteV6(v6, "templates\head_Report.dll", "[Head]", "SMTP Account=ann@example.com",
                                      "Subject=" & Convert.ToBase64String(Encoding.UTF8.GetBytes("Monthly report")), "To=bob@example.com", "CC=", "BCC=",
                                      "Type=Plain", "Priority=High", "Receipt=True", "Attachments=", "Date & Time=Actual", "One By One=False")
                              WriteV6(v6, "templates\content_Report.dll", "Hello Bob")
                              WriteV6(v6, "templates\sche_Report.dll", "Monthly   Second Tue 09:00", "Weekly    Mon 08:30")
                          End Sub)
        Finally
            ' The old folder is removed even if start fails, so the first start of a later test
            ' imports nothing.
            Directory.Delete(Path.Combine(Program.Home, "config", "TALMELIX"), True)
        End Try
        UI.Run(Sub()
                   Dim smtp As Xml.XmlNode = QuerySMTP("ann@example.com")
                   ' The password is compared with the form in which it is stored, not with the
                   ' plain text written above.
                   Assert.Equal("mail.example.com|587|T|Y|ann|c2VjcmV0", String.Join("|", {"server", "port", "protocol", "auth", "user", "passwd"}.Select(Function(a) smtp.Attributes(a).Value)))
                   Assert.Equal("s5", QueryProxy("proxy.example.com", "1080", "").Attributes("protocol").Value)
                   ' Empty prompt entries are left out before the comparison.
                   Assert.Equal(New String() {"Bob Stone <bob@example.com>", "carol <carol@example.com>"}, Declarer.prompts.Where(Function(p) p.Length > 0).ToArray())
                   Assert.Equal("Apollo|O", QueryMacro("Project").Attributes("text").Value & "|" & QueryMacro("Project").Attributes("category").Value)
                   Assert.Equal("Ann", QueryMacro("_my_first_").Attributes("text").Value)
                   Assert.Equal("Ann Lee, Office", QuerySign("Office").Attributes("content").Value)
                   With My.Settings
                       Assert.Equal("M|Tahoma|12|R|True|True|True|Office|ann@example.com|V6-KEY-1234",
                                    String.Join("|", .startPos, .defFont, .defSize, .defMailType, .emptyFolder, .useProxy, .addSign, .defSign, .defSMTP, .key))
                   End With
                   With My.Forms.Main
                       ' The imported template is the first one in the list and is loaded into the
                       ' window. Priority=High checks rbHigh and Receipt=True checks cbRRR.
                       Assert.Equal("Report", .tlvTemps.Items(0).Text)
                       Assert.Equal("Monthly report|bob@example.com|True|True|Hello Bob", String.Join("|", .tbSubject.Text, .tbTo.Text, .rbHigh.Checked, .cbRRR.Checked, .tbBody.Text))
                   End With
               End Sub)
        ' This is read from the saved template file after the UI has closed, not from the window.
        Assert.Contains("<Schedule>Monthly Second 2 09:00|Weekly 1 08:30</Schedule>", File.ReadAllText(Path.Combine(Program.DataFolder, "templates", "Report.amsse")))
    End Sub
End Class
