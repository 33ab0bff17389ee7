' Shows send logs in a form: a summary list (tlvS) of runs, a detail list (tlvD) of per-recipient
' results for the selected run, and a pie chart (pc) of the success, failure and cancelled shares
' for that run. On load it sets text from Nosa, prepares images and the chart, and fills the
' date-preset and template combo boxes. Those controls raise FilterChanged, which calls LoadLogs,
' which passes a date range and template filter to LoadLog. Selecting a summary row splits its Tag
' into detail rows and redraws the chart. Each handler ignores runtime errors unless
' Declarer.startPath ends with "Debug".
Imports TSSFL.UIControl
Imports TSSFL.Utility
Imports System.IO
Imports System.Drawing.PieChart

Public Class LogViewer

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Outside a path ending in "Debug", any failing line is skipped and the rest of the
        ' handler still runs.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        LoadLangText()

        ' The image order is fixed: 0 success, 1 failure, 2 cancelled, the same indexes the detail
        ' rows and the header images below use.
        With Me.il
            .Images.Clear()
            .Images.Add(My.Resources.success16)
            .Images.Add(My.Resources.failed16)
            .Images.Add(My.Resources.cancelled16)
        End With

        ' Columns 8 to 10 are the per-run success, failure and cancelled columns whose Tags
        ' UpdateChart reads in that order.
        Me.tlvS.Columns(8).ImageIndex = 0
        Me.tlvS.Columns(9).ImageIndex = 1
        Me.tlvS.Columns(10).ImageIndex = 2

        With Me.pc
            ' Each three-element array maps to one slice, in the same success, failure, cancelled
            ' order as the Values set in UpdateChart.
            .SliceRelativeDisplacements = New Single() {0.06F, 0.06F, 0.06F}
            .Colors = New Color() _
            {Color.FromArgb(122, Color.ForestGreen), Color.FromArgb(122, Color.Red), Color.FromArgb(122, Color.Chocolate)}
            .ToolTips = New String() {Nosa("succ"), Nosa("failure"), Nosa("cancelled")}
            .FitChart = True
            .EdgeColorType = EdgeColorType.LighterThanSurface
            .EdgeLineWidth = 1.0F
            .SliceRelativeHeight = 0.06F
            .ShadowStyle = ShadowStyle.GradualShadow
            .InitialAngle = 60.0F
            .LeftMargin = 3.0F
            .TopMargin = 3.0F
            .RightMargin = 3.0F
            .BottomMargin = 90.0F
        End With

        ' If this changes the state, rbExact_CheckedChanged runs and loads logs.
        Me.rbExact.Checked = True
        Me.cbExact.Items.Clear()
        ' LoadLogs tells presets apart by these leading Nosa texts, matched with Like on the
        ' prefix or by equality, so the texts here and there must stay in step.
        Me.cbExact.Items.Add(Nosa("today2") & Format(Now, "MMMM dd"))
        Me.cbExact.Items.Add(Nosa("yester") & Format(Now.AddDays(-1), "MMMM dd"))
        Me.cbExact.Items.Add(Nosa("last7"))
        Me.cbExact.Items.Add(Nosa("last30"))
        Me.cbExact.Items.Add(Nosa("this_mon") & Format(Now, "MMMM"))
        Me.cbExact.Items.Add(Nosa("last_mon") & Format(Now.AddMonths(-1), "MMMM"))
        ' Moving from -1 after Clear to 0 raises SelectedIndexChanged, which reaches LoadLogs
        ' through FilterChanged while rbExact is checked.
        Me.cbExact.SelectedIndex = 0

        Me.dtpF.Value = Now
        Me.dtpT.Value = Now

        Me.cbEmails.Items.Clear()
        Me.cbEmails.Items.Add(Nosa("all"))
        ' Only ".amsse" files are listed, without the extension. Of the
        ' "simple-personalized-template-*" files, only the one for the current language is kept:
        ' with lang "en", only "simple-personalized-template-en" is added.
        Dim di As DirectoryInfo = New DirectoryInfo(Declarer.tPath)
        Dim fi As FileInfo
        For Each fi In di.GetFiles
            If fi.Extension.ToLower = ".amsse" Then
                If fi.Name Like "simple-personalized-template-*" Then
                    If fi.Name = "simple-personalized-template-" & My.Settings.lang & ".amsse" Then
                        Me.cbEmails.Items.Add(fi.Name.Replace(".amsse", ""))
                    End If
                Else
                    Me.cbEmails.Items.Add(fi.Name.Replace(".amsse", ""))
                End If
            End If
        Next
        ' Item 0 is the "all" entry. The text change raises FilterChanged, which always reloads
        ' logs.
        Me.cbEmails.SelectedIndex = 0

    End Sub

    Private Sub tlvS_ColumnClick(ByVal sender As System.Object, _
                            ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles tlvS.ColumnClick
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' Each click flips the order regardless of which column was clicked, then passes the
        ' clicked column index and the new order to the comparer.
        If Me.tlvS.Sorting = SortOrder.Ascending Then
            Me.tlvS.Sorting = SortOrder.Descending
        Else
            Me.tlvS.Sorting = SortOrder.Ascending
        End If
        Me.tlvS.ListViewItemSorter = New ListViewItemComparer(e.Column, Me.tlvS.Sorting)
    End Sub

    Private Sub tlvD_ColumnClick(ByVal sender As System.Object, _
                            ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles tlvD.ColumnClick
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        If Me.tlvD.Sorting = SortOrder.Ascending Then
            Me.tlvD.Sorting = SortOrder.Descending
        Else
            Me.tlvD.Sorting = SortOrder.Ascending
        End If
        Me.tlvD.ListViewItemSorter = New ListViewItemComparer(e.Column, Me.tlvD.Sorting)
    End Sub

    Private Sub tlvS_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlvS.DoubleClick
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        If Me.tlvS.SelectedItems.Count > 0 Then
            ' Declarer.tPath is joined directly to the first-column text, so it must already end
            ' with a path separator.
            Dim f As String = Declarer.tPath & Me.tlvS.SelectedItems(0).Text & ".amsse"
            If FileIO.FileSystem.FileExists(f) Then
                Shell("notepad.exe " & f, AppWinStyle.NormalFocus)
            Else
                MsgBox(Nosa("unsaved_temp"), MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub tlvS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlvS.SelectedIndexChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' The details are cleared first, so when the selection becomes empty the list stays empty
        ' and the label shows a count of 0.
        Me.tlvD.Items.Clear()
        If Me.tlvS.SelectedItems.Count >= 1 Then
            UpdateChart()
            ' The Tag holds records separated by "||||", and each record holds four fields
            ' separated by "||" that fill columns 0 to 3. For example, "a||b||c||d||||e||f||g||h"
            ' gives two rows, and records with any other field count are skipped.
            Dim t As String() = Split(Me.tlvS.SelectedItems(0).Tag.ToString, "||||")
            Dim lvi As ListViewItem
            Dim s As String()
            For Each sTmp As String In t
                s = Split(sTmp, "||")
                If s.Length = 4 Then
                    lvi = Me.tlvD.Items.Add(s(0))
                    ' Without this, the per-subitem ForeColor below would be overridden by the
                    ' item style.
                    lvi.UseItemStyleForSubItems = False
                    lvi.SubItems.Add(s(1))
                    lvi.SubItems.Add(s(2))
                    ' Only result text that equals one of the three Nosa texts gets a color and an
                    ' icon. Other text stays unstyled.
                    Select Case lvi.SubItems(2).Text
                        Case Nosa("succ")
                            lvi.SubItems(2).ForeColor = Color.ForestGreen
                            lvi.ImageIndex = 0
                        Case Nosa("failure")
                            lvi.SubItems(2).ForeColor = Color.Red
                            lvi.ImageIndex = 1
                        Case Nosa("cancelled")
                            lvi.SubItems(2).ForeColor = Color.Chocolate
                            lvi.ImageIndex = 2
                    End Select
                    lvi.SubItems.Add(s(3))
                End If
            Next

            If Me.tlvD.Items.Count > 0 Then Me.tlvD.Items(0).Selected = True 'Must add this.
        End If
        ' The label reflects the rows actually added, not the number of records in the Tag.
        Me.lDetail.Text = Nosa("detail2") & Me.tlvD.Items.Count & ", " & Nosa("context")
    End Sub

    Private Sub UpdateChart()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Callers must ensure a row is selected. The three counts come from the Tags of subitems 8
        ' to 10, not from their displayed text.
        Dim lvi As ListViewItem = Me.tlvS.SelectedItems(0)
        ' When all three counts sum to 0, three equal dummy slices labelled "N/A" are drawn
        ' instead.
        If CInt(lvi.SubItems(8).Tag) + CInt(lvi.SubItems(9).Tag) + CInt(lvi.SubItems(10).Tag) = 0 Then
            With Me.pc
                .Values = New Decimal() {1, 1, 1} '太重要了! 这里的值决定了各个扇形的大小! 所以这里不能为 0 谢谢.
                .Texts = New String() {"N/A", "N/A", "N/A"}
            End With
        Else
            With Me.pc
                .Values = New Decimal() {CDec(lvi.SubItems(8).Tag), CDec(lvi.SubItems(9).Tag), CDec(lvi.SubItems(10).Tag)} '太重要了! 这里的值决定了各个扇形的大小! 所以这里不能为 0 谢谢.
                ' The labels are rounded with CInt and suffixed with "%". Tags 80, 15 and 5 give
                ' slices sized 80/15/5 labelled "80%", "15%" and "5%".
                .Texts = New String() {CInt(lvi.SubItems(8).Tag).ToString & "%", CInt(lvi.SubItems(9).Tag).ToString & "%", CInt(lvi.SubItems(10).Tag).ToString & "%"}
            End With
        End If
    End Sub

    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' Setting Height re-raises SizeChanged, so the layout below also runs at the clamped
        ' height.
        If Me.Height < 600 Then Me.Height = 600

        ' Controls are stacked top to bottom with 9-pixel margins, and the -1 and -2 offsets make
        ' adjacent borders overlap. The chart sits bottom-right, tlvD fills the space to its left,
        ' and tlvS fills the space between lSum and lDetail.
        Me.lTips.Location = New Point(9, 9)
        Me.lTips.Width = Me.ClientSize.Width - 18
        Me.tbTips.Location = New Point(9, Me.lTips.Top + Me.lTips.Height - 1)
        Me.tbTips.Width = Me.lTips.Width
        Me.pFC.Location = New Point(9, Me.tbTips.Top + Me.tbTips.Height - 2)
        Me.lFC.Location = New Point(-1, 0)
        Me.pFC.Width = Me.ClientSize.Width - 18
        Me.lFC.Width = Me.pFC.Width + 1
        ' The width is only changed when it would be positive, so a narrow form leaves the combo
        ' box as it was.
        If Me.pFC.Width - Me.cbEmails.Left - 9 > 0 Then Me.cbEmails.Width = Me.pFC.Width - Me.cbEmails.Left - 9
        Me.pc.Location = New Point(Me.ClientSize.Width - Me.pc.Width - 9, Me.ClientSize.Height - Me.pc.Height - 9)
        Me.l3D.Location = New Point(Me.pc.Left, Me.pc.Top - Me.l3D.Height + 1)
        Me.l3D.Width = Me.pc.Width
        Me.lDetail.Location = New Point(9, Me.l3D.Top)
        Me.lDetail.Width = Me.pc.Left - 9 + 1
        Me.tlvD.Location = New Point(9, Me.pc.Top)
        Me.tlvD.Size = New Size(Me.lDetail.Width, Me.pc.Height)
        Dim fixedWidth As Integer = 0
        ' Columns 0 to 2 of tlvD use fixed widths totalling 530, and column 3 gets the rest less
        ' 30. A 700-pixel list gives 700 - 30 - 530 = 140.
        Me.tlvD.Columns.Item(0).Width = 250 : fixedWidth += Me.tlvD.Columns.Item(0).Width
        Me.tlvD.Columns.Item(1).Width = 200 : fixedWidth += Me.tlvD.Columns.Item(1).Width
        Me.tlvD.Columns.Item(2).Width = 80 : fixedWidth += Me.tlvD.Columns.Item(2).Width
        Me.tlvD.Columns.Item(3).Width = Me.tlvD.Width - 30 - fixedWidth
        Me.lSum.Location = New Point(9, Me.pFC.Top + Me.pFC.Height - 1)
        Me.lSum.Width = Me.pFC.Width
        Me.tlvS.Location = New Point(9, Me.lSum.Top + Me.lSum.Height - 1)
        Me.tlvS.Width = Me.pFC.Width
        Me.tlvS.Height = Me.lDetail.Top - Me.tlvS.Top + 1
        fixedWidth = 0
        ' Columns 1 to 10 of tlvS get back widths stored as integers in their Tags, and column 0
        ' takes whatever remains less 30.
        Me.tlvS.Columns.Item(1).Width = CInt(Me.tlvS.Columns.Item(1).Tag) : fixedWidth += Me.tlvS.Columns.Item(1).Width
        Me.tlvS.Columns.Item(2).Width = CInt(Me.tlvS.Columns.Item(2).Tag) : fixedWidth += Me.tlvS.Columns.Item(2).Width
        Me.tlvS.Columns.Item(3).Width = CInt(Me.tlvS.Columns.Item(3).Tag) : fixedWidth += Me.tlvS.Columns.Item(3).Width
        Me.tlvS.Columns.Item(4).Width = CInt(Me.tlvS.Columns.Item(4).Tag) : fixedWidth += Me.tlvS.Columns.Item(4).Width
        Me.tlvS.Columns.Item(5).Width = CInt(Me.tlvS.Columns.Item(5).Tag) : fixedWidth += Me.tlvS.Columns.Item(5).Width
        Me.tlvS.Columns.Item(6).Width = CInt(Me.tlvS.Columns.Item(6).Tag) : fixedWidth += Me.tlvS.Columns.Item(6).Width
        Me.tlvS.Columns.Item(7).Width = CInt(Me.tlvS.Columns.Item(7).Tag) : fixedWidth += Me.tlvS.Columns.Item(7).Width
        Me.tlvS.Columns.Item(8).Width = CInt(Me.tlvS.Columns.Item(8).Tag) : fixedWidth += Me.tlvS.Columns.Item(8).Width
        Me.tlvS.Columns.Item(9).Width = CInt(Me.tlvS.Columns.Item(9).Tag) : fixedWidth += Me.tlvS.Columns.Item(9).Width
        Me.tlvS.Columns.Item(10).Width = CInt(Me.tlvS.Columns.Item(10).Tag) : fixedWidth += Me.tlvS.Columns.Item(10).Width
        Me.tlvS.Columns.Item(0).Width = Me.tlvS.Width - 30 - fixedWidth
    End Sub

    Private Sub FilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cbExact.SelectedIndexChanged, cbEmails.TextChanged, dtpT.ValueChanged, dtpF.ValueChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' Dispatch is by control Name, so renaming a control silently stops its reloads. The
        ' preset box reloads only in exact mode, the date pickers only in specific mode, and the
        ' template box in either mode.
        Select Case CType(sender, Control).Name
            Case "cbExact"
                If Me.rbExact.Checked Then LoadLogs()
            Case "dtpF", "dtpT"
                If Me.rbSpecific.Checked Then LoadLogs()
            Case "cbEmails"
                ' Assigning Text raises TextChanged again, so the nested call loads once and this
                ' call then loads a second time.
                If Me.cbEmails.Text.Trim.Length < 1 Then Me.cbEmails.Text = Nosa("all")
                LoadLogs()
        End Select
    End Sub

    Private Sub LoadLogs()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' WaitPrompt and AfterPrompt bracket the load. If no preset text matches, nothing is
        ' loaded, but AfterPrompt still runs.
        WaitPrompt(Nosa("load_log"), Me, Me.lProgress)
        Dim sTemp As String = Me.cbEmails.Text.Trim
        ' Choosing the "all" entry becomes an empty filter string for LoadLog.
        If sTemp.ToLower = Nosa("all_l") Then sTemp = ""
        If Me.rbExact.Checked Then
            If Me.cbExact.Text Like Nosa("today2") & "*" Then
                LoadLog(Now, Now, sTemp)
            ElseIf Me.cbExact.Text Like Nosa("yester") & "*" Then
                LoadLog(Now.AddDays(-1), Now.AddDays(-1), sTemp)
            ElseIf Me.cbExact.Text = Nosa("last7") Then
                ' The ranges include today. Days -6 to 0 make 7 days, and days -29 to 0 make 30.
                LoadLog(Now.AddDays(-6), Now, sTemp)
            ElseIf Me.cbExact.Text = Nosa("last30") Then
                LoadLog(Now.AddDays(-29), Now, sTemp)
            ElseIf Me.cbExact.Text Like Nosa("this_mon") & "*" Then
                LoadLog(New Date(Now.Year, Now.Month, 1), Now, sTemp)
            ElseIf Me.cbExact.Text Like Nosa("last_mon") & "*" Then
                ' The previous month runs from day 1 to DaysInMonth of that month, so a 30-day
                ' month ends on day 30.
                Dim dTemp As Date = Now.AddMonths(-1)
                LoadLog(New Date(dTemp.Year, dTemp.Month, 1), New Date(dTemp.Year, dTemp.Month, System.DateTime.DaysInMonth(dTemp.Year, dTemp.Month)), sTemp)
            End If
        Else
            LoadLog(Me.dtpF.Value, Me.dtpT.Value, sTemp)
        End If
        AfterPrompt(Me, Me.lProgress)
    End Sub

    Private Sub rbExact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbExact.CheckedChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' This runs whenever rbExact's checked state changes in either direction. It enables only
        ' the inputs of the active mode, focuses the first of them, and always reloads.
        Me.cbExact.Enabled = Me.rbExact.Checked
        Me.dtpF.Enabled = Not Me.rbExact.Checked
        Me.dtpT.Enabled = Not Me.rbExact.Checked
        If Me.cbExact.Enabled Then
            Me.cbExact.Select()
        Else
            Me.dtpF.Select()
        End If
        LoadLogs()
    End Sub

    Private Sub tbTips_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTips.DoubleClick
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Double-clicking the tips box opens the Declarer.logPath location through
        ' TFile.ExecFileFolder.
        TFile.ExecFileFolder(Declarer.logPath, AppWinStyle.NormalFocus)
    End Sub

    Private Sub LoadLangText()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' Text comes from Nosa keyed by each AccessibleDescription. Only top-level controls and
        ' the direct children of Panels are visited, and Nothing or empty descriptions are
        ' skipped.
        Me.Text = Nosa(Me.AccessibleDescription)

        Dim tsmi As ToolStripMenuItem
        For Each c As Control In Me.Controls
            If Not c.AccessibleDescription Is Nothing Then
                If c.AccessibleDescription.Length > 0 Then c.Text = Nosa(c.AccessibleDescription)
            End If
            If TypeOf c Is Panel Then
                For Each c1 As Control In c.Controls
                    If Not c1.AccessibleDescription Is Nothing Then
                        If c1.AccessibleDescription.Length > 0 Then c1.Text = Nosa(c1.AccessibleDescription)
                    End If
                Next
            End If
        Next
        ' Non-menu entries such as separators are skipped.
        For Each tsi As Object In Me.cmsD.Items
            If TypeOf tsi Is ToolStripMenuItem Then
                tsmi = CType(tsi, ToolStripMenuItem)
                If Not tsmi.AccessibleDescription Is Nothing Then
                    If tsmi.AccessibleDescription.Length > 0 Then tsmi.Text = Nosa(tsmi.AccessibleDescription)
                End If
            End If
        Next

        ' Column headers are not in Controls, so their texts are set one by one.
        Me.chEmailFile.Text = Nosa("temp")
        Me.chStart.Text = Nosa("start_time")
        Me.chEnd.Text = Nosa("end_time")
        Me.chSpent.Text = Nosa("spent")
        Me.chRecs.Text = Nosa("recs")
        Me.chSucc.Text = Nosa("succ")
        Me.chOBO.Text = Nosa("obo_q")
        Me.chPlan.Text = Nosa("p_time")
        Me.chMethod.Text = Nosa("method")
        Me.chFailure.Text = Nosa("failure")
        Me.chCancelled.Text = Nosa("cancelled")
        Me.chRec.Text = Nosa("rec")
        Me.chAcc.Text = Nosa("sma")
        Me.chResult.Text = Nosa("result")
        Me.chReason.Text = Nosa("fail_rea2")
    End Sub

    Private Sub cmsD_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsD.ItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' The menu is hidden before any message box is shown.
        Me.cmsD.Visible = False
        Select Case e.ClickedItem.Name
            Case "tsmiCopyFailure"
                If Me.tlvD.Items.Count < 1 Then
                    MsgBox(Nosa("no_data"), MsgBoxStyle.Information) : Exit Sub
                End If
                Dim msTmp As String = String.Empty
                ' Rows whose result text equals the failure text are collected from column 0 and
                ' joined with ", ". For rows a (failure), b (success) and c (failure), the result
                ' "a, c, " is trimmed to "a, c".
                For Each Item As ListViewItem In Me.tlvD.Items
                    If Item.SubItems(2).Text = Nosa("failure") Then
                        msTmp &= Item.Text & ", "
                    End If
                Next
                If msTmp.Length < 1 Then MsgBox(Nosa("no_data"), MsgBoxStyle.Information) : Exit Sub
                If msTmp.Length > 0 Then msTmp = msTmp.Substring(0, msTmp.Length - 2)
                Clipboard.Clear()
                Clipboard.SetText(msTmp)
                MsgBox(Nosa("copy_failure_succ"), MsgBoxStyle.Information)
        End Select
    End Sub

End Class
