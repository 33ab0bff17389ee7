' Handles the main form's menu drop-downs, recipient boxes, attachment list and pane layout. Menu
' clicks are routed by item name to pane toggles, template saves, keystrokes sent to the focused
' control, browser launches and dialogs. Toggling a pane collapses a SplitContainer and later
' restores it from _left, _right or _main, which sc_SplitterMoved records only while both panels
' are open. Every resize or splitter move reruns LayoutInterface. Dropped files and folders become
' tlvAtts items whose Tag holds the full path, and that path is the key used to reject duplicates.
Imports System.IO
Imports IWshRuntimeLibrary

Imports Microsoft.Win32



Imports TSSFL.Utility

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Template"

    Private Sub tsddb_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbEdit.DropDownItemClicked, tsddbTools.DropDownItemClicked, tsddbLicense.DropDownItemClicked, tsddbHelp.DropDownItemClicked, tsddbSave.DropDownItemClicked, tsddbToggle.DropDownItemClicked, tsddbLogs.DropDownItemClicked
        ' When startPath does not end in "Debug", each failing statement is skipped and the
        ' handler carries on. In a Debug build path, errors propagate instead. The same guard
        ' opens most handlers below.
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Closes the drop-downs first, so the open menu no longer holds focus when keystrokes are
        ' sent or a dialog opens.
        tsddbHelp.HideDropDown()
        tsddbLicense.HideDropDown()
        tsddbEdit.HideDropDown()
        tsddbTools.HideDropDown()
        tsddbSave.HideDropDown()
        tsddbToggle.HideDropDown()

        With e.ClickedItem
            ' Only the six pane toggles are check items. Their tick is flipped before the Select
            ' Case acts, so it follows the new collapsed or open state.
            If General.InStrings(.Name, New String() {"tsmiTemps", "tsmiSche", "tsmiHeader", "tsmiContent", "tsmiLeft", "tsmiRight"}) Then
                CType(e.ClickedItem, ToolStripMenuItem).Checked = Not CType(e.ClickedItem, ToolStripMenuItem).Checked
            End If

            Select Case .Name
                Case "tsmiTemps"
                    ' A SplitterDistance of 0 collapses Panel1. Any open state collapses it, and a
                    ' collapsed one goes back to the last open distance in _left.
                    scLeft.SplitterDistance = If(scLeft.SplitterDistance > 0, 0, _left)

                Case "tsmiSche"
                    ' A distance equal to the full height collapses Panel2. Panel2 is restored
                    ' when the height the splitter leaves it has dropped below 2 (Mono leaves 1
                    ' pixel).
                    scLeft.SplitterDistance = If(Panel2Size(scLeft) < 2, _left, scLeft.Height)

                Case "tsmiHeader"
                    scRight.SplitterDistance = If(scRight.SplitterDistance > 0, 0, _right)

                Case "tsmiContent"
                    scRight.SplitterDistance = If(Panel2Size(scRight) < 2, _right, scRight.Width)

                Case "tsmiLeft"
                    scMain.SplitterDistance = If(scMain.SplitterDistance > 0, 0, _main)

                Case "tsmiRight"
                    scMain.SplitterDistance = If(Panel2Size(scMain) < 2, _main, scMain.Width)

                Case "tsmiSave"
                    ' _saving is raised only for the duration of SaveTemplate. Under resume-next,
                    ' an error raised inside SaveTemplate still falls through to the line that
                    ' clears it. True asks SaveTemplate for Save As; False asks for a plain save.
                    _saving = True
                    SaveTemplate(False)
                    _saving = False

                Case "tsmiSaveAs"
                    _saving = True
                    SaveTemplate(True)
                    _saving = False

                Case "tsmiAll"
                    ' The design browser gets Ctrl+A. The listed text boxes are selected directly.
                    ' Any other focused control is left alone.
                    If tsc.ActiveControl Is wbDesign Then
                        SendKeys.Send("^a")
                    ElseIf scRight.ActiveControl Is tbSubject OrElse scRight.ActiveControl Is tbTo OrElse scRight.ActiveControl Is tbCC OrElse scRight.ActiveControl Is tbBCC OrElse scRight.ActiveControl Is tbBody OrElse scRight.ActiveControl Is tbSource Then
                        Dim tb As TextBox = CType(scRight.ActiveControl, TextBox)
                        tb.SelectionStart = 0
                        tb.SelectionLength = tb.Text.Length
                    End If

                Case "tsmiCut"
                    SendKeys.Send("^x")

                Case "tsmiCopy"
                    SendKeys.Send("^c")

                Case "tsmiPaste"
                    SendKeys.Send("^v")

                Case "tsmiDel"
                    SendKeys.Send("{DEL}")

                Case "tsmiUndo"
                    SendKeys.Send("^z")

                Case "tsmiRedo"
                    ' Only the browser understands Ctrl+Y. A standard TextBox has a single undo
                    ' level, so sending Ctrl+Z again reverses the previous undo.
                    If tsc.ActiveControl Is wbDesign Then
                        SendKeys.Send("^y")
                    Else
                        SendKeys.Send("^z")
                    End If

                Case "tsmiLView"
                    ' The licence and About dialogs open only once doneJobs is set. Until then a
                    ' Nosa("getting") notice is shown instead.
                    If doneJobs Then
                        ViewUpgradeLicense.ShowDialog()
                    Else
                        MsgBox(Nosa("getting"), MsgBoxStyle.Information)
                    End If

                Case "tsmiLBuy"
                    ' Passing a web address to explorer opens it with the system's default
                    ' handler. The other Shell calls in this Select Case work the same way.
                    Shell("explorer ""http://www.productsite.example/order.htm""", AppWinStyle.NormalFocus)

                Case "tsmiLRetrieve"
                    Shell("explorer ""http://www.company.example/contact.htm#key""", AppWinStyle.NormalFocus)

                Case "tsmiHelp"
                    Shell("explorer ""http://www.productsite.example/help/""", AppWinStyle.NormalFocus)

                Case "tsmiVT"
                    Shell("explorer ""http://www.productsite.example/video-tutorials.htm""", AppWinStyle.NormalFocus)

                Case "tsmiSteps"
                    ' Reuses the toolbar's handler, so the menu item and tsbSteps behave the same.
                    ToolbarClicked(tsbSteps)

                Case "tsmiSupport"
                    Shell("explorer ""http://www.productsite.example/support.htm#email""", AppWinStyle.NormalFocus)

                Case "tsmiRSupport"
                    Shell("explorer ""http://www.company.example/contact.htm#remote""", AppWinStyle.NormalFocus)

                Case "tsmiODL"
                    ' Opens the folder that contains dataFile, not the file itself.
                    Shell("explorer """ & New System.IO.FileInfo(dataFile).DirectoryName & """", AppWinStyle.NormalFocus)

                Case "tsmiHome"
                    Shell("explorer ""http://www.productsite.example/product.htm""", AppWinStyle.NormalFocus)

                Case "tsmiSHome"
                    Shell("explorer ""http://www.productsite.example/""", AppWinStyle.NormalFocus)

                Case "tsmiCHome"
                    Shell("explorer ""http://www.company.example/""", AppWinStyle.NormalFocus)

                Case "tsmiFAQ"
                    Shell("explorer ""http://www.productsite.example/faq.htm""", AppWinStyle.NormalFocus)

                Case "tsmiBlog"
                    Shell("explorer ""http://blog.productsite.example/""", AppWinStyle.NormalFocus)

                Case "tsmiRecommend"
                    Shell("explorer ""http://www.productsite.example/product.htm#recommend""", AppWinStyle.NormalFocus)

                Case "tsmiHFB"
                    Shell("explorer ""https://www.facebook.com/ExampleVendorPage""", AppWinStyle.NormalFocus)

                Case "tsmiHTwitter"
                    Shell("explorer ""https://twitter.com/ExampleVendorPage""", AppWinStyle.NormalFocus)

                Case "tsmiHGP"
                    Shell("explorer ""https://google.com/+ExampleVendorPage""", AppWinStyle.NormalFocus)

                Case "tsmiSub"
                    Shell("explorer ""http://blog.productsite.example/feed""", AppWinStyle.NormalFocus)

                Case "tsmiTrans"
                    Shell("explorer ""http://www.company.example/translate.htm""", AppWinStyle.NormalFocus)

                Case "tsmiCheckVer"
                    ' WaitPrompt and AfterPrompt bracket the version check, showing progress in
                    ' lProgress while CheckLatestVer runs.
                    WaitPrompt(Nosa("checking_new"), Me, lProgress)
                    CheckLatestVer(False)
                    AfterPrompt(Me, lProgress)

                Case "tsmiAbout"
                    If doneJobs Then
                        About.ShowDialog()
                    Else
                        MsgBox(Nosa("getting"), MsgBoxStyle.Information)
                    End If

                Case "tsmiSAB"
                    TFile.ExecFileFolder("wab", AppWinStyle.NormalFocus)

                Case "tsmiLogViewer"
                    LogViewer.ShowDialog()

                Case "tsmiServiceLog"
                    TFile.ExecFileFolder(New IO.FileInfo(dataFile).DirectoryName & "\service.log")
            End Select
        End With
    End Sub

    Private Sub wbDesign_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles wbDesign.PreviewKeyDown
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Any key reaching the design browser marks the template as changed, whether or not it
        ' edits anything.
        templateChanged = True
    End Sub

