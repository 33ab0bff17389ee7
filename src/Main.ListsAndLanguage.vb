' Part of the main form. It lists template files from the template folder and loads whichever one
' is selected, first saving pending edits to the one being left. Edits are tracked through the
' shared templateChanged flag: several control handlers set it, and the load steps clear it. A
' background loop rereads the queue file into the queue list. Language code applies the chosen
' language's text to the controls and re-lays them out. A language change must load the new
' language XML before LoadLangText runs, and LoadLangText ends by reloading the template list and
' the selected template.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports TSSFL
Imports TSSFL.UIControl
Imports System.Threading
Imports System.Text

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Template Loading"
    Private Sub LoadTemps()
        ' Outside a start path ending in "Debug", each failing statement is skipped instead of
        ' raising. Every handler here begins the same way.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        tlvTemps.Items.Clear()
        Dim di As New IO.DirectoryInfo(Declarer.tPath)
        For Each fi As IO.FileInfo In di.GetFiles()
            ' The extension check is lowercased, so ".AMSSE" files are listed too.
            If fi.Extension.ToLower = ".amsse" Then
                ' Of the personalized templates, only the one for the current language setting is
                ' listed, which is why LoadLangText reloads this list. Other templates are all
                ' listed.
                If fi.Name Like "simple-personalized-template-*" Then
                    ' Length - 6 cuts the ".amsse" suffix, so
                    ' "simple-personalized-template-en.amsse" is shown as
                    ' "simple-personalized-template-en".
                    If fi.Name = "simple-personalized-template-" & My.Settings.lang & ".amsse" Then tlvTemps.Items.Add(fi.Name.Substring(0, fi.Name.Length - 6))
                Else
                    tlvTemps.Items.Add(fi.Name.Substring(0, fi.Name.Length - 6))
                End If
            End If
        Next
        ' Cleared before selecting the first item, so the selection handler that this raises loads
        ' that item without saving anything first.
        templateChanged = False
        If tlvTemps.Items.Count > 0 Then tlvTemps.Items(0).Selected = True
    End Sub
    Private Sub tlvTemps_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tlvTemps.SelectedIndexChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' While _saving is set, selection changes neither save nor load.
        If _saving Then Exit Sub
        If templateChanged Then
            ' Pending edits are written to the current template before switching. A message still
            ' captioned as unsaved has no template file and is not saved here.
            If Me.Text <> EFN & " - " & Nosa("unsaved_t") Then SaveTemplate(False)
        End If
        ' _R2PPrompt is off only for the duration of the load.
        _R2PPrompt = False
        LoadTemplate(tPath & tlvTemps.SelectedItems(0).Text & ".amsse")
        ' LoadTemplate sets controls whose change handlers (such as cbAcc, the date pickers and
        ' rbActual) set templateChanged. Clearing it here keeps a fresh load from counting as an
        ' edit.
        templateChanged = False
        _R2PPrompt = True
    End Sub
#End Region
#Region "Account Handling & Sending process"
    Private Sub cbAcc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAcc.SelectedIndexChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' The next template switch reads this flag and saves before loading another template.
        templateChanged = True
    End Sub
