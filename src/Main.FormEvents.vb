' Runs the main window's lifecycle and its interface events. Load fills image lists, gives the
' editor a blank HTML page, fills fonts, mail accounts and prompts, sets the layout, creates a new
' template and lists templates, then loads the queue on a background thread. Closing asks to save
' unless Declarer.upgradeExit is set, then runs t_Tick once more. The body is edited either as
' plain text in tbBody or in tcR's design, source and preview tabs, whose contents are
' synchronised through Declarer.lastTab. Nearly every handler skips errors with On Error Resume
' Next unless startPath ends in "Debug", so failures only surface in a debug build.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Windows.Forms.ToolStripButton
Imports System.Xml.Serialization
Imports System.Threading

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Starting Operations "

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Like "*Debug" matches any path ending in "Debug"; every other path makes each failing
        ' statement below be skipped silently.
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' A True result from AskSave cancels the close and returns before t_Tick, so the window
        ' stays open.
        If Not Declarer.upgradeExit Then If SelfService.AskSave() Then e.Cancel = True : Exit Sub
        ' t_Tick is called directly with a fresh EventArgs, so its work runs once more before the
        ' form goes away.
        t_Tick(Me, New System.EventArgs())
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        LoadLangText()
        ' The order of Add sets the image indexes: edit is 0, source 1, view 2.
        ilTabs.Images.Clear()
        ilTabs.Images.Add(My.Resources.edit16)
        ilTabs.Images.Add(My.Resources.source16)
        ilTabs.Images.Add(My.Resources.view16)
        ilAtts.Images.Clear()
        ilAtts.Images.Add(My.Resources.folder16)
        ' Loading DocumentText completes later; wbDesign_DocumentCompleted then makes this page
        ' editable.
        wbDesign.DocumentText = "<html><body></body></html>"
        wbDesign.Document.Encoding = "utf-8"
        DataService.LoadSMTPsMain()
        LoadFonts()
        DataService.LoadPrompts()
        InitInter()
        CreateTemplate()
        LoadTemps()
        ' The queue loads on its own thread, so Load returns without waiting for it. The thread
        ' is a background one, so its 16-second sleep does not keep the closed program running.
        Dim t As New Thread(AddressOf LoadQueue) With {.IsBackground = True}
        t.Start()
        ' Processes pending window messages, such as the start of the blank page load, before Load
        ' returns.
        Application.DoEvents()
    End Sub

#End Region