#End Region

#Region "Records"

    Private Function GetUserInput(ByRef tb As TextBox) As String
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim tmp As String = String.Empty, tmp0 As String = String.Empty
        Dim s As Integer = 0, c As Integer = 0, e As Integer = 0, p As Integer
        Dim s1 As Integer = 0, c1 As Integer = 0, e1 As Integer = 0, p1 As Integer = 0

        tmp0 = tb.Text.Substring(0, tb.SelectionStart)
        s = tmp0.LastIndexOf(" ")
        c = tmp0.LastIndexOf(",")
        e = tmp0.LastIndexOf(vbCrLf)

        p = s + 1
        If c > -1 Then If p < (c + 1) Then p = c + 1
        ' CRLF is two characters, so the start moves past both.
        If e > -1 Then If p < (e + 2) Then p = e + 2
        tmp = tb.Text.Substring(p)

        s1 = tmp.IndexOf(" ")
        c1 = tmp.IndexOf(",")
        e1 = tmp.IndexOf(vbCrLf)

        ' Takes the nearest delimiter that is found. -1 means the word runs to the end of the
        ' text.
        p1 = s1
        If c1 > -1 Then
            If p1 = -1 OrElse p1 > c1 Then p1 = c1
        End If
        If e1 > -1 Then
            If p1 = -1 OrElse p1 > e1 Then p1 = e1
        End If

        If p1 > -1 Then tmp = tmp.Substring(0, p1)

        Return tmp
    End Function

    Private Sub lbFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbFilter.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Passes a carriage-return key press to Recs_KeyPress as if Enter were typed in _activeTB,
        ' then returns focus to that box.
        Recs_KeyPress(_activeTB, New System.Windows.Forms.KeyPressEventArgs(vbCr))
        _activeTB.Select()
    End Sub

    Private Sub Recs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTo.DoubleClick, tbCC.DoubleClick, tbBCC.DoubleClick
        If Not startPath Like "*Debug" Then On Error Resume Next

        lbFilter.Visible = False
        pColor.Visible = False

        Dim tb As Control = CType(sender, Control)

        Select Case tb.Name
            Case "tbTo"
                ' Double-clicking toggles the box between 23 and 115 pixels and shrinks the other
                ' two. BringToFront lets the expanded box overlap the controls below it.
                tbTo.Height = IIf(tbTo.Height = 23, 115, 23)
                tbCC.Height = 23
                tbBCC.Height = 23

            Case "tbCC"
                tbCC.Height = IIf(tbCC.Height = 23, 115, 23)
                tbTo.Height = 23
                tbBCC.Height = 23

            Case "tbBCC"
                tbBCC.Height = IIf(tbBCC.Height = 23, 115, 23)
                tbTo.Height = 23
                tbCC.Height = 23
        End Select

        tb.BringToFront()
    End Sub

