' Lets the user pick one recurrence kind (yearly, monthly by day, monthly by weekday occurrence,
' weekly, daily, hourly or one specific time) with optional resend settings, and appends it as a
' row to Main.tlvSche. On load the form sets its texts and combo items, lays itself out and picks
' defaults. Toggling an option re-enables only the inputs that option uses. Adding encodes the
' choice as a raw value kept in the second column's Tag plus a display form in its text, rejects
' duplicates, then either saves through SaveTemplate or sets templateChanged. Every method skips
' runtime errors unless startPath ends in "Debug".
Imports TSSFL.Utility
Imports System.ComponentModel

Public Class Schedule
    ''' <summary>
    ''' 设置语言,界面大小等
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Outside a startPath ending in "Debug", any runtime error here is passed over and
        ' execution resumes at the next statement; the same guard opens every method below.
        If startPath Like "*Debug" = False Then On Error Resume Next
        '====================== 设置语言,界面大小等 ======================
        LoadLangText()
        Me.Left = Main.Left + 16
        ' Places the form 16 px right of Main and sets Top so that its bottom edge lands at
        ' Main.Top + ts.Height + SplitterDistance + 16.
        Me.Top = Main.Top + Main.ts.Height + Main.scLeft.SplitterDistance + 16 - Me.Height
        '====================== 填充"起始"的周几,"间隔"的周几 ======================
        cbM2.Items.Clear()
        cbWeekday.Items.Clear()
        ' 3 to 9 April 2011 are seven consecutive days starting on a Sunday, so index 0 is Sunday
        ' through 6 Saturday in both lists, named in the current culture's "dddd" form; bAdd
        ' stores these indexes, not the names.
        For a As Integer = 3 To 9 '已测试: 2011-04-03是周日,但系统返回的是Sunday,未测试others
            cbM2.Items.Add(Format(New Date(2011, 4, a), "dddd"))
            cbWeekday.Items.Add(Format(New Date(2011, 4, a), "dddd"))
        Next
        ' Setting Text preselects today's weekday because it uses the same "dddd" format as the
        ' items.
        cbM2.Text = Format(Now, "dddd")
        cbWeekday.Text = Format(Now, "dddd")
        '----------------------------------------------------------------------------------------------------------
        rbMonthly.Checked = True
        '----------------------------------------------------------------------------------------------------------
        cbM.SelectedIndex = 0
        '----------------------------------------------------------------------------------------------------------
        cbMonthly.Text = Format(Now, "dd")
        '----------------------------------------------------------------------------------------------------------
        cbRepeat.Checked = False
        '----------------------------------------------------------------------------------------------------------
        Dim day As Integer = Now.Day
        ' 2015 is not a leap year, so February 29 would make the DateTime constructor throw; on
        ' Feb 29 the day becomes 28. Other months have the same length in every year and need no
        ' clamp, and only month and day of dtpYD are used later.
        If Now.Month = 2 Then '2月不够的天数,以28代表
            If Now.Day > 28 Then
                day = 28
            End If
        End If
        dtpYD.Value = New DateTime(2015, Now.Month, day)
        '----------------------------------------------------------------------------------------------------------
        nudInter.Value = My.Settings.resendInterval
        nudTimes.Value = My.Settings.resendTimes
    End Sub
    ''' <summary>
    ''' 单选重复选择控件后,可操作的控件重新设为可用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RBs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbYearly.CheckedChanged, rbDaily.CheckedChanged, cbRepeat.CheckedChanged, rbMonthly2.CheckedChanged, rbMonthly.CheckedChanged, rbWeekly.CheckedChanged, rbHourly.CheckedChanged
        If startPath Like "*Debug" = False Then On Error Resume Next
        '====================== 是否重复选择 ======================
        For Each ctl As Control In Me.Controls
            ' Every top-level input and label is disabled first, lInter and lTimes included, so
            ' only the branch below and the repeat block turn controls back on.
            If TypeOf (ctl) Is ComboBox OrElse TypeOf (ctl) Is DateTimePicker OrElse TypeOf (ctl) Is Label OrElse TypeOf (ctl) Is NumericUpDown Then
                ctl.Enabled = False
            End If
        Next
        ' Select Case True enables the inputs of the first checked option only; the cbRepeat case
        ' is reached only when no option is checked and enables nothing, since the repeat fields
        ' are handled after.
        Select Case True
            Case rbYearly.Checked
                dtpYD.Enabled = True
                dtpYT.Enabled = True
            Case rbMonthly.Checked
                cbMonthly.Enabled = True
                dtpMT.Enabled = True
            Case rbMonthly2.Checked
                cbM.Enabled = True
                cbM2.Enabled = True
                dtpMT2.Enabled = True
            Case rbWeekly.Checked
                cbWeekday.Enabled = True
                dtpW.Enabled = True
            Case rbDaily.Checked
                dtpD.Enabled = True
            Case rbHourly.Checked
                nudHourly.Enabled = True
            Case rbSpec.Checked
                dtpS.Enabled = True
            Case cbRepeat.Checked
        End Select
        If cbRepeat.Checked Then
            lInter.Enabled = True
            nudInter.Enabled = True
            lTimes.Enabled = True
            nudTimes.Enabled = True
            ' Focus moves to the interval box so it can be typed into at once.
            nudInter.Select()
        End If
    End Sub
    ''' <summary>
    ''' 时间表的2个按钮的事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSet.Click, bAdd.Click
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' Both buttons share this handler and are told apart by control name.
        Select Case CType(sender, Control).Name
            Case "bAdd"
                Dim type As String = String.Empty
                Dim description As String = String.Empty
                Dim value As String = String.Empty
                Dim tag As String = String.Empty
                Dim resend As String = String.Empty
                Dim occurrence As String = String.Empty
                Select Case True
                    Case rbYearly.Checked
                        type = "Yearly"
                        description = Nosa("yearly2")
                        ' E.g. 15 April at 08:30 gives "04-15 08:30".
                        value = Format(dtpYD.Value, "MM-dd") & " " & Format(dtpYT.Value, "HH:mm")
                    Case rbMonthly.Checked
                        type = "Monthly"
                        description = Nosa("monthly3")
                        ' The last-day item text is stored as the fixed token "LastDay", e.g.
                        ' "LastDay 08:30"; a numbered day stays as "15 08:30".
                        value = cbMonthly.Text.Replace(Nosa("last_day"), "LastDay") & " " & Format(dtpMT.Value, "HH:mm")
                    Case rbMonthly2.Checked
                        type = "Monthly"
                        description = Nosa("monthly3")
                        ' The index order follows the cbM items added in LoadLangText; the second
                        ' Tuesday at 08:30 becomes "Second 2 08:30".
                        Select Case cbM.SelectedIndex
                            Case 0
                                occurrence = "First"
                            Case 1
                                occurrence = "Second"
                            Case 2
                                occurrence = "Third"
                            Case 3
                                occurrence = "Fourth"
                            Case 4
                                occurrence = "Fifth"
                            Case 5
                                occurrence = "Last"
                        End Select
                        value = occurrence & " " & cbM2.SelectedIndex & " " & Format(dtpMT2.Value, "HH:mm")
                    Case rbWeekly.Checked
                        type = "Weekly"
                        description = Nosa("weekly2")
                        ' E.g. Wednesday at 18:00 gives "3 18:00".
                        value = cbWeekday.SelectedIndex & " " & Format(dtpW.Value, "HH:mm")
                    Case rbDaily.Checked
                        type = "Daily"
                        description = Nosa("daily2")
                        value = Format(dtpD.Value, "HH:mm")
                    Case rbHourly.Checked
                        type = "Hourly"
                        description = Nosa("hourly2")
                        ' Two digits, e.g. 5 gives "05".
                        value = Format(nudHourly.Value, "00")
                    Case rbSpec.Checked
                        ' A specific time already past is refused and nothing is added.
                        If dtpS.Value < Now Then
                            MsgBox(Nosa("past_time"), MsgBoxStyle.Information)
                            Return
                        End If
                        type = "Specific"
                        description = Nosa("spec1")
                        value = Format(dtpS.Value, "yyyy-MM-dd HH:mm")
                End Select
                If cbRepeat.Checked Then
                    ' E.g. interval 5 and 3 times gives "5 * 3"; left empty without repeat.
                    resend = Convert.ToInt32(nudInter.Value) & " * " & Convert.ToInt32(nudTimes.Value)
                End If
                '================================== 若列表中已存在该计划则退出 ==================================
                For Each item As ListViewItem In Main.tlvSche.Items
                    ' A duplicate needs both the description and the raw value that the second
                    ' column keeps in its Tag to match; the resend setting is not compared.
                    If item.Text = description AndAlso CStr(item.SubItems(1).Tag) = value Then
                        MsgBox(Nosa("item_exist"), MsgBoxStyle.Information)
                        Return
                    End If
                Next
                '================================== 添加到"转换前时间表" ==================================
                tag = value
                Select Case type
                    Case "Weekly"
                        ' The stored index gets +1 because WeekdayName takes a 1-based number; "3
                        ' 18:00" shows as a day name followed by "18:00".
                        value = WeekdayName(CInt(value.Split(" "c)(0)) + 1) & " " & value.Split(" "c)(1)
                    Case "Monthly"
                        Dim day = value.Split(" "c)(0)
                        ' Only the weekday-occurrence form is rewritten; a day number or "LastDay"
                        ' passes through, and "LastDay" is turned back into display text when the
                        ' column is added.
                        If InStrings(day, {"First", "Second", "Third", "Fourth", "Fifth", "Last"}) Then
                            ' The lowercased occurrence word, e.g. "second", is the same key
                            ' LoadLangText uses for the cbM items.
                            value = Nosa(value.Split(" "c)(0).ToLower()) & " " & WeekdayName(CInt(value.Split(" "c)(1)) + 1) & " " & value.Split(" "c)(2)
                        End If
                    Case "Yearly"
                        ' "2015-" is prefixed only to give CDate a full date; "04-15 08:30" shows
                        ' as the month name, "15" and "08:30".
                        value = Format(CDate("2015-" & value & ":00"), "MMMM dd HH:mm")
                    Case "Specific"
                        ' Short date in the current culture, then the last five characters, which
                        ' are the "HH:mm" part.
                        value = Format(CDate(value & ":00"), "d") & " " & value.Substring(value.Length - 5)
                End Select
                Dim lvi As ListViewItem = Main.tlvSche.Items.Add(description)
                lvi.SubItems.Add(value.Replace("LastDay", Nosa("last_day")))
                lvi.SubItems(1).Tag = tag
                lvi.SubItems.Add(resend)
                '================================== 设置值 ==================================
                If Main.Text <> EFN & " - " & Nosa("unsaved_t") Then
                    SaveTemplate(False)
                Else
                    templateChanged = True
                End If
            Case "bSet"
                ' Main.Tag is set to 3 before Options opens as a modal dialog owned by this form.
                Main.Tag = 3
                Options.ShowDialog(Me)
        End Select
    End Sub
    ''' <summary>
    ''' 点击帮助按钮时帮助
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        If startPath Like "*Debug" = False Then On Error Resume Next
        ShowHelp()
    End Sub
    ''' <summary>
    ''' F1时帮助
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="hlpevent"></param>
    ''' <remarks></remarks>
    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        If startPath Like "*Debug" = False Then On Error Resume Next
        ShowHelp()
    End Sub
    ''' <summary>
    ''' 显示帮助
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowHelp()
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' Starts explorer on the help page without waiting for it.
        Shell("explorer ""http://www.mailer-product.example/help/manual/sending-schedule.htm""", AppWinStyle.NormalFocus, False)
    End Sub
    ''' <summary>
    ''' 加载界面文字；
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadLangText()
        If startPath Like "*Debug" = False Then On Error Resume Next
        '================================== 窗体和控件 ==================================
        Me.Text = Nosa(Me.AccessibleDescription)
        ' Only direct children of the form are covered; a control with an empty or missing
        ' AccessibleDescription keeps its designer text.
        For Each ctrl As Control In Me.Controls
            If ctrl.AccessibleDescription IsNot Nothing AndAlso ctrl.AccessibleDescription.Length > 0 Then
                ctrl.Text = Nosa(ctrl.AccessibleDescription)
            End If
        Next
        tt.SetToolTip(bSet, Nosa(bSet.AccessibleName))
        '================================== 配置ComboBox ==================================
        cbM.Items.Clear()
        ' Order matters: bAdd maps SelectedIndex 0 to 5 onto First, Second, Third, Fourth, Fifth
        ' and Last.
        cbM.Items.Add(Nosa("first"))
        cbM.Items.Add(Nosa("second"))
        cbM.Items.Add(Nosa("third"))
        cbM.Items.Add(Nosa("fourth"))
        cbM.Items.Add(Nosa("fifth"))
        cbM.Items.Add(Nosa("last"))
        cbM.SelectedIndex = 0
        cbMonthly.Items.Clear()
        For a = 1 To 31
            cbMonthly.Items.Add(Format(a, "00"))
        Next
        ' Index 31 is the last-day entry, whose text bAdd swaps for "LastDay".
        cbMonthly.Items.Add(Nosa("last_day"))
        '================================== 配置界面布局 ==================================
        Dim w As Integer = rbYearly.Width
        If rbMonthly.Width > w Then
            w = rbMonthly.Width
        End If
        If rbMonthly2.Width > w Then
            w = rbMonthly2.Width
        End If
        If rbWeekly.Width > w Then
            w = rbWeekly.Width
        End If
        If rbDaily.Width > w Then
            w = rbDaily.Width
        End If
        If rbHourly.Width > w Then
            w = rbHourly.Width
        End If
        If rbSpec.Width > w Then
            w = rbSpec.Width
        End If
        If cbRepeat.Width > w Then
            w = cbRepeat.Width
        End If
        w += 9
        dtpYD.Left = w + 9
        cbMonthly.Left = dtpYD.Left
        cbM.Left = dtpYD.Left
        cbM2.Left = cbM.Left + cbM.Width + 9
        cbWeekday.Left = dtpYD.Left
        dtpD.Left = dtpYD.Left
        nudHourly.Left = dtpYD.Left
        dtpS.Left = dtpYD.Left
        lInter.Left = dtpYD.Left
        ' Second column for the time pickers, 9 px right of dtpYD.
        dtpYT.Left = dtpYD.Left + dtpYD.Width + 9
        dtpMT.Left = dtpYT.Left
        dtpMT2.Left = dtpYT.Left
        dtpW.Left = dtpYT.Left
        ' Form width fits dtpS, which shares the first column, plus a 9 px margin.
        Me.ClientSize = New Size(dtpS.Left + dtpS.Width + 9, Me.ClientSize.Height)
        bSet.Left = Me.ClientSize.Width - 1 - bSet.Width
        ' Room left for both number boxes between lInter and bSet: 27 covers the three 9 px gaps
        ' set below and 1 px separates bSet.
        Dim w2 As Integer = bSet.Left - 1 - 27 - lInter.Left - lInter.Width - lTimes.Width
        ' CInt rounds halves to even, so w2 = 101 gives nudInter 50 and nudTimes 51, together
        ' exactly w2.
        nudInter.Width = CInt(w2 / 2)
        nudTimes.Width = w2 - nudInter.Width
        nudInter.Left = lInter.Left + lInter.Width + 9
        lTimes.Left = nudInter.Left + nudInter.Width + 9
        nudTimes.Left = lTimes.Left + lTimes.Width + 9
        ' bClose sits 9 px from the right edge, bAdd 9 px left of it.
        bClose.Left = Me.ClientSize.Width - 9 - bClose.Width
        bAdd.Left = bClose.Left - 9 - bAdd.Width
    End Sub
End Class
