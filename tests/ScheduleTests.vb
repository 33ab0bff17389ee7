Imports System.IO

''' <summary>
''' Tests for the schedule panel and the queue list in the main window. Schedule entries are built
''' in the Schedule dialog and saved into the open template.
''' </summary>
Public Class ScheduleTests
    ''' <summary>A start with a saved template and a default SMTP account, as the schedule panel needs.</summary>
    Private Sub StartWithTemplate()
        Program.Start(Sub(folder)
                          Dim data As String = File.ReadAllText(Path.Combine(folder, "amsse.xml"))
                          File.WriteAllText(Path.Combine(folder, "amsse.xml"), data.Replace("<SMTPs />", "<SMTPs><S1 server=""127.0.0.1"" port=""25"" protocol=""N"" auth=""N"" user="""" passwd="""" dname=""Ann Lee"" email=""ann@example.com"" receiptname="""" receiptemail="""" sendername="""" senderemail="""" replyname="""" replyemail="""" /></SMTPs>"))
                          Directory.CreateDirectory(Path.Combine(folder, "templates"))
                          File.WriteAllText(Path.Combine(folder, "templates", "News.amsse"),
                              "<SE_TEMP><Account>ann@example.com</Account><Subject>News</Subject><UseRecFileTo>N</UseRecFileTo><To>bob@example.com</To>" &
                              "<UseRecFileCC>N</UseRecFileCC><CC /><UseRecFileBCC>N</UseRecFileBCC><BCC /><Type>P</Type><Priority>N</Priority><Receipt>N</Receipt>" &
                              "<Attachments /><Content>Hi Bob</Content><DateTime>Actual</DateTime><OBO>N</OBO><Schedule /></SE_TEMP>")
                      End Sub)
        UI.Run(Sub() My.Settings.defSMTP = "ann@example.com")
    End Sub

    ''' <summary>
    ''' Clicks Add in the schedule panel and does what act says in the dialog, then closes it.
    ''' Returns the messages shown in the dialog.
    ''' </summary>
    Private Function InSchedule(ByVal act As Action(Of Schedule)) As List(Of String)
        Dim messages As New List(Of String)
        UI.Run(Sub()
                   UI.OnDialog(Of Schedule)(Sub(f)
                                                UI.Reply()
                                                act(f)
                                                messages.AddRange(UI.Messages)
                                                f.bClose.PerformClick()
                                            End Sub)
                   ' The dialog action is set before the bAddS click that opens the dialog.
                   UI.Invoke(My.Forms.Main, "Buttons_Click", My.Forms.Main.bAddS, EventArgs.Empty)
               End Sub)
        Return messages
    End Function

    Private Function ScheduleList() As String()
        Dim items As String() = Nothing
        ' Each row becomes its text and its first two subitems joined by "|", so every row needs
        ' at least three columns.
        UI.Run(Sub() items = My.Forms.Main.tlvSche.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text).ToArray())
        Return items
    End Function

    <Fact>
    Public Sub EntriesOfEachKindAreListedSavedInTheTemplateAndComeBackWithIt()
        StartWithTemplate()
        ' Noon tomorrow keeps the specific entry in the future; a past time is refused.
        Dim spec As Date = Today.AddDays(1).AddHours(12)
        InSchedule(
            Sub(f)
                ' One entry of each of the seven kinds. Yearly at 9.5 hours on 15 March is stored
                ' as Yearly 03-15 09:30, and weekly index 1 at 7.75 hours as Weekly 1 07:45.
                f.rbYearly.Checked = True : f.dtpYD.Value = #3/15/2015# : f.dtpYT.Value = Today.AddHours(9.5) : f.bAdd.PerformClick()
                f.rbMonthly.Checked = True : f.cbMonthly.Text = "05" : f.dtpMT.Value = Today.AddHours(8) : f.bAdd.PerformClick()
                f.rbMonthly2.Checked = True : f.cbM.SelectedIndex = 1 : f.cbM2.SelectedIndex = 2 : f.dtpMT2.Value = Today.AddHours(10) : f.bAdd.PerformClick()
                f.rbWeekly.Checked = True : f.cbWeekday.SelectedIndex = 1 : f.dtpW.Value = Today.AddHours(7.75) : f.bAdd.PerformClick()
                f.rbDaily.Checked = True : f.dtpD.Value = Today.AddHours(18) : f.bAdd.PerformClick()
                f.rbHourly.Checked = True : f.nudHourly.Value = 15 : f.bAdd.PerformClick()
                ' A repeat every 20, 2 times, is stored as Specific, the date, 12:00*20 2.
                f.rbSpec.Checked = True : f.dtpS.Value = spec : f.cbRepeat.Checked = True : f.nudInter.Value = 20 : f.nudTimes.Value = 2 : f.bAdd.PerformClick()
            End Sub)
        ' The saved entries are joined by "|". The test sorts them before comparing, so only the
        ' set of entries is checked.
        Dim saved As New Xml.XmlDocument
        saved.Load(Path.Combine(Program.DataFolder, "templates", "News.amsse"))
        ' The list is sorted by its type column, and the node keeps the list's order.
        Assert.Equal({"Daily 18:00", "Hourly 15", "Monthly 05 08:00", "Monthly Second 2 10:00", "Specific " & Format(spec, "yyyy-MM-dd") & " 12:00*20 2",
                      "Weekly 1 07:45", "Yearly 03-15 09:30"}, saved("SE_TEMP")("Schedule").InnerText.Split("|"c).OrderBy(Function(x) x))
        Dim listed As String() = ScheduleList()
        ' The listed row shows its label, the short date plus the time, and 20 * 2 for the repeat.
        Assert.Contains(SelfService.Nosa("spec1") & "|" & Format(spec, "d") & " 12:00|20 * 2", listed)
        UI.Run(Sub()
                   ' Clearing the list and calling the template selection handler reloads the
                   ' entries from the saved template. The list must then match what was listed
                   ' before.
                   My.Forms.Main.tlvSche.Items.Clear()
                   UI.Invoke(My.Forms.Main, "tlvTemps_SelectedIndexChanged", Nothing, EventArgs.Empty)
               End Sub)
        Assert.Equal(listed, ScheduleList())
    End Sub

    <Fact>
    Public Sub ATimeInThePastAndADuplicateAreRefused()
        StartWithTemplate()
        Dim messages As List(Of String) = InSchedule(
            Sub(f)
                ' A time one hour ago draws past_time.
                f.rbSpec.Checked = True : f.dtpS.Value = Now.AddHours(-1) : f.bAdd.PerformClick()
                ' Each second Add of an identical entry draws item_exist, both for daily and for
                ' weekly. Weekly's shown text differs from its raw value, so duplicates must be
                ' caught either way. That leaves two entries listed.
                f.rbDaily.Checked = True : f.dtpD.Value = Today.AddHours(18) : f.bAdd.PerformClick() : f.bAdd.PerformClick()
                ' A kind whose shown text differs from its raw value.
                f.rbWeekly.Checked = True : f.cbWeekday.SelectedIndex = 1 : f.dtpW.Value = Today.AddHours(10) : f.bAdd.PerformClick() : f.bAdd.PerformClick()
            End Sub)
        Assert.Contains(SelfService.Nosa("past_time"), messages)
        Assert.Equal(2, messages.Where(Function(m) m = SelfService.Nosa("item_exist")).Count())
        Assert.Equal(2, ScheduleList().Length)
    End Sub

    <Fact>
    Public Sub QueueEntriesAreListedDeletedFromTheFileAndCleared()
        ' Each queue line has an empty first field, then the template name, the time, Y and an
        ' empty last field.
        Dim lines As String() = {"|News|2030-01-02 09:30:00|Y|", "|Weekly report|2030-01-03 10:00:00|Y|", "|Old|2030-01-04 11:15:00|Y|"}
        Program.Start(Sub(folder) File.WriteAllText(Path.Combine(folder, "queue.txt"), String.Join(vbCrLf, lines) & vbCrLf))
        Dim queueFile As String = Path.Combine(Program.DataFolder, "queue.txt")
        UI.Run(Sub()
                   With My.Forms.Main
                       ' Sorted, because only which entries appear is checked, not their order.
                       Assert.Equal({"News", "Old", "Weekly report"}, .tlvQueue.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(x) x))
                       ' A queue row opens its template, also when the open one is listed before it.
                       For Each name As String In {"News", "Weekly report"}
                           .tbSubject.Text = name & " subject"
                           UI.Reply(name)
                           TemplatesTests.Click(.tsmiSaveAs)
                       Next
                       ' Selecting a row opens its template. Each row is deselected before the
                       ' next is selected, so only one stays selected.
                       .tlvQueue.FindItemWithText("News").Selected = True
                       Assert.Equal("News subject", .tbSubject.Text)
                       .tlvQueue.FindItemWithText("News").Selected = False
                       .tlvQueue.FindItemWithText("Weekly report").Selected = True
                       Assert.EndsWith(" - Weekly report", .Text)
                       Assert.Equal("Weekly report subject", .tbSubject.Text)
                       UI.Reply(MsgBoxResult.Yes)
                       ' The delete removes only the selected Weekly report line from the file,
                       ' keeping the others with their CRLF.
                       UI.Invoke(My.Forms.Main, "Buttons_Click", .bDelQ, EventArgs.Empty)
                       Assert.Equal(lines(0) & vbCrLf & lines(2) & vbCrLf, File.ReadAllText(queueFile))
                       UI.Reply(MsgBoxResult.Yes)
                       ' After the confirmed clear, the file is empty and the list has no rows.
                       UI.Invoke(My.Forms.Main, "Buttons_Click", .bClsQ, EventArgs.Empty)
                       Assert.Equal("", File.ReadAllText(queueFile))
                       Assert.Equal(0, .tlvQueue.Items.Count)
                   End With
               End Sub)
    End Sub
End Class