#End Region

#Region "Attachments"

    Private Sub t_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Each tick starts a new thread for UpdateSpent, then pumps pending messages.
        Dim th As New System.Threading.Thread(AddressOf UpdateSpent)
        th.Start()

        Application.DoEvents()
    End Sub

    Private Sub tlvAtts_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlvAtts.DragEnter
        If Not startPath Like "*Debug" Then On Error Resume Next

        e.Effect = DragDropEffects.All
    End Sub

    Private Sub tlvAtts_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlvAtts.DragDrop
        If Not startPath Like "*Debug" Then On Error Resume Next

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim attachments As String() = e.Data.GetData(DataFormats.FileDrop)

            ' Folders and files go to separate routines. A path that is neither is ignored.
            For Each f As String In attachments
                If FileIO.FileSystem.DirectoryExists(f) Then
                    AttachFolder(f)
                ElseIf FileIO.FileSystem.FileExists(f) Then
                    AttachFiles(New String() {f})
                End If
            Next
        End If
    End Sub

    Private Sub AttachFolder(ByVal folderToAdd As String)
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' A three-character path such as a drive root is refused with a Nosa("drive_att") notice.
        If folderToAdd.Length = 3 Then
            MsgBox(Nosa("drive_att"), MsgBoxStyle.Exclamation)
        Else
            Dim wsh As New FileSystemObjectClass
            Dim oFolder As Folder = wsh.GetFolder(folderToAdd)
            Dim li As ListViewItem
            For Each li In tlvAtts.Items
                ' The match is case-insensitive against each item's Tag. A folder already in the
                ' list exits without change.
                If folderToAdd.ToLower = li.Tag.ToString.ToLower Then Exit Sub
            Next

            ' The FileSystemObject size in bytes is shown in whole KB. Math.Round rounds halves to
            ' even, so 2560 bytes (2.5) shows as "2 KB". Folders always use image 0.
            li = tlvAtts.Items.Add(oFolder.Name & " (" & Format(Math.Round(CLng(oFolder.Size) / 1024), "#,0") & " KB)", 0)
            li.Tag = folderToAdd

            templateChanged = True
        End If
    End Sub

    Private Sub AttachFiles(ByRef filesToAdd As String())
        If Not startPath Like "*Debug" Then On Error Resume Next

        For Each f As String In filesToAdd
            Dim li As ListViewItem
            Dim found As Boolean = False
            ' Files added earlier in the same call are already in the list, so a path repeated in
            ' filesToAdd is added once.
            For Each li In tlvAtts.Items
                If f.ToLower = li.Tag.ToString.ToLower Then
                    found = True
                    Exit For
                End If
            Next
            If found Then Continue For

            Dim fi As New FileInfo(f)
            ' Each file appends its own icon, and the new item uses the last image index.
            ilAtts.Images.Add(TFile.GetSmallIcon(f))
            li = tlvAtts.Items.Add(fi.Name & " (" & Format(Math.Round(fi.Length / 1024), "#,0") & " KB)", ilAtts.Images.Count - 1)
            li.Tag = f

            templateChanged = True
        Next
    End Sub

