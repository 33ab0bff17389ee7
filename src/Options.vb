' Builds and runs the settings form, which has four pages: mail servers, proxies, signatures and
' general preferences. Me_Load translates the captions, fills the lists and controls from
' My.Settings, and opens the page chosen by Main.Tag. Each page change calls
' tc_SelectedIndexChanged, which lays out the controls and resizes the form. Button presses,
' shortcut keys and double-clicks all go through Buttons_Click, which picks its action by the
' sender's control Name. The server and proxy editors are opened with their mode left in Me.Tag.
' Each handler runs under On Error Resume Next unless startPath ends in "Debug", so outside that
' build a failing step is skipped and the next one runs.
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Xml
Imports TSSFL.Net.Mail
Imports TSSFL.UIControl
Imports TSSFL.Utility

Public Class Options

    Private Sub ShowHelp()
        ' Opens the options help page by passing its address to explorer through Shell, with focus
        ' given to the new window.
        If Not startPath Like "*Debug" Then On Error Resume Next
        Shell("explorer ""http://www.help-site.example/help/manual/options.htm""", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' The caption help button and F1 both lead to the same help page.
    ''' </summary>
    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Captions are translated first, so the widths used by the layout code later in this
        ' method already fit the translated text.
        LoadLangText()

        ' The image list is cleared and refilled in a fixed order, so the images keep their index
        ' positions every time the form loads.
        ilTabs.Images.Clear()
        ilTabs.Images.Add(My.Resources.proxy)
        ilTabs.Images.Add(My.Resources.smtp)
        ilTabs.Images.Add(My.Resources.sign)
        ilTabs.Images.Add(My.Resources.preferences)

        ' The lists and controls are filled before LoadSettings, so the saved font name and size
        ' can match the entries LoadFonts has just added.
        LoadSMTPs()
        LoadProxies()
        ' The list gets its handle first: Mono raises ItemSelectionChanged for the signature
        ' LoadSigns selects, which shows its text, only on a list that has one.
        Dim h As IntPtr = lvSigns.Handle
        LoadSigns()
        LoadMacrosMenu("Opt")
        LoadFonts()
        LoadSettings()

        ' Main.Tag holds the index of the page to open. The layout handler is then called
        ' directly, so the layout also runs when setting the index raised no change event.
        tc.SelectedIndex = CShort(Main.Tag)
        tc_SelectedIndexChanged(tc, New EventArgs)

    End Sub

    ''' <summary>
    ''' Lays out the selected page by chaining controls left to right, each 9 px after the one
    ''' before it, then sizes tc and the form around the result. For example, with bSAAdd at Left
    ''' 300 and Width 75, page 0 gives tc.Width = 300 + 75 + 9 + 8 = 392.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
    tc.SelectedIndexChanged

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The Test button applies only to the server page (0) and the proxy page (1).
        bTest.Visible = tc.SelectedIndex < 2

        ' Sort out positions.

        Select Case tc.SelectedIndex
            Case 0
                tc.Width = bSAAdd.Left + bSAAdd.Width + 9 + 8
            Case 1
                tc.Width = bPSAdd.Left + bPSAdd.Width + 9 + 8
            Case 2
                ' The file radio button and its path box follow the text radio button. The path
                ' box stretches to end 10 px before the open button.
                rbFile.Left = rbText.Left + rbText.Width + 9
                tbFile.Left = rbFile.Left + rbFile.Width + 9
                tbFile.Width = bSOpen.Left - 1 - 9 - tbFile.Left

                tc.Width = tbSign.Left + tbSign.Width + 9 + 8
            Case 3
                ' On the preferences page each row is built left to right from its label. The
                ' widest right edge of all rows then sets a shared width.
                rbMax.Left = lStart.Left + lStart.Width + 9
                rbTray.Left = rbMax.Left + rbMax.Width + 9

                rbPlain.Left = lType.Left + lType.Width + 9
                rbRich.Left = rbPlain.Left + rbPlain.Width + 9

                cbFontName.Left = lName.Left + lName.Width + 9
                lSize.Left = cbFontName.Left + cbFontName.Width + 9
                cbSize.Left = lSize.Left + lSize.Width + 9

                tbGetCopy.Left = cbGetCopy.Left + cbGetCopy.Width + 9
                nudThreads.Left = lThreads.Left + lThreads.Width + 9
                nudSendInterval.Left = lSendInterval.Left + lSendInterval.Width + 9

                lReInter.Left = lRepeat.Left + lRepeat.Width + 9
                nudReInter.Left = lReInter.Left + lReInter.Width + 9
                lTimes.Left = nudReInter.Left + nudReInter.Width + 9
                nudTimes.Left = lTimes.Left + lTimes.Width + 9

                lResendInter.Left = lResend.Left + lResend.Width + 9
                nudFailedInter.Left = lResendInter.Left + lResendInter.Width + 9
                lFailedTimes.Left = nudFailedInter.Left + nudFailedInter.Width + 9
                nudFailedTimes.Left = lFailedTimes.Left + lFailedTimes.Width + 9

                Dim maxRight As Integer = rbTray.Left + rbTray.Width
                ' cbSize goes back to the width stored in its Tag before it is measured. Without
                ' this, a width stretched on an earlier visit would keep raising maxRight.
                cbSize.Width = CInt(cbSize.Tag)

                If (rbRich.Left + rbRich.Width) > maxRight Then
                    maxRight = rbRich.Left + rbRich.Width
                End If

                If (cbSize.Left + cbSize.Width) > maxRight Then
                    maxRight = cbSize.Left + cbSize.Width
                End If

                If (nudThreads.Left + nudThreads.Width) > maxRight Then
                    maxRight = nudThreads.Left + nudThreads.Width
                End If

                If (nudSendInterval.Left + nudSendInterval.Width) > maxRight Then
                    maxRight = nudSendInterval.Left + nudSendInterval.Width
                End If

                If (nudTimes.Left + nudTimes.Width) > maxRight Then
                    maxRight = nudTimes.Left + nudTimes.Width
                End If

                If (nudFailedTimes.Left + nudFailedTimes.Width) > maxRight Then
                    maxRight = nudFailedTimes.Left + nudFailedTimes.Width
                End If

                If (cbEmpty.Left + cbEmpty.Width) > maxRight Then
                    maxRight = cbEmpty.Left + cbEmpty.Width
                End If

                If (cbExamples.Left + cbExamples.Width) > maxRight Then
                    maxRight = cbExamples.Left + cbExamples.Width
                End If

                ' The copy address box, the font preview and the size box are stretched to end at
                ' maxRight. For example, with maxRight 400 the group boxes become 400 + 9 + 1 =
                ' 410 wide.
                tbGetCopy.Width = maxRight - tbGetCopy.Left
                lPreview.Width = maxRight - lPreview.Left
                If maxRight > cbSize.Left + cbSize.Width Then cbSize.Width = maxRight - cbSize.Left

                gbContent.Width = maxRight + 9 + 1
                gbSend.Width = gbContent.Width
                gbOther.Width = gbContent.Width
                tc.Width = gbContent.Left + gbContent.Width + 9 + 8
        End Select

        ' On pages 0 to 2 the height comes from the bottom of lvSMTPs. On page 3 it comes from the
        ' bottom of gbOther.
        If tc.SelectedIndex < 3 Then
            tc.Height = tc.ItemSize.Height + lvSMTPs.Top + lvSMTPs.Height + 9 + 8
        Else
            tc.Height = tc.ItemSize.Height + gbOther.Top + gbOther.Height + 9 + 8
        End If

        ' The bottom buttons are right-aligned to the right edge of tc and placed right to left, 9
        ' px apart: Close, Restore, Save, Test.
        bClose.Left = tc.Left + tc.Width - bClose.Width
        bRestore.Left = bClose.Left - 9 - bRestore.Width
        bSave.Left = bRestore.Left - 9 - bSave.Width
        bTest.Left = bSave.Left - 9 - bTest.Width

        bClose.Top = tc.Top + tc.Height + 9
        bRestore.Top = bClose.Top
        bSave.Top = bClose.Top
        bTest.Top = bClose.Top

        ' The client area ends 9 px past the Close button on both axes, so the form shrinks or
        ' grows to fit the page.
        Me.ClientSize = New Size(bClose.Left + bClose.Width + 9, bClose.Top + bClose.Height + 9)
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Each click on a column flips the sort order. A list that is not yet sorted becomes ascending
    ''' on the first click. Assigning a new comparer for that column and order makes the list
    ''' re-sort.
    ''' </summary>
    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles _
    lvSMTPs.ColumnClick, lvProxies.ColumnClick

        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim lv As ListView = CType(sender, ListView)

        If lv.Sorting = SortOrder.Ascending Then
            lv.Sorting = SortOrder.Descending
        Else
            lv.Sorting = SortOrder.Ascending
        End If

        lv.ListViewItemSorter = New ListViewItemComparer(e.Column, lv.Sorting)

    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
    bSAAdd.Click, bSAEdit.Click, bSACopy.Click, bSADel.Click, bSADefault.Click, _
    bPSAdd.Click, bPSEdit.Click, bPSCopy.Click, bPSDel.Click, bPSDefault.Click, _
    bSOpen.Click, bSView.Click, bSDefault.Click, bSDel.Click, bSRename.Click, _
    bSAdd.Click, bSMacro.Click, bTest.Click, bSave.Click, bRestore.Click

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Dispatch is by the sender's Name. Shortcut keys and double-clicks pass a button as the
        ' sender to reuse the matching case here.
        Select Case CType(sender, Control).Name
            Case "bSAAdd"
                cmsSA.Show(bSAAdd, 0, bSAAdd.Height)

            Case "bSAEdit"
                EditOrCopySMTP("E")

            Case "bSACopy"
                EditOrCopySMTP("C")

            Case "bSADel"
                DelSMTPs()

            Case "bSADefault"
                ' The bold item marks the default server. Nothing happens when no item is selected
                ' or the selected one is already the default.
                With lvSMTPs
                    If .SelectedItems.Count < 1 OrElse .SelectedItems(0).Font.Bold Then _
                    Exit Sub

                    For Each item As ListViewItem In .Items
                        item.Font = .Font
                    Next item

                    .SelectedItems(0).Font = New Font(.SelectedItems(0).Font, _
                    .SelectedItems(0).Font.Style Or FontStyle.Bold)

                    ' The third column of the server row is saved as defSMTP. It is the same value
                    ' bTest passes to TestSMTP and that CheckSettings compares with the copy
                    ' address.
                    My.Settings.defSMTP = .SelectedItems(0).SubItems(2).Text
                    My.Settings.Save()
                End With

            Case "bPSAdd"
                ' "A" in Me.Tag marks an add. New servers instead get "AN", "AG" or "AH" from the
                ' cmsSA menu.
                Me.Tag = "A"
                ProxyEditor.ShowDialog()

            Case "bPSEdit"
                EditOrCopyProxy("E")

            Case "bPSCopy"
                EditOrCopyProxy("C")

            Case "bPSDel"
                DelProxies()

            Case "bPSDefault"
                With lvProxies
                    If .SelectedItems.Count < 1 OrElse .SelectedItems(0).Font.Bold Then _
                    Exit Sub

                    For Each item As ListViewItem In .Items
                        item.Font = .Font
                    Next item

                    .SelectedItems(0).Font = New Font(.SelectedItems(0).Font, _
                    .SelectedItems(0).Font.Style Or FontStyle.Bold)

                    ' The default proxy is saved as its three columns joined by tabs. bTest passes
                    ' this string to TestSMTP when the proxy box is checked.
                    My.Settings.defProxy = .SelectedItems(0).Text & vbTab & _
                    .SelectedItems(0).SubItems(1).Text & vbTab & _
                    .SelectedItems(0).SubItems(2).Text
                    My.Settings.Save()
                End With

            Case "bSMacro"
                ' Macros can be inserted only when the signature controls are enabled and the
                ' signature is set as text rather than a file.
                If rbText.Enabled = True Then
                    If rbText.Checked = True Then
                        cmsMacros.Show(bSMacro, 0, bSMacro.Height)
                    Else
                        MsgBox(Nosa("sign_to_text"), MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox(Nosa("need_sign"), MsgBoxStyle.Information)
                End If

            Case "bSAdd"
                ' A new signature is refused while the current one has empty content (see
                ' CheckSign).
                If CheckSign() = False Then _
                Exit Sub

                Dim sign As String = String.Empty

repeat:
                Do
                    ' An empty answer, which is also what a cancelled InputBox returns, ends the
                    ' command. A name containing a double quote also ends it.
                    sign = InputBox(Nosa("input_sign"), , Nosa("my_sign")).Trim
                    If sign.Length < 1 Then GoTo exit_sub

                    If sign.Contains(Chr(34)) Then
                        MsgBox(Nosa("sign_quote"), MsgBoxStyle.Information)
                        GoTo exit_sub
                    End If

                    ' Names are compared without regard to case. A duplicate jumps back to the
                    ' label before the loop and prompts again.
                    For Each item As ListViewItem In lvSigns.Items
                        If item.Text.ToLower = sign.ToLower Then
                            MsgBox(Nosa("sign_exist"), MsgBoxStyle.Information)
                            GoTo repeat
                        End If
                    Next

                    Exit Do
                Loop

                SaveNewSign(sign)
                LoadSignsMain()

            Case "bSRename"
                ' With no selection, the first signature is selected, so the SelectedItems(0)
                ' calls below always have an item.
                If lvSigns.Items.Count < 1 Then
                    MsgBox(Nosa("no_sign_rn"), MsgBoxStyle.Information)
                    Exit Sub
                Else
                    Dim item As ListViewItem

                    If lvSigns.SelectedItems.Count > 0 Then
                        item = lvSigns.SelectedItems(0)
                    Else
                        item = lvSigns.Items(0)
                    End If

                    item.Selected = True
                End If

                Dim sign As String = String.Empty

repeat2:
                Do
                    sign = InputBox(Nosa("input_sign"), , lvSigns.SelectedItems(0).Text).Trim
                    ' Leaving the name empty or unchanged ends the command. Because the check
                    ' ignores case, a rename that only changes letter case is treated as
                    ' unchanged.
                    If sign.Length < 1 OrElse sign.ToLower = lvSigns.SelectedItems(0).Text.ToLower _
                    Then GoTo exit_sub

                    ' Unlike the add command, a quote or a duplicate name here prompts again
                    ' instead of ending.
                    If sign.Contains(Chr(34)) Then
                        MsgBox(Nosa("sign_quote"), MsgBoxStyle.Information)
                        GoTo repeat2
                    End If

                    For Each item As ListViewItem In lvSigns.Items
                        If item.Text.ToLower = sign.ToLower Then
                            MsgBox(Nosa("sign_exist"), MsgBoxStyle.Information)
                            GoTo repeat2
                        End If
                    Next

                    Exit Do
                Loop

                ' The stored signature is updated under its old name before the list text changes,
                ' since the old name is what UpdateSign looks it up by.
                UpdateSign(lvSigns.SelectedItems(0).Text, "name", sign)
                lvSigns.SelectedItems(0).Text = sign

                ' A bold item is the default signature, so its new name must also replace defSign.
                If lvSigns.SelectedItems(0).Font.Bold = True Then
                    My.Settings.defSign = sign
                    My.Settings.Save()
                End If

                LoadSignsMain()

            Case "bSDel"
                DelSign()

            Case "bSDefault"
                If lvSigns.SelectedItems.Count < 1 OrElse lvSigns.SelectedItems(0).Font.Bold Then _
                Exit Sub
                For Each item As ListViewItem In lvSigns.Items
                    item.Font = lvSigns.Font
                Next item

                With lvSigns.SelectedItems(0)
                    ' The selected signature becomes the only bold item and is saved as defSign.
                    ' LoadSignsMain then refreshes the signature list kept outside this form.
                    .Font = New Font(.Font, .Font.Style Or FontStyle.Bold)
                    My.Settings.defSign = .Text
                    My.Settings.Save()
                End With

                LoadSignsMain()

            Case "bSOpen"
                Dim open As New OpenFileDialog

                With open
                    .Filter = Nosa("sign_filter")
                    .Multiselect = False
                    .ShowDialog()

                    ' FileName stays empty when the dialog is cancelled. Otherwise the selected
                    ' signature becomes a file signature pointing at the chosen path, and its text
                    ' is cleared.
                    If .FileName.Length > 0 Then
                        tbFile.Text = .FileName
                        UpdateSign(lvSigns.SelectedItems(0).Text, "type", "F")
                        UpdateSign(lvSigns.SelectedItems(0).Text, "content", tbFile.Text)
                        tbSign.Text = ""
                    End If
                End With

            Case "bSView"
                If FileIO.FileSystem.FileExists(tbFile.Text) Then
                    TFile.ExecFileFolder(tbFile.Text)
                Else
                    MsgBox(Nosa("sign_no_exist") & vbCrLf & tbFile.Text, MsgBoxStyle.Exclamation)
                End If

            Case "bTest"
                ' The item to test is the first selected row, or the first row when none is
                ' selected. Clearing all selections and reselecting it leaves exactly one row
                ' selected.
                If tc.SelectedIndex = 0 Then
                    If lvSMTPs.Items.Count < 1 Then
                        MsgBox(Nosa("no_smtp_test"), MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' Testing through a proxy needs a default proxy. Without one, the proxy page
                    ' is opened.
                    If cbProxy.Checked = True AndAlso My.Settings.defProxy.Length < 1 Then
                        MsgBox(Nosa("need_proxy_test"), MsgBoxStyle.Information)
                        tc.SelectedIndex = 1
                        Exit Sub
                    End If

                    Dim item As ListViewItem

                    If lvSMTPs.SelectedItems.Count > 0 Then
                        item = lvSMTPs.SelectedItems(0)
                        For Each lvi As ListViewItem In lvSMTPs.SelectedItems
                            lvi.Selected = False
                        Next lvi
                    Else
                        item = lvSMTPs.Items(0)
                    End If

                    item.Selected = True
                    WaitPrompt(Nosa("test_smtp"), Me, lProgress)

                    ' The server column is passed together with the default proxy string, or with
                    ' an empty string when the proxy box is unchecked.
                    If TestSMTP(item.SubItems(2).Text, IIf(cbProxy.Checked, My.Settings.defProxy, "").ToString) Then
                        MsgBox(Nosa("conn_smtp_succ"), MsgBoxStyle.Information)
                    Else
                        MsgBox(Nosa("conn_smtp_unsu"), MsgBoxStyle.Exclamation)
                    End If
                    AfterPrompt(Me, lProgress)
                ElseIf tc.SelectedIndex = 1 Then
                    If lvProxies.Items.Count < 1 Then
                        MsgBox(Nosa("no_proxy_test"), MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    Dim item As ListViewItem

                    If lvProxies.SelectedItems.Count > 0 Then
                        item = lvProxies.SelectedItems(0)
                        For Each lvi As ListViewItem In lvProxies.SelectedItems
                            lvi.Selected = False
                        Next lvi
                    Else
                        item = lvProxies.Items(0)
                    End If

                    item.Selected = True
                    WaitPrompt(Nosa("test_proxy"), Me, lProgress)

                    ' Proxy rows are passed to TestProxy as their first three columns, in column
                    ' order.
                    If TestProxy(item.Text, item.SubItems(1).Text, item.SubItems(2).Text) Then
                        MsgBox(Nosa("conn_proxy_succ"), MsgBoxStyle.Information)
                    Else
                        MsgBox(Nosa("conn_proxy_unsu"), MsgBoxStyle.Exclamation)
                    End If
                    AfterPrompt(Me, lProgress)
                End If

            Case "bSave"
                ' Settings are written only after CheckSettings accepts them.
                If CheckSettings() = True Then SaveSettings()

            Case "bRestore"
                ' Only Yes continues; No and Cancel both leave the settings as they are. After
                ' InitSettings, LoadSettings reloads every control from My.Settings.
                If MsgBox(Nosa("restore_p"), MsgBoxStyle.YesNoCancel Or _
                MsgBoxStyle.Question) <> _
                MsgBoxResult.Yes Then _
                Exit Sub

                InitSettings()
                LoadSettings()
        End Select

' Target of the GoTo jumps in the add and rename cases, which leave without running the steps
' after their loops.
exit_sub:
    End Sub

    ''' <summary>
    ''' The chosen menu entry picks the add mode "AN", "AG" or "AH" that is left in Me.Tag before
    ''' the server editor opens. Any other entry leaves Me.Tag unchanged.
    ''' </summary>
    Private Sub cmsSA_ItemClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsSA.ItemClicked

        If Not startPath Like "*Debug" Then On Error Resume Next
        cmsSA.Visible = False

        Select Case e.ClickedItem.Name
            Case "tsmiN"
                Me.Tag = "AN"
            Case "tsmiG"
                Me.Tag = "AG"
            Case "tsmiH"
                Me.Tag = "AH"
        End Select

        SMTPEditor.ShowDialog()

    End Sub

    Private Sub EditOrCopySMTP(ByVal action As String)
        If Not startPath Like "*Debug" Then On Error Resume Next
        If lvSMTPs.Items.Count < 1 Then
            ' The message depends on the action: "E" for edit, anything else for copy.
            MsgBox(IIf(action = "E", Nosa("no_smtp_ed"), Nosa("no_smtp_cp")).ToString, MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim item As ListViewItem

        ' Exactly one row is left selected before the editor opens: the first selected row, or the
        ' first row when none is selected. The action code stays in Me.Tag.
        If lvSMTPs.SelectedItems.Count > 0 Then
            item = lvSMTPs.SelectedItems(0)
            For Each lvi As ListViewItem In lvSMTPs.SelectedItems
                lvi.Selected = False
            Next lvi
        Else
            item = lvSMTPs.Items(0)
        End If

        item.Selected = True
        Me.Tag = action
        SMTPEditor.ShowDialog()
    End Sub

    Private Sub EditOrCopyProxy(ByVal action As String)
        If Not startPath Like "*Debug" Then On Error Resume Next
        If lvProxies.Items.Count < 1 Then
            MsgBox(IIf(action = "E", Nosa("no_proxy_ed"), Nosa("no_proxy_cp")).ToString, MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim item As ListViewItem

        ' Same selection rule as for servers: the first selected proxy, or the first proxy, ends
        ' up as the only selected row.
        If lvProxies.SelectedItems.Count > 0 Then
            item = lvProxies.SelectedItems(0)
            For Each lvi As ListViewItem In lvProxies.SelectedItems
                lvi.Selected = False
            Next lvi
        Else
            item = lvProxies.Items(0)
        End If

        item.Selected = True
        Me.Tag = action
        ProxyEditor.ShowDialog()
    End Sub

    Private Sub Shortcuts_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
    Handles lvProxies.KeyUp, lvSMTPs.KeyUp, lvSigns.KeyUp, tbSign.KeyUp

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Delete removes and Enter edits in the server and proxy lists. In the signature list, F2
        ' renames and Delete removes. Ctrl+A selects all signature text.
        Select Case CType(sender, Control).Name
            Case "lvProxies"
                If e.KeyCode = Keys.Delete Then Buttons_Click(bPSDel, e)
                If e.KeyCode = Keys.Enter Then Buttons_Click(bPSEdit, e)

            Case "lvSMTPs"
                If e.KeyCode = Keys.Delete Then Buttons_Click(bSADel, e)
                If e.KeyCode = Keys.Enter Then Buttons_Click(bSAEdit, e)

            Case "lvSigns"
                Select Case e.KeyCode
                    Case Keys.F2
                        Buttons_Click(bSRename, e)
                    Case Keys.Delete
                        Buttons_Click(bSDel, e)
                End Select

            Case "tbSign"
                If e.KeyCode = Keys.A AndAlso e.Control = True Then
                    tbSign.SelectionStart = 0
                    tbSign.SelectionLength = tbSign.Text.Length
                End If

        End Select

    End Sub

    Private Sub ListViews_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lvSMTPs.DoubleClick, lvProxies.DoubleClick

        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case CType(sender, Control).Name
            Case "lvSMTPs"
                Buttons_Click(bSAEdit, e)
            Case "lvProxies"
                Buttons_Click(bPSEdit, e)
        End Select

    End Sub

    ''' <summary>
    ''' Turns the signature text box and both source radio buttons on or off together.
    ''' </summary>
    Public Sub SetSignEnable(ByVal enable As Boolean)
        If Not startPath Like "*Debug" Then On Error Resume Next
        tbSign.Enabled = enable : rbText.Enabled = enable : rbFile.Enabled = enable
    End Sub

    ''' <summary>
    ''' Returns False only when signatures exist and the current one's chosen source is empty. It
    ''' then moves focus to the text box, or to the open button, so the user can fill it in.
    ''' </summary>
    Private Function CheckSign() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        If lvSigns.Items.Count > 0 Then
            If (rbText.Checked = True AndAlso tbSign.Text.Trim.Length < 1) OrElse _
            (rbFile.Checked = True AndAlso tbFile.Text.Trim.Length < 1) Then
                MsgBox(Nosa("input_text"), MsgBoxStyle.Exclamation)
                If rbText.Checked = True Then
                    tbSign.Select()
                Else
                    bSOpen.Select()
                End If

                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Runs whenever rbText's check changes. The text box follows rbText, while the file open and
    ''' view buttons follow rbFile.
    ''' </summary>
    Private Sub rbText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rbText.CheckedChanged

        If Not startPath Like "*Debug" Then On Error Resume Next
        tbSign.Enabled = rbText.Checked
        bSOpen.Enabled = rbFile.Checked
        bSView.Enabled = rbFile.Checked
        If rbText.Checked = True Then tbSign.Select()
    End Sub

    Private Sub lvSigns_ItemSelectionChanged(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) _
    Handles lvSigns.ItemSelectionChanged

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Only the newly selected item is handled. The event for the item losing selection is
        ' ignored.
        If e.IsSelected = False Then Exit Sub

        ' A signature of type "T" keeps its text in the content attribute. Any other type keeps a
        ' file path there. A missing file is shown as the file_no_exist2 text instead of the path.
        Dim node As XmlNode = QuerySign(lvSigns.SelectedItems(0).Text)

        If node.Attributes("type").Value = "T" Then
            rbText.Checked = True
            tbSign.Text = node.Attributes("content").Value
            tbFile.Text = ""
        Else
            rbFile.Checked = True
            tbFile.Text = IIf(FileIO.FileSystem.FileExists(node.Attributes("content").Value), _
            node.Attributes("content").Value, Nosa("file_no_exist2")).ToString
            tbSign.Text = ""
        End If

    End Sub

    Private Sub Macros_DropDownItemClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles tsmiRec.DropDownItemClicked, tsmiSend.DropDownItemClicked, _
    tsmiMy.DropDownItemClicked, tsmiOth.DropDownItemClicked

        If Not startPath Like "*Debug" Then On Error Resume Next
        cmsMacros.Visible = False
        ' Replaces the current selection in the signature box with the menu text in braces. For
        ' example, an item named Name inserts "{Name}".
        tbSign.SelectedText = "{" & e.ClickedItem.Text & "}"
        tbSign.Select()

    End Sub

    Private Sub tbSign_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tbSign.LostFocus

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Leaving a non-empty, enabled signature box saves the trimmed text as a text signature of
        ' the selected item.
        If tbSign.Enabled = True AndAlso tbSign.Text.Trim.Length > 0 Then
            UpdateSign(lvSigns.SelectedItems(0).Text, "type", "T")
            UpdateSign(lvSigns.SelectedItems(0).Text, "content", tbSign.Text.Trim)
        End If
    End Sub

    Private Sub LoadFonts()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Adds the name of each installed font family to the font list.
        Dim ifc As New InstalledFontCollection

        For Each ff As FontFamily In ifc.Families
            cbFontName.Items.Add(ff.Name)
        Next
    End Sub

    Private Sub Font_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cbFontName.SelectedIndexChanged, cbSize.SelectedIndexChanged

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The preview changes only when both name and size are set. Points become pixels as size /
        ' 72 * 96, so 12 becomes 16 px. Regular style is used if the family has it, otherwise
        ' Italic.
        If cbFontName.Text.Length > 0 AndAlso cbSize.Text.Length > 0 Then
            Dim ff As New FontFamily(cbFontName.Text)
            lPreview.Font = New Font(ff, CInt(cbSize.Text) / 72 * 96, _
            IIf(ff.IsStyleAvailable(FontStyle.Regular), FontStyle.Regular, FontStyle.Italic), GraphicsUnit.Pixel)
        End If
    End Sub

    ''' <summary>
    ''' Also runs for cbEmpty, which only re-syncs the address box with cbGetCopy. Focus moves into
    ''' the box only when cbGetCopy itself was clicked.
    ''' </summary>
    Private Sub cbGetCopy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbGetCopy.CheckedChanged, cbEmpty.CheckedChanged

        If Not startPath Like "*Debug" Then On Error Resume Next
        tbGetCopy.Enabled = cbGetCopy.Checked
        If tbGetCopy.Enabled = True AndAlso sender Is cbGetCopy Then tbGetCopy.Select()
    End Sub

    Private Function CheckSettings() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Using a proxy needs at least one proxy in the list; otherwise the proxy page is opened.
        If cbProxy.Checked = True AndAlso lvProxies.Items.Count < 1 Then
            MsgBox(Nosa("send_via_proxy"), MsgBoxStyle.Information)
            tc.SelectedIndex = 1
            Return False
        End If

        ' A copy address must pass CheckEmailAddress and must differ, ignoring case and
        ' surrounding spaces, from defSMTP. On failure the preferences page opens with the address
        ' box focused.
        If cbGetCopy.Checked = True Then
            If TMailMessage.CheckEmailAddress(tbGetCopy.Text.Trim) = False Then
                MsgBox(Nosa("invalid_ea"), MsgBoxStyle.Information)
                tc.SelectedIndex = 3
                tbGetCopy.Select()
                Return False
            End If

            If tbGetCopy.Text.Trim.ToLower = My.Settings.defSMTP.ToLower Then
                MsgBox(Nosa("same_ea"), MsgBoxStyle.Information)
                tc.SelectedIndex = 3
                tbGetCopy.Select()
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub tbGetCopy_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tbGetCopy.GotFocus

        If Not startPath Like "*Debug" Then On Error Resume Next
        tbGetCopy.SelectAll()
    End Sub

    Private Sub LoadSettings()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The preview font is built the same way as in Font_SelectedIndexChanged, with size in
        ' points turned into pixels.
        cbFontName.Text = My.Settings.defFont : cbSize.Text = My.Settings.defSize
        Dim ff As New FontFamily(cbFontName.Text)
        lPreview.Font = New Font(ff, CInt(cbSize.Text) / 72 * 96, _
        IIf(ff.IsStyleAvailable(FontStyle.Regular), FontStyle.Regular, FontStyle.Italic), GraphicsUnit.Pixel)
        nudSendInterval.Value = My.Settings.oboInterval : nudThreads.Value = My.Settings.maxThreads
        ' Stored codes: mail type "P" means plain and anything else rich; start position "M" means
        ' the max option and anything else the tray option.
        If My.Settings.defMailType = "P" Then rbPlain.Checked = True Else rbRich.Checked = True
        cbProxy.Checked = My.Settings.useProxy : cbSign.Checked = My.Settings.addSign
        cbGetCopy.Checked = My.Settings.getCopy
        ' The copy address is shown only while copying is on. When it is off the box keeps its
        ' designer text, and SaveSettings keeps the stored address.
        If cbGetCopy.Checked = True Then tbGetCopy.Text = My.Settings.copyEmail
        cbExamples.Checked = My.Settings.showExample
        If My.Settings.startPos = "M" Then rbMax.Checked = True Else rbTray.Checked = True
        nudReInter.Value = My.Settings.resendInterval : nudTimes.Value = My.Settings.resendTimes
        nudFailedInter.Value = My.Settings.failedInterval : nudFailedTimes.Value = My.Settings.failedTimes
        cbEmpty.Checked = My.Settings.emptyFolder
    End Sub

    Private Sub SaveSettings()
        If Not startPath Like "*Debug" Then On Error Resume Next
        My.Settings.useProxy = cbProxy.Checked : My.Settings.addSign = cbSign.Checked
        My.Settings.defFont = cbFontName.Text : My.Settings.defSize = cbSize.Text
        My.Settings.defMailType = IIf(rbPlain.Checked = True, "P", "R").ToString
        ' The number boxes are read from the text they show: Mono may not yet have taken a typed
        ' number into .Value.
        My.Settings.oboInterval = CInt(nudSendInterval.Text) : My.Settings.maxThreads = CInt(nudThreads.Text)
        ' Radio choices are stored as single letters: "P" or "R" for mail type, "M" or "T" for
        ' start position.
        My.Settings.getCopy = cbGetCopy.Checked : My.Settings.startPos = IIf(rbMax.Checked = True, "M", "T").ToString
        My.Settings.resendInterval = CInt(nudReInter.Text) : My.Settings.resendTimes = CInt(nudTimes.Text)
        My.Settings.failedInterval = CInt(nudFailedInter.Text) : My.Settings.failedTimes = CInt(nudFailedTimes.Text)
        My.Settings.emptyFolder = cbEmpty.Checked : My.Settings.showExample = cbExamples.Checked
        ' Only a checked copy box overwrites copyEmail, so turning copying off keeps the last
        ' address.
        If cbGetCopy.Checked = True Then My.Settings.copyEmail = tbGetCopy.Text.Trim
        My.Settings.Save()

        MsgBox(Nosa("save_succ"), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Translates captions by passing each AccessibleDescription to Nosa. It covers the form, its
    ''' direct controls, tab pages and their controls, one level inside group boxes, and the
    ''' top-level items of both context menus. Anything nested deeper keeps its designer text.
    ''' </summary>
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        With Me
            .Text = Nosa(.AccessibleDescription)

            For Each ctl As Control In .Controls
                If ctl.AccessibleDescription IsNot Nothing AndAlso ctl.AccessibleDescription.Length > 0 Then ctl.Text = Nosa(ctl.AccessibleDescription)

                If TypeOf ctl Is TabControl Then
                    For Each tp As TabPage In CType(ctl, TabControl).TabPages
                        If tp.AccessibleDescription IsNot Nothing AndAlso tp.AccessibleDescription.Length > 0 Then tp.Text = Nosa(tp.AccessibleDescription)

                        For Each c As Control In tp.Controls
                            If c.AccessibleDescription IsNot Nothing AndAlso c.AccessibleDescription.Length > 0 Then c.Text = Nosa(c.AccessibleDescription)

                            ' Column headers keep their key in Tag rather than in
                            ' AccessibleDescription.
                            If TypeOf c Is TListView Then
                                With DirectCast(c, TListView)
                                    For Each col As ColumnHeader In .Columns
                                        If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Length > 0 Then col.Text = Nosa(col.Tag.ToString)
                                    Next col
                                End With
                            End If

                            If TypeOf c Is GroupBox Then
                                With c
                                    For Each con As Control In .Controls
                                        If con.AccessibleDescription IsNot Nothing AndAlso con.AccessibleDescription.Length > 0 Then con.Text = Nosa(con.AccessibleDescription)
                                    Next con
                                End With
                            End If

                            ' Buttons on tab pages get a tooltip built from their AccessibleName.
                            If TypeOf c Is Button Then
                                With c
                                    If .AccessibleName IsNot Nothing AndAlso .AccessibleName.Length > 0 Then tt.SetToolTip(c, Nosa(.AccessibleName))
                                End With
                            End If

                        Next c
                    Next tp
                End If

            Next ctl

            For Each item As Object In cmsSA.Items
                If TypeOf item Is ToolStripMenuItem Then
                    With CType(item, ToolStripMenuItem)
                        If .AccessibleDescription IsNot Nothing AndAlso .AccessibleDescription.Length > 0 Then .Text = Nosa(.AccessibleDescription)
                    End With
                End If
            Next

            ' Only the top-level items of cmsMacros are handled; their drop-down entries keep
            ' their own text.
            For Each item As Object In cmsMacros.Items
                If TypeOf item Is ToolStripMenuItem Then
                    With CType(item, ToolStripMenuItem)
                        If .AccessibleDescription IsNot Nothing AndAlso .AccessibleDescription.Length > 0 Then .Text = Nosa(.AccessibleDescription)
                    End With
                End If
            Next

        End With

    End Sub

End Class