#Region " Associated Subs And Functions "

    ''' <summary>
    ''' Fixed splitter positions in pixels; the layout is not read from any saved setting here.
    ''' </summary>
    Private Sub InitInter()
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        scMain.SplitterDistance = 340
        scRight.SplitterDistance = 330
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so each branch assigns Visible from
    ''' b.Checked and the same panels flip back when the other option is chosen.
    ''' </summary>
    Private Sub rbFile_CheckedChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rbFile.CheckedChanged, rbFileCC.CheckedChanged, rbFileBCC.CheckedChanged, rbActual.CheckedChanged
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' Skipped while the form is hidden, so option values set before it is shown leave the
        ' panels as they are.
        If Not Visible Then Exit Sub
        Dim b As RadioButton = CType(sender, RadioButton)
        ' File mode shows the file buttons and file label and hides the manual-entry buttons, help
        ' button and address box; manual mode does the reverse. CC and BCC repeat this with their
        ' own controls.
        If b Is rbFile Then
            pUseFileButtons.Visible = b.Checked
            pInputRecButtons.Visible = Not b.Checked
            lRecFileTo.Visible = b.Checked
            bHelpTo.Visible = Not b.Checked
            tbTo.Visible = Not b.Checked
        ElseIf b Is rbFileCC Then
            pUseFileButtonsCC.Visible = b.Checked
            pInputRecButtonsCC.Visible = Not b.Checked
            lRecFileCC.Visible = b.Checked
            bHelpCC.Visible = Not b.Checked
            tbCC.Visible = Not b.Checked
        ElseIf b Is rbFileBCC Then
            pUseFileButtonsBCC.Visible = b.Checked
            pInputRecButtonsBCC.Visible = Not b.Checked
            lRecFileBCC.Visible = b.Checked
            bHelpBCC.Visible = Not b.Checked
            tbBCC.Visible = Not b.Checked
        ElseIf b Is rbActual Then
            ' Raised when rbActual changes, but the pickers follow rbCustom; whenever they become
            ' enabled they are reset to the current date and time.
            dtpD.Enabled = rbCustom.Checked
            dtpT.Enabled = rbCustom.Checked
            If dtpD.Enabled Then dtpD.Value = Now
            If dtpT.Enabled Then dtpT.Value = Now
        End If
    End Sub

    ''' <summary>
    ''' Adds each installed family name in the order the collection returns it; nothing clears
    ''' cbFontName first.
    ''' </summary>
    Private Sub LoadFonts()
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        Dim ifcFonts As New System.Drawing.Text.InstalledFontCollection
        For Each family As FontFamily In ifcFonts.Families
            cbFontName.Items.Add(family.Name)
        Next
    End Sub

    ''' <summary>
    ''' _doNothing absorbs the one CheckedChanged event raised when this handler itself switches
    ''' back to rbRich.
    ''' </summary>
    Private Sub rbPlain_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPlain.CheckedChanged
        ' Errors are skipped here even in a debug build, since this line has no path check.
        On Error Resume Next
        If _doNothing Then _doNothing = False : Exit Sub
        If rbPlain.Checked And _R2PPrompt Then
            Dim dr As MsgBoxResult = MsgBox(SelfService.Nosa("lose_format"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If Not dr = MsgBoxResult.Yes Then
                _doNothing = True
                rbRich.Checked = True : Exit Sub
            End If
        End If
        tbBody.Visible = rbPlain.Checked
        tcR.Visible = Not rbPlain.Checked
        pHTMLToolbar.Visible = Not rbPlain.Checked
        ' Both directions mark the template as changed.
        Declarer.templateChanged = True
        pHTMLToolbar.BringToFront()
        If rbRich.Checked Then
            tcR.SelectedIndex = 0
            ' The plain text goes in as InnerText, so any markup characters in it show as literal
            ' text. All of it is then selected so the chosen font name and size apply to the whole
            ' body.
            wbDesign.Document.Body.InnerText = tbBody.Text
            wbDesign.Select()
            wbDesign.Document.ExecCommand("SelectAll", False, VariantType.Null)
            wbDesign.Document.ExecCommand("FontName", False, cbFontName.Text)
            Dim fontSize As String = String.Empty
            ' Maps point sizes to the HTML font sizes 1 to 7, for example "12" gives "3". Any
            ' other text leaves fontSize empty.
            Select Case cbFontSize.Text
                Case "8"
                    fontSize = "1"
                Case "10"
                    fontSize = "2"
                Case "12"
                    fontSize = "3"
                Case "14"
                    fontSize = "4"
                Case "18"
                    fontSize = "5"
                Case "24"
                    fontSize = "6"
                Case "36"
                    fontSize = "7"
            End Select
            wbDesign.Document.ExecCommand("FontSize", False, fontSize)
            LayoutInterface()
        Else
            ' Only the text content comes back, so rich formatting is dropped when switching to
            ' plain.
            If Not wbDesign.Document Is Nothing Then tbBody.Text = wbDesign.Document.Body.InnerText
        End If
    End Sub

    ''' <summary>
    ''' Runs after every load of wbDesign. It locks navigation so clicks in the editor cannot leave
    ''' the page, writes the loaded text back into the document and turns designMode on so the page
    ''' can be edited. The design tab turns AllowNavigation back on before each new load.
    ''' </summary>
    Private Sub wbDesign_DocumentCompleted( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbDesign.DocumentCompleted
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        wbDesign.AllowNavigation = False
        wbDesign.Document.Write(wbDesign.DocumentText)
        wbDesign.Document.DomDocument.designMode = "on"
    End Sub

    Private Sub tcR_Deselected( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tcR.Deselected
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' Records the tab being left; the tcR branch of All_SelectedIndexChanged reads it as the
        ' source of the most recent content.
        Declarer.lastTab = e.TabPageIndex
    End Sub

    Private Sub tlvAtts_DoubleClick(sender As Object, e As System.EventArgs) Handles tlvAtts.DoubleClick
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' Waits 600 ms on the UI thread before running the same action as bRun, and only when an
        ' attachment is selected.
        If tlvAtts.SelectedItems.Count > 0 Then Thread.Sleep(600) : Buttons_Click(bRun, New System.EventArgs())
    End Sub

    Public Sub All_SelectedIndexChanged( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cbFontSize.SelectedIndexChanged, cbFontName.SelectedIndexChanged, tcR.SelectedIndexChanged
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' Dispatches on the control's Name, so renaming any of the three controls silently
        ' disables its branch.
        Select Case CType(sender, Control).Name
            Case "cbFontName"
                wbDesign.Document.ExecCommand("FontName", False, cbFontName.Text)
            Case "cbFontSize"
                ' Same point-size to HTML-size mapping as in rbPlain_CheckedChanged; an unlisted
                ' size sends an empty value.
                Dim fontSize As String = String.Empty
                Select Case cbFontSize.Text
                    Case "8"
                        fontSize = "1"
                    Case "10"
                        fontSize = "2"
                    Case "12"
                        fontSize = "3"
                    Case "14"
                        fontSize = "4"
                    Case "18"
                        fontSize = "5"
                    Case "24"
                        fontSize = "6"
                    Case "36"
                        fontSize = "7"
                End Select
                wbDesign.Document.ExecCommand("FontSize", False, fontSize)
            Case "tcR"
                ' The formatting toolbar appears only on the design tab and only in rich mode.
                pHTMLToolbar.Visible = tcR.SelectedIndex = 0 AndAlso rbRich.Checked
                pHTMLToolbar.BringToFront()
                ' Each tab copies from the tab just left. For example, going from source (lastTab
                ' 1) to design loads tbSource.Text into wbDesign, while arriving from preview
                ' copies wbPreview instead.
                Select Case tcR.SelectedIndex
                    Case 0
                        ' Navigation must be allowed again for the new DocumentText to load;
                        ' DocumentCompleted turns it off afterwards.
                        wbDesign.AllowNavigation = True
                        wbDesign.Document.OpenNew(True)
                        If Declarer.lastTab = 1 Then wbDesign.DocumentText = tbSource.Text Else wbDesign.DocumentText = wbPreview.DocumentText
                    Case 1
                        If Declarer.lastTab = 0 Then tbSource.Text = wbDesign.DocumentText Else tbSource.Text = wbPreview.DocumentText
                    Case 2
                        If Declarer.lastTab = 0 Then wbPreview.DocumentText = wbDesign.DocumentText Else wbPreview.DocumentText = tbSource.Text
                End Select
                ' The Insert and Edit menus only work in the design tab.
                tsddbInsert.Enabled = tcR.SelectedIndex = 0
                tsddbEdit.Enabled = tsddbInsert.Enabled
        End Select
    End Sub

    Private Sub tbRecs_KeyDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo.KeyDown, tbCC.KeyDown, tbBCC.KeyDown
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' Keys act only while the suggestion list is visible and has items.
        With lbFilter
            If Not .Visible Then Exit Sub
            If .Items.Count < 1 Then Exit Sub
            Select Case e.KeyCode
                Case Keys.Up
                    ' Up at the first item wraps to the last item, and Down at the last item wraps
                    ' to the first.
                    If .SelectedIndex = 0 Then
                        .SelectedIndex = .Items.Count - 1
                    Else
                        .SelectedIndex = .SelectedIndex - 1
                    End If
                Case Keys.Down
                    If .SelectedIndex = .Items.Count - 1 Then
                        .SelectedIndex = 0
                    Else
                        .SelectedIndex = .SelectedIndex + 1
                    End If
                Case Keys.Escape
                    .Visible = False
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Pressing Enter while the suggestion list is showing replaces the word being typed with the
    ''' selected suggestion.
    ''' </summary>
    Private Sub Recs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTo.KeyPress, tbCC.KeyPress, tbBCC.KeyPress
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        If Not lbFilter.Visible Then Exit Sub
        If lbFilter.Items.Count < 1 Then Exit Sub
        Dim t As TextBox = CType(sender, TextBox)
        If e.KeyChar = Chr(13) Then
            Dim s As String = String.Empty
            Dim cPos1 As Integer = 0
            Dim cPos2 As Integer = 0
            Dim cPos3 As Integer = 0
            Dim hPos As Integer = 0
            Dim userInput As String = String.Empty
            Dim newItem As String = String.Empty
            s = t.Text.Substring(0, t.SelectionStart)
            cPos1 = s.LastIndexOf(" ")
            cPos2 = s.LastIndexOf(",")
            cPos3 = s.LastIndexOf(vbCrLf)
            hPos = cPos1 + 1
            If cPos2 > -1 Then If hPos < cPos2 + 1 Then hPos = cPos2 + 1
            ' CRLF is two characters, so the word starts two positions after it.
            If cPos3 > -1 Then If hPos < cPos3 + 2 Then hPos = cPos3 + 2
            userInput = GetUserInput(t)
            newItem = lbFilter.Text
            ' With no typed fragment, the suggestion is inserted at the caret. Otherwise the text
            ' up to hPos is kept and Replace, whose start is 1-based, returns the rest with the
            ' first match of the fragment swapped. Together they rebuild the whole text.
            If userInput.Length < 1 Then t.SelectedText = newItem Else t.Text = t.Text.Substring(0, hPos) & Replace(t.Text, userInput, newItem, hPos + 1, 1)
            t.SelectionStart = hPos + newItem.Length
            lbFilter.Visible = False
            ' Replaces the Enter with a null character instead of a line break.
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub Hide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ts.Click, tsc.Click, pBody.Click, lSubject.Click, pHTMLToolbar.Click, _
        cbFontSize.Click, cbFontName.Click, tcR.Click, wbDesign.GotFocus, tbSource.GotFocus, _
        wbPreview.GotFocus, tbBody.GotFocus, cbAcc.Click, pHeader.Click, lCC.Click, pCCType.Click, _
        rbRecsCC.Click, rbFileCC.Click, tbCC.GotFocus, pInputRecButtonsCC.Click, pUseFileButtonsCC.Click, _
        lRecFileCC.Click, pBCCType.Click, rbRecsBCC.Click, rbFileBCC.Click, tbBCC.GotFocus, _
        pInputRecButtonsBCC.Click, pUseFileButtonsBCC.Click, lRecFileBCC.Click, lBCC.Click, lDT.Click, _
        dtpT.GotFocus, dtpD.GotFocus, rbCustom.Click, rbActual.Click, cbOBO.Click, cbRRR.Click, lTo.Click, pToType.Click, _
        rbRecs.Click, rbFile.Click, tbTo.GotFocus, pInputRecButtons.Click, pUseFileButtons.Click, lRecFileTo.Click
        ' Any click or focus on these controls closes the colour panel and the suggestion list.
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        pColor.Visible = False
        lbFilter.Visible = False
        Dim b As Control = CType(sender, Control)
        ' Toggling either check box counts as a template change.
        If b Is cbRRR OrElse b Is cbOBO Then Declarer.templateChanged = True
        ' Choosing manual recipients moves focus to the matching address box.
        If b Is rbRecs Then tbTo.Select()
        If b Is rbRecsCC Then tbCC.Select()
        If b Is rbRecsBCC Then tbBCC.Select()
    End Sub

    Private Sub tlvTemps_KeyDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles tlvAtts.KeyDown, tlvTemps.KeyDown, tlvSche.KeyDown, tlvQueue.KeyDown
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' Keyboard shortcuts per list: Delete removes, Return runs an attachment, and F2 renames a
        ' template. Each one calls Buttons_Click with the matching button as sender.
        Select Case CType(sender, Control).Name
            Case "tlvAtts"
                Select Case e.KeyCode
                    Case Keys.Delete
                        Buttons_Click(bDel, New System.EventArgs())
                    Case Keys.Return
                        Buttons_Click(bRun, New System.EventArgs())
                End Select
            Case "tlvTemps"
                Select Case e.KeyCode
                    Case Keys.Delete
                        Buttons_Click(bRemove, New System.EventArgs())
                    Case Keys.F2
                        Buttons_Click(bRename, New System.EventArgs())
                End Select
            Case "tlvSche"
                If e.KeyCode = Keys.Delete Then Buttons_Click(bDelS, New System.EventArgs())
            Case "tlvQueue"
                If e.KeyCode = Keys.Delete Then Buttons_Click(bDelQ, New System.EventArgs())
        End Select
    End Sub

    Private Sub tlvAtts_MouseDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles tlvAtts.MouseDown
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        pColor.Visible = False
        lbFilter.Visible = False
    End Sub

    Private Sub bViewAccs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bViewAccs.Click
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        ' Tag is set to 0 before Options opens, the same as the tsbOpt toolbar item.
        Tag = 0
        Options.ShowDialog()
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name after closing both popups.
    ''' </summary>
    Private Sub ToolbarClicked(ByRef tsi As ToolStripItem)
        If Not (Declarer.startPath Like "*Debug") Then On Error Resume Next
        pColor.Visible = False
        lbFilter.Visible = False
        Select Case tsi.Name
            Case "tsbNew"
                ' A True result from AskSave stops the new template from being created.
                If SelfService.AskSave Then Exit Sub
                CreateTemplate()
            Case "tsbSend"
                ' Saves first unless the window title equals EFN followed by " - " and the
                ' "unsaved_t" text. A failed save aborts the send.
                If Not Text = EFN & " - " & SelfService.Nosa("unsaved_t") Then
                    If Not DataService.SaveTemplate(False) Then Exit Sub
                End If
                ' Mail is sent only when Declarer.doneJobs is set; otherwise the "get_date"
                ' message is shown.
                If Declarer.doneJobs Then
                    SelfService.SendMail()
                Else
                    MsgBox(SelfService.Nosa("get_date"), MsgBoxStyle.Information)
                End If
            Case "tsbFind"
                ' In rich mode the design tab is focused and DoEvents lets the focus take effect
                ' before Ctrl+F is sent to it.
                If rbRich.Checked Then
                    tcR.SelectedIndex = 0
                    wbDesign.Select()
                    Application.DoEvents()
                    SendKeys.Send("^f")
                Else
                    Dim s As String = String.Empty
                    ' The search term is the selected text, or a prompted value if nothing is
                    ' selected, trimmed; an empty term stops the search.
                    If tbBody.SelectedText.Length < 1 Then s = InputBox(SelfService.Nosa("find_what")).Trim Else s = tbBody.SelectedText.Trim
                    If s.Length < 1 Then Exit Sub
                    Dim iPos As Integer = -1
                    ' If the selection already is the term, the search starts after it. InStr is
                    ' 1-based, so subtracting 1 gives a 0-based index. For "ab ab" with the first
                    ' "ab" selected, InStr(3, ...) returns 4, so iPos is 3.
                    If tbBody.SelectedText = s Then
                        iPos = InStr(tbBody.SelectionStart + tbBody.SelectionLength + 1, tbBody.Text, s) - 1
                    Else
                        iPos = InStr(tbBody.Text, s) - 1
                    End If
                    ' When nothing is found, InStr returns 0, iPos is -1 and the selection stays
                    ' put; the search does not wrap to the top.
                    If iPos > -1 Then
                        tbBody.SelectionStart = iPos
                        tbBody.SelectionLength = s.Length
                        tbBody.Select()
                    End If
                End If
            Case "tsbMacros"
                MacrosManager.ShowDialog()
            Case "tsbPrompts"
                PromptsManager.ShowDialog()
            Case "tsbBR"
                BackupRestore.ShowDialog()
            Case "tsbOpt"
                Tag = 0
                Options.ShowDialog()
            Case "tsbSteps"
                ' Opens the help page through explorer, with the address wrapped in Chr(34)
                ' quotes.
                Shell("explorer " & Chr(34) & "http://www.bulk-post.example/help/overview/operational-flowchart.htm" & Chr(34), AppWinStyle.NormalFocus)
        End Select
    End Sub

#End Region

End Class