#End Region
#Region "Template Changed Events"
    Private Sub DTP_ValueChanged(sender As Object, e As EventArgs) Handles dtpT.ValueChanged, dtpD.ValueChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Both the time and the date picker count as template edits.
        templateChanged = True
    End Sub

    Private Sub ni_Click(sender As System.Object, e As System.EventArgs) Handles ni.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Undoes the hide done in Me_Resize, bringing the form back maximized and focused.
        Me.Show()
        Me.WindowState = FormWindowState.Maximized
        Me.Activate()
    End Sub

    Private Sub Me_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Minimizing hides the form entirely, so it can be brought back by clicking ni.
        If Me.WindowState = FormWindowState.Minimized Then Me.Hide()
    End Sub

    Private Sub tStart_Tick(sender As Object, e As EventArgs) Handles tStart.Tick
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Stopped at once, so the startup checks below run a single time.
        tStart.Stop()
        ' A startPos setting of "T" starts the form hidden.
        If My.Settings.startPos = "T" Then Me.Hide()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        If cbAcc.Items.Count < 1 Then
            ' With no account in cbAcc, the user is offered the Options dialog. Only Yes opens it;
            ' No and Cancel continue without one.
            If MsgBox(Nosa("create_smtp"), MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                ' Tag is set to 0 just before Options is shown with this form as owner.
                Me.Tag = 0
                Options.ShowDialog(Me)
            End If
        End If
    End Sub
    Private Sub RB_CheckedChanged(sender As Object, e As EventArgs) Handles rbActual.CheckedChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        templateChanged = True
    End Sub
#End Region
#Region "Queue Methods"
    ''' <summary>
    ''' Runs off the UI thread, since every list change goes through Invoke. It rereads the whole
    ''' file on each pass and stops once the form is found hidden.
    ''' </summary>
    Private Sub LoadQueue()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim lines As String = String.Empty
        Dim lns() As String, line As String, dt As Date
        Do
            If FileIO.FileSystem.FileExists(queueFile) Then
                ' The list is cleared only when the file exists. If the file disappears, the last
                ' shown entries stay. The list is changed on the UI thread, which owns it.
                Invoke(New MethodInvoker(AddressOf tlvQueue.Items.Clear))
                Dim r As New IO.StreamReader(queueFile, Encoding.UTF8)
                lines = r.ReadToEnd
                r.Close()
                ' Lines are joined with "?" and the trailing one is dropped, so "q1|T1|d|Y" + CRLF
                ' + "q2|T2|d|N" + CRLF becomes "q1|T1|d|Y?q2|T2|d|N", which splits into two
                ' entries.
                lines = lines.Replace(vbCrLf, "?")
                If lines.Length > 0 Then
                    If lines.Substring(lines.Length - 1) = "?" Then lines = lines.Substring(0, lines.Length - 1)
                End If
                lns = lines.Split("?"c)
                If lns Is Nothing Then GoTo l
                If lns.Length < 1 Then GoTo l
                For Each line In lns
                    ' Blank entries and entries without a "|" are skipped.
                    If line.Trim.Length < 1 Then Continue For
                    If Not line.Contains("|") Then Continue For
                    ' Fields are split on "|": field 1 is the template name shown, field 2 the
                    ' date and time, and an "N" in field 3 keeps the entry out of the list. In the
                    ' example, only T1 is shown.
                    If line.Split("|"c)(3) = "N" Then Continue For
                    dt = CDate(line.Split("|"c)(2))
                    ' Only the time is displayed. The full date and time is kept in the item's
                    ' Tag, set before the sorted list places the item.
                    Invoke(New Action(Of ListViewItem)(AddressOf tlvQueue.Items.Add), New ListViewItem({line.Split("|"c)(1), Format(dt, "HH:mm:ss")}) With {.Tag = dt})
                Next
            End If
l:
            ' While visible, the file is reread every 16 seconds. Once the form is hidden at this
            ' check, the loop ends and this call no longer refreshes the list.
            If Me.Visible Then
                Thread.Sleep(16000)
            Else
                Exit Sub
            End If
        Loop
    End Sub
#End Region
#Region "Misc Controls"
    Private Sub tlvQueue_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tlvQueue.SelectedIndexChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Whole-text, main-column search from the first template. A queue entry with no template
        ' of that exact name changes nothing.
        Dim lv As ListViewItem = tlvTemps.FindItemWithText(tlvQueue.SelectedItems(0).Text, False, 0, False)
        If Not lv Is Nothing Then
            ' Selecting the matching template alone raises tlvTemps_SelectedIndexChanged, which
            ' saves pending edits and loads it.
            tlvTemps.SelectedItems.Clear()
            lv.Selected = True
            tlvTemps.TopItem = lv
        End If
    End Sub

    Private Sub tlv_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles tlvSche.ColumnClick
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' One sort order is shared by all columns, so clicking a different column also flips the
        ' direction.
        If tlvSche.Sorting = SortOrder.Ascending Then tlvSche.Sorting = SortOrder.Descending Else tlvSche.Sorting = SortOrder.Ascending
        ' Assigning a new sorter re-sorts tlvSche by the clicked column.
        tlvSche.ListViewItemSorter = New ListViewItemComparer(e.Column, tlvSche.Sorting)
    End Sub
#End Region

#Region "Load Text"
    ''' <summary>
    ''' Controls keep their text key in AccessibleDescription and their tooltip key in
    ''' AccessibleName. The text Nosa returns for each key is applied, and keys that are Nothing or
    ''' empty are skipped. Since new text changes widths, dependent buttons and panels are moved
    ''' after it.
    ''' </summary>
    Private Sub LoadLangText()
        Dim m As Boolean
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        tsmiAbout.Text = Nosa("about") & EFN
        LoadSignsMain()
        LoadMacrosMenu("Main")
        ' Only top-level buttons and the direct menu items of drop-down buttons are covered;
        ' deeper submenus are not.
        For Each tmp As Object In ts.Items
            If TypeOf tmp Is ToolStripButton Then
                Dim tsb As ToolStripButton = DirectCast(tmp, ToolStripButton)
                If Not tsb.AccessibleDescription Is Nothing Then If tsb.AccessibleDescription.Length > 0 Then tsb.Text = Nosa(tsb.AccessibleDescription)
                If Not tsb.AccessibleName Is Nothing Then If tsb.AccessibleName.Length > 0 Then tsb.ToolTipText = Nosa(tsb.AccessibleName)
            End If
            If TypeOf tmp Is ToolStripDropDownButton Then
                Dim tsd As ToolStripDropDownButton = DirectCast(tmp, ToolStripDropDownButton)
                If Not tsd.AccessibleDescription Is Nothing Then If tsd.AccessibleDescription.Length > 0 Then tsd.Text = Nosa(tsd.AccessibleDescription)
                If Not tsd.AccessibleName Is Nothing Then If tsd.AccessibleName.Length > 0 Then tsd.ToolTipText = Nosa(tsd.AccessibleName)
                For Each tsm As Object In tsd.DropDownItems
                    If TypeOf tsm Is ToolStripMenuItem Then
                        Dim tmi As ToolStripMenuItem = DirectCast(tsm, ToolStripMenuItem)
                        If Not tmi.AccessibleDescription Is Nothing Then If tmi.AccessibleDescription.Length > 0 Then tmi.Text = Nosa(tmi.AccessibleDescription)
                        If Not tmi.AccessibleName Is Nothing Then If tmi.AccessibleName.Length > 0 Then tmi.ToolTipText = Nosa(tmi.AccessibleName)
                    End If
                Next
            End If
        Next
        Dim tsi As ToolStripMenuItem
        For Each tsi In tsmiMacro.DropDownItems
            tsi.Text = Nosa(tsi.AccessibleDescription)
        Next
        lTL.Text = Nosa(lTL.AccessibleDescription)
        tt.SetToolTip(bAdd, Nosa(bAdd.AccessibleName))
        tt.SetToolTip(bRename, Nosa(bRename.AccessibleName))
        tt.SetToolTip(bRemove, Nosa(bRemove.AccessibleName))
        ' Buttons sit in a row right after the label. With lTL at Left 10 and Width 80, bAdd goes
        ' to 91, and with 24-wide buttons bRename goes to 115 and bRemove to 139.
        bAdd.Left = lTL.Left + lTL.Width + 1
        bRename.Left = bAdd.Left + bAdd.Width
        bRemove.Left = bRename.Left + bRename.Width
        lSche.Text = Nosa(lSche.AccessibleDescription)
        tt.SetToolTip(bAddS, Nosa(bAddS.AccessibleName))
        tt.SetToolTip(bDelS, Nosa(bDelS.AccessibleName))
        tt.SetToolTip(bClsS, Nosa(bClsS.AccessibleName))
        bAddS.Left = lSche.Left + lSche.Width + 1
        bDelS.Left = bAddS.Left + bAddS.Width
        bClsS.Left = bDelS.Left + bDelS.Width
        lQueue.Text = Nosa(lQueue.AccessibleDescription)
        tt.SetToolTip(bDelQ, Nosa(bDelQ.AccessibleName))
        tt.SetToolTip(bClsQ, Nosa(bClsQ.AccessibleName))
        bDelQ.Left = lQueue.Left + lQueue.Width + 1
        bClsQ.Left = bDelQ.Left + bDelQ.Width
        For Each ctrl As Control In pHeader.Controls
            If Not ctrl.AccessibleDescription Is Nothing Then If ctrl.AccessibleDescription.Length > 0 Then ctrl.Text = Nosa(ctrl.AccessibleDescription)
            If Not ctrl.AccessibleName Is Nothing Then If ctrl.AccessibleName.Length > 0 Then tt.SetToolTip(ctrl, Nosa(ctrl.AccessibleName))
            ' Panels inside pHeader get one more level of their child controls translated.
            If TypeOf ctrl Is Panel Then
                For Each c As Object In ctrl.Controls
                    ' c is typed Object, so these members are bound at run time.
                    If Not c.AccessibleDescription Is Nothing Then If c.AccessibleDescription.Length > 0 Then c.Text = Nosa(c.AccessibleDescription)
                    If Not c.AccessibleName Is Nothing Then If c.AccessibleName.Length > 0 Then tt.SetToolTip(c, Nosa(c.AccessibleName))
                Next
            End If
        Next
        ' Radio buttons sit 4 pixels apart, and each type panel ends at its last button. With
        ' rbFile at Left 0 and Width 50, rbRecs goes to 54. With rbRecs 60 wide, the panel is 114
        ' wide, and both button panels start 115 past the panel's left edge.
        rbRecs.Left = rbFile.Left + rbFile.Width + 4
        pToType.Width = rbRecs.Left + rbRecs.Width
        pUseFileButtons.Left = pToType.Left + pToType.Width + 1
        ' pUseFileButtons and pInputRecButtons share one position.
        pInputRecButtons.Left = pToType.Left + pToType.Width + 1
        rbRecsCC.Left = rbFileCC.Left + rbFileCC.Width + 4
        pCCType.Width = rbRecsCC.Left + rbRecsCC.Width
        pUseFileButtonsCC.Left = pCCType.Left + pCCType.Width + 1
        pInputRecButtonsCC.Left = pCCType.Left + pCCType.Width + 1
        rbRecsBCC.Left = rbFileBCC.Left + rbFileBCC.Width + 4
        pBCCType.Width = rbRecsBCC.Left + rbRecsBCC.Width
        pUseFileButtonsBCC.Left = pBCCType.Left + pBCCType.Width + 1
        pInputRecButtonsBCC.Left = pBCCType.Left + pBCCType.Width + 1
        rbRich.Left = rbPlain.Left + rbPlain.Width + 4
        rbNormal.Left = rbHigh.Left + rbHigh.Width + 4
        rbLow.Left = rbNormal.Left + rbNormal.Width + 4
        rbActual.Left = lDT.Left + lDT.Width + 4
        rbCustom.Left = rbActual.Left + rbActual.Width + 4
        pAtts.Left = lAtts.Left + lAtts.Width + 1
        tpDesign.Text = Nosa(tpDesign.AccessibleDescription)
        tpSource.Text = Nosa(tpSource.AccessibleDescription)
        tpPreview.Text = Nosa(tpPreview.AccessibleDescription)
        For Each ctrl As Control In pColor.Controls
            If Not ctrl.AccessibleDescription Is Nothing Then
                If ctrl.AccessibleDescription.Length > 0 Then ctrl.Text = Nosa(ctrl.AccessibleDescription)
            End If
        Next
        For Each ctrl As Control In pHTMLToolbar.Controls
            If Not ctrl.AccessibleName Is Nothing Then If ctrl.AccessibleName.Length > 0 Then tt.SetToolTip(ctrl, Nosa(ctrl.AccessibleName))
        Next

        For Each tmp As Object In cms.Items
            If TypeOf tmp Is ToolStripMenuItem Then
                Dim tsm As ToolStripMenuItem = DirectCast(tmp, ToolStripMenuItem)
                If Not tsm.AccessibleDescription Is Nothing Then If tsm.AccessibleDescription.Length > 0 Then tsm.Text = Nosa(tsm.AccessibleDescription)
            End If
        Next

        chType.Text = Nosa("type")
        chTime.Text = Nosa("time2")
        chRepeat.Text = Nosa("repeat")
        chTemp.Text = Nosa("temp")
        chSTime.Text = Nosa("sche")

        ' The menu is rebuilt on every call, which also drops any earlier check mark. A "-" text
        ' is added as a separator, and the last item is translated.
        With tsddbLang
            .DropDownItems.Clear()
            .DropDownItems.Add(DE)
            .DropDownItems.Add(EN)
            .DropDownItems.Add(ES)
            .DropDownItems.Add(FR)
            .DropDownItems.Add(PT_BR)
            .DropDownItems.Add(TR)
            .DropDownItems.Add(SC)
            .DropDownItems.Add(TC)
            .DropDownItems.Add(JA)
            .DropDownItems.Add(KO)
            .DropDownItems.Add("-")
            .DropDownItems.Add(Nosa("free_key"))
        End With
        For Each tmp As Object In tsddbLang.DropDownItems
            If TypeOf tmp Is ToolStripMenuItem Then
                Dim tsm As ToolStripMenuItem = DirectCast(tmp, ToolStripMenuItem)
                ' Each empty branch is a match between the language setting and an item's text.
                ' Any other item reaches Continue For, and the first match is checked.
                If My.Settings.lang = "de" AndAlso tsm.Text = DE Then
                ElseIf My.Settings.lang = "es" AndAlso tsm.Text = ES Then
                ElseIf My.Settings.lang = "en" AndAlso tsm.Text = EN Then
                ElseIf My.Settings.lang = "fr" AndAlso tsm.Text = FR Then
                ElseIf My.Settings.lang = "tr" AndAlso tsm.Text = TR Then
                ElseIf My.Settings.lang = "pt_br" AndAlso tsm.Text = PT_BR Then
                ElseIf My.Settings.lang = "sc" AndAlso tsm.Text = SC Then
                ElseIf My.Settings.lang = "ja" AndAlso tsm.Text = JA Then
                ElseIf My.Settings.lang = "ko" AndAlso tsm.Text = KO Then
                ElseIf My.Settings.lang = "tc" AndAlso tsm.Text = TC Then
                Else
                    Continue For
                End If
                tsm.Checked = True
                m = True
                Exit For
            End If
        Next
        ' If no item matches the setting, the item whose text equals EN is checked. The setting
        ' itself is left as it was.
        If m = False Then
            For Each tmp As Object In tsddbLang.DropDownItems
                If TypeOf tmp Is ToolStripMenuItem Then
                    Dim tsm As ToolStripMenuItem = DirectCast(tmp, ToolStripMenuItem)
                    If tsm.Text = EN Then
                        tsm.Checked = True
                        Exit For
                    End If
                End If
            Next
        End If
        ' Reloaded because which personalized template is listed depends on the language setting.
        LoadTemps()
        ' As in tlvTemps_SelectedIndexChanged, the load's control changes do not count as edits.
        If tlvSche.Items.Count > 0 AndAlso tlvTemps.SelectedItems.Count > 0 Then LoadTemplate(tPath & tlvTemps.SelectedItems(0).Text & ".amsse") : templateChanged = False
    End Sub
#End Region

#Region "Lang Change"
    Private Sub tsddbLang_DropDownItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbLang.DropDownItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        tsddbLang.HideDropDown()
        Dim oldLang As String = My.Settings.lang
        ' The item text is matched against the same constants LoadLangText adds. The free_key item
        ' is matched in the language still loaded, and a separator click matches nothing.
        Select Case e.ClickedItem.Text
            Case DE : My.Settings.lang = "de"
            Case ES : My.Settings.lang = "es"
            Case EN : My.Settings.lang = "en"
            Case FR : My.Settings.lang = "fr"
            Case TR : My.Settings.lang = "tr"
            Case PT_BR : My.Settings.lang = "pt_br"
            Case SC : My.Settings.lang = "sc"
            Case TC : My.Settings.lang = "tc"
            Case JA : My.Settings.lang = "ja"
            Case KO : My.Settings.lang = "ko"
            Case Nosa("free_key")
                ' Opens a web page through explorer; the language setting is left unchanged, so
                ' nothing is reloaded below.
                Shell("explorer ""http://www.vendor.example/translate.htm""", AppWinStyle.NormalFocus)
        End Select
        ' Saved on every click, even when the setting did not change.
        My.Settings.Save()
        ' Picking the language already in use reloads nothing.
        If oldLang <> My.Settings.lang Then
            ' A message with no template file yet keeps the unsaved caption, in the new language.
            Dim unsaved As Boolean = Me.Text = EFN & " - " & Nosa("unsaved_t")
            ' The file is named after the setting, so "pt_br" loads langs\pt_br.xml under
            ' startPath. xeL must point at its LANG_TEXT element before LoadLangText fetches any
            ' text.
            xdL.Load(startPath & "\langs\" & My.Settings.lang & ".xml")
            xeL = xdL("LANG_TEXT")
            If unsaved Then Me.Text = EFN & " - " & Nosa("unsaved_t")
            LoadLangText()
        End If
    End Sub
#End Region

End Class