#End Region

#Region "Interface Layout"

    Private Sub sc_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles scMain.SizeChanged, scLeft.SizeChanged, scRight.SizeChanged, scLB.SizeChanged
        If Not startPath Like "*Debug" Then On Error Resume Next

        LayoutInterface()
    End Sub

    Private Sub sc_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles scMain.SplitterMoved, scLeft.SplitterMoved, scRight.SplitterMoved, scLB.SplitterMoved
        If Not startPath Like "*Debug" Then On Error Resume Next

        LayoutInterface()

        ' A distance is remembered only while neither panel is collapsed. This keeps _left, _right
        ' and _main at the last open position that the menu toggles restore.
        If scLeft.SplitterDistance > 0 AndAlso Panel2Size(scLeft) > 1 Then _left = scLeft.SplitterDistance
        If scRight.SplitterDistance > 0 AndAlso Panel2Size(scRight) > 1 Then _right = scRight.SplitterDistance
        If scMain.SplitterDistance > 0 AndAlso Panel2Size(scMain) > 1 Then _main = scMain.SplitterDistance
    End Sub

    ''' <summary>
    ''' The height or width the splitter leaves Panel2, worked out from the splitter: Mono does not
    ''' always update Panel2's own size.
    ''' </summary>
    Private Function Panel2Size(ByVal sc As SplitContainer) As Integer
        ' Example: a horizontal container 400 high with distance 300 and splitter width 4 leaves
        ' 96. Collapsing by setting the distance to the full height gives -4, which the toggles
        ' treat as collapsed.
        Return If(sc.Orientation = Orientation.Horizontal, sc.Height, sc.Width) - sc.SplitterDistance - sc.SplitterWidth
    End Function

    Private Sub LayoutInterface()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Skipped while hidden. The next resize or splitter move redoes the layout.
        If Not Me.Visible Then Exit Sub

        pTemps.Width = scLeft.Panel1.ClientSize.Width
        tlvTemps.Top = pTemps.Height - 1
        tlvTemps.Height = scLeft.Panel1.ClientSize.Height - tlvTemps.Top
        tlvTemps.Width = scLeft.Panel1.ClientSize.Width
        ' The single column fills the list width minus 25.
        tlvTemps.Columns(0).Width = tlvTemps.Width - 25

        pSche.Width = scLB.Panel1.ClientSize.Width
        tlvSche.Top = pSche.Height - 1
        tlvSche.Height = scLB.Panel1.ClientSize.Height - tlvSche.Top
        tlvSche.Width = scLB.Panel1.ClientSize.Width
        ' Column 1 takes what remains after the widths stored in the Tags of columns 0 and 2.
        ' Example: width 300 with Tags 80 and 60 gives 300-80-60-4 = 156.
        tlvSche.Columns(1).Width = tlvSche.Width - CInt(tlvSche.Columns(0).Tag) - CInt(tlvSche.Columns(2).Tag) - 4

        pQueue.Width = pSche.Width
        tlvQueue.Top = pQueue.Height - 1
        tlvQueue.Width = tlvSche.Width
        tlvQueue.Height = scLB.Panel2.ClientSize.Height - tlvQueue.Top
        tlvQueue.Columns(0).Width = tlvQueue.Width - CInt(tlvQueue.Columns(1).Tag) - 4

        cbAcc.Width = pHeader.ClientSize.Width - cbAcc.Left - bViewAccs.Width - 2
        bViewAccs.Left = cbAcc.Left + cbAcc.Width + 1

        tbTo.Width = pHeader.ClientSize.Width - tbTo.Left - bHelpTo.Width - 2
        tbCC.Width = tbTo.Width
        tbBCC.Width = tbTo.Width
        lbFilter.Width = tbTo.Width
        bHelpTo.Left = tbTo.Left + tbTo.Width + 1
        bHelpCC.Left = bHelpTo.Left
        bHelpBCC.Left = bHelpTo.Left

        tbSubject.Width = pHeader.ClientSize.Width - tbSubject.Left - 4
        ' The date picker takes half of the header width left after margins and bHelpTime.
        ' Example: a 400 header with a 24-wide button gives (400-8-24-2)/2 = 183, and the time
        ' picker gets the rest.
        dtpD.Width = (pHeader.ClientSize.Width - 8 - bHelpTime.Width - 2) / 2
        dtpT.Left = dtpD.Left + dtpD.Width + 4
        dtpT.Width = pHeader.ClientSize.Width - dtpT.Left - bHelpTime.Width - 2
        bHelpTime.Left = dtpT.Left + dtpT.Width + 1

        tlvAtts.Width = tbSubject.Width
        tlvAtts.Height = pHeader.ClientSize.Height - 4 - tlvAtts.Top

        ' Docking to Fill briefly measures the whole area available to the browser. It is then
        ' undocked and placed below the HTML toolbar, with its height reduced by that offset.
        wbDesign.Dock = DockStyle.Fill
        Dim s As Size = wbDesign.Size
        Dim p As Point = wbDesign.Location
        wbDesign.Dock = DockStyle.None
        wbDesign.Top = pHTMLToolbar.Top + pHTMLToolbar.Height + 1
        wbDesign.Left = p.X
        wbDesign.Height = s.Height - wbDesign.Top
        wbDesign.Width = s.Width
    End Sub

#End Region

    Private Sub SelFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRecFileTo.Click, lRecFileCC.Click, lRecFileBCC.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim sel As Button, sel0 As Control = CType(sender, Control)

        ' If the label shows the Nosa("sel_rec") text, the matching select button is used;
        ' otherwise the matching view button is. The chosen button is handed to Buttons_Click as
        ' if it had been clicked.
        If sel0.Text = Nosa("sel_rec") Then
            sel = CType(IIf(sel0.Name = "lRecFileTo", bSelRecFileTo, IIf(sel0.Name = "lRecFileCC", bSelRecFileCC, bSelRecFileBCC)), Button)
        Else
            sel = CType(IIf(sel0.Name = "lRecFileTo", bViewRecFile, IIf(sel0.Name = "lRecFileCC", bViewRecFileCC, bViewRecFileBCC)), Button)
        End If

        Buttons_Click(sel, New EventArgs)
    End Sub

End Class
