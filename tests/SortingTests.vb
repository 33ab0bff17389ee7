Imports System.IO

Public Class SortingTests
    <Fact>
    Public Sub TheScheduleListShowsMonthlyEntriesAndSortsByTheClickedColumn()
        Program.Start(Sub(folder)
                          Directory.CreateDirectory(Path.Combine(folder, "templates"))
                          ' The template's Schedule holds two entries split by |: a monthly one at
                          ' 09:00, then a weekly one at 08:30.
                          File.WriteAllText(Path.Combine(folder, "templates", "Report.amsse"),
                              "<SE_TEMP><Account /><Subject>Report</Subject><UseRecFileTo>N</UseRecFileTo><To>bob@example.com</To>" &
                              "<UseRecFileCC>N</UseRecFileCC><CC /><UseRecFileBCC>N</UseRecFileBCC><BCC /><Type>P</Type><Priority>N</Priority><Receipt>N</Receipt>" &
                              "<Attachments /><Content>Hi</Content><DateTime>Actual</DateTime><OBO>N</OBO><Schedule>Monthly Second 2 09:00|Weekly 1 08:30</Schedule></SE_TEMP>")
                      End Sub)
        UI.Run(Sub()
                   With My.Forms.Main.tlvSche
                       ' Each row reads as first-column text, a |, then second-column text, which
                       ' matches the form of the expected strings.
                       Dim rows As Func(Of String()) = Function() .Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
                       ' The day digit in the schedule is one less than the WeekdayName index
                       ' counted from Sunday: Second 2 expects index 3 here, and Weekly 1 below
                       ' expects index 2.
                       Dim monthly As String = Nosa("monthly3") & "|" & Nosa("second") & " " & WeekdayName(3, False, FirstDayOfWeek.Sunday) & " 09:00"
                       Dim weekly As String = Nosa("weekly2") & "|" & WeekdayName(2, False, FirstDayOfWeek.Sunday) & " 08:30"
                       Assert.Equal(New String() {monthly, weekly}, rows())

                       ' Each click on the time column flips the order of that column's texts.
                       UI.Invoke(My.Forms.Main, "tlv_ColumnClick", My.Forms.Main.tlvSche, New ColumnClickEventArgs(1))
                       ' The first sort leaves the loaded order, so the monthly row already stands
                       ' where that order puts it; only the second click changes the rows.
                       Assert.Equal(New String() {monthly, weekly}, rows())
                       UI.Invoke(My.Forms.Main, "tlv_ColumnClick", My.Forms.Main.tlvSche, New ColumnClickEventArgs(1))
                       Assert.Equal(New String() {weekly, monthly}, rows())
                   End With
               End Sub)
    End Sub
End Class
