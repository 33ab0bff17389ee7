' One shared click handler serves the main form's buttons and picks its branch from the clicked
' control's Name. The branches work on four things: templates stored as .amsse files under tPath,
' schedule entries and the send queue file, recipient text boxes and recipient-file labels, and
' the HTML design editor and attachment list. Schedule and attachment edits either save the
' template at once through DataService or only set templateChanged, depending on whether the form
' title shows the unsaved marker. Before rewriting queueFile, queue edits poll once a second until
' writingQueue is False.
#Region "Imports"

Imports System.ComponentModel
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports TSSFL.UIControl
Imports TSSFL.Utility

#End Region

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Form"

#Region "Buttons's Click"

    ''' <summary>
    ''' The branch is chosen by the sender's Name string, so renaming a control in the designer
    ''' silently drops it out of its Case even though the Handles clause still wires it.
    ''' </summary>
    Private Sub Buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bImg.Click, _
            bLink.Click, bRLink.Click, bRight.Click, bLeft.Click, bCenter.Click, bInc.Click, bSymbol.Click, _
            bNum.Click, bDec.Click, bBack.Click, bUnderline.Click, bFore.Click, bItalic.Click, bBold.Click, _
            bHelpTo.Click, bHelpCC.Click, bSaveRecCC.Click, bSelRecCC.Click, bClsRecCC.Click, bViewRecFileCC.Click, _
            bSelRecFileCC.Click, bHelpBCC.Click, bSaveRecBCC.Click, bSelRecBCC.Click, bClsRecBCC.Click, _
            bViewRecFileBCC.Click, bSelRecFileBCC.Click, bRename.Click, bAdd.Click, bRemove.Click, bDelS.Click, _
            bAddS.Click, bClsS.Click, bClsFileBCC.Click, bClsFileCC.Click, bClsFileTo.Click, bHelpTime.Click, _
            bDelQ.Click, bClsQ.Click, bSelRec.Click, bSaveRec.Click, bClsRec.Click, bSelRecFileTo.Click, bViewRecFile.Click, _
            bFiles.Click, bFolders.Click, bRun.Click, bDel.Click, bCls.Click, bLine.Click, bBackground.Click

        Dim c As Control = sender
        Dim queueText As String = String.Empty
        ' Every click first hides the color panel and the filter list, so only bFore and bBack
        ' leave pColor showing, because they reopen it below.
        pColor.Visible = False
        lbFilter.Visible = False

        Select Case c.Name

            Case "bAddS"
                ' Scheduling needs at least one template, a selected template and a default SMTP
                ' setting, checked in that order.
                If tlvTemps.Items.Count < 1 Then
                    MsgBox(Nosa("no_temp_s"), MsgBoxStyle.Information)
                ElseIf tlvTemps.SelectedItems.Count < 1 Then
                    MsgBox(Nosa("sel_temp_s"), MsgBoxStyle.Information)
                Else
                    If My.Settings.defSMTP.Length < 1 Then
                        ' Only Yes goes on to the Options dialog, with the form's Tag set to 0
                        ' first; No and Cancel both leave the handler.
                        If MsgBox(Nosa("set_smtp"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                            Tag = 0
                            Options.ShowDialog(Me)
                        Else
                            Exit Sub
                        End If
                    End If
                    ' This is checked again after Options closes, so the Schedule dialog opens
                    ' only if an SMTP value was actually entered there.
                    If My.Settings.defSMTP.Length > 0 Then
                        Schedule.ShowDialog()
                    End If
                End If

            Case "bDelS"
                If tlvSche.Items.Count < 1 Then
                    MsgBox(Nosa("no_sche_d"), MsgBoxStyle.Information)
                ElseIf tlvSche.SelectedItems.Count < 1 Then
                    MsgBox(Nosa("sel_item_d"), MsgBoxStyle.Information)
                ElseIf MsgBox(Nosa("del_prompt"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then

                    For Each lx As ListViewItem In tlvSche.SelectedItems
                        tlvSche.Items.Remove(lx)
                    Next
                    ' When the title equals the file name plus the unsaved marker, only
                    ' templateChanged is set; otherwise the edited schedule is written at once
                    ' through SaveTemplate(False).
                    If Text <> EFN & " - " & Nosa("unsaved_t") Then DataService.SaveTemplate(False) Else templateChanged = True

                End If

            Case "bDelQ"
                If tlvQueue.Items.Count < 1 Then
                    MsgBox(Nosa("no_queue_d"), MsgBoxStyle.Information)
                ElseIf tlvQueue.SelectedItems.Count < 1 Then
                    MsgBox(Nosa("sel_item_d"), MsgBoxStyle.Information)
                ElseIf MsgBox(Nosa("del_unsent"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    ' WaitPrompt shows a progress prompt on lProgress and is paired with
                    ' AfterPrompt below, which runs once the queue file has been rewritten.
                    WaitPrompt(Nosa("del_queue"), Me, lProgress)

                    ' The loop has no timeout: while writingQueue stays True it pumps messages and
                    ' sleeps one second, then retries, so the UI can wait indefinitely.
                    Do
                        If Not writingQueue Then
                            ' The whole file is read as UTF-8 and closed before the same path is
                            ' reopened for overwriting.
                            Dim srQ As New StreamReader(queueFile, System.Text.Encoding.UTF8)
                            queueText = srQ.ReadToEnd()
                            srQ.Close()

                            For Each lvix As ListViewItem In tlvQueue.SelectedItems
                                ' A queue line is removed only by exact match: "|" + item text +
                                ' "|" + the Tag formatted as yyyy-MM-dd HH:mm plus ":00" + "|Y|" +
                                ' CRLF. A line that differs in any character, such as other
                                ' seconds or a bare LF ending, stays in the file even though its
                                ' list item is removed.
                                queueText = queueText.Replace("|" & lvix.Text & "|" & Format(CDate(lvix.Tag), "yyyy-MM-dd HH:mm") & ":00|Y|" & vbCrLf, "")
                                tlvQueue.Items.Remove(lvix)
                            Next
                            ' Append is False, so the file is truncated and replaced by the
                            ' filtered text.
                            Dim swQ As New StreamWriter(queueFile, False, System.Text.Encoding.UTF8)
                            swQ.Write(queueText)
                            swQ.Close()
                            Exit Do
                        End If
                        Application.DoEvents()
                        Threading.Thread.Sleep(1000)
                    Loop

                    AfterPrompt(Me, lProgress)
                End If

            Case "bClsQ"
                If tlvQueue.Items.Count < 1 Then
                    MsgBox(Nosa("no_queue_c"), MsgBoxStyle.Information)
                ElseIf MsgBox(Nosa("del_unsent_all"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    WaitPrompt(Nosa("clear_queue"), Me, lProgress)

                    Do
                        If Not writingQueue Then
                            Dim srQ As New StreamReader(queueFile, System.Text.Encoding.UTF8)
                            queueText = srQ.ReadToEnd()
                            srQ.Close()

                            ' The same exact-match removal runs for every listed item before the
                            ' list is cleared. Lines in the file that match no list item survive
                            ' the clear.
                            For Each lvix As ListViewItem In tlvQueue.Items
                                queueText = queueText.Replace("|" & lvix.Text & "|" & Format(CDate(lvix.Tag), "yyyy-MM-dd HH:mm") & ":00|Y|" & vbCrLf, "")
                            Next

                            tlvQueue.Items.Clear()
                            Dim swQ As New StreamWriter(queueFile, False, System.Text.Encoding.UTF8)
                            swQ.Write(queueText)
                            swQ.Close()
                            Exit Do
                        End If
                        Application.DoEvents()
                        Threading.Thread.Sleep(1000)
                    Loop

                    AfterPrompt(Me, lProgress)
                End If

            Case "bClsS"
                If tlvSche.Items.Count < 1 Then
                    MsgBox(Nosa("no_sche_c"), MsgBoxStyle.Information)
                ElseIf MsgBox(Nosa("clear_sche"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    tlvSche.Items.Clear()
                    ' The same rule as for deletion applies: save now unless the title shows the
                    ' unsaved marker.
                    If Text <> EFN & " - " & Nosa("unsaved_t") Then DataService.SaveTemplate(False) Else templateChanged = True
                End If

            Case "bAdd"
                ' Adding a template goes through the same path as the toolbar's New button.
                ToolbarClicked(tsbNew)

            Case "bRemove"
                With tlvTemps
                    If .Items.Count < 1 Then
                        MsgBox(Nosa("no_temp_d"), MsgBoxStyle.Information)
                    ElseIf .SelectedItems.Count < 1 Then
                        MsgBox(Nosa("sel_temp_d"), MsgBoxStyle.Information)
                    Else
                        If MsgBox(Nosa("del_temp_c"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                            For Each lx As ListViewItem In .SelectedItems
                                ' Each file is deleted permanently, bypassing the recycle bin,
                                ' with only error dialogs shown. The list item is removed after
                                ' the file.
                                FileIO.FileSystem.DeleteFile(tPath & lx.Text & ".amsse", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                                .Items.Remove(lx)
                            Next
                            ' After deletion the first remaining template is selected. If none
                            ' remain, CreateTemplate is called.
                            If .Items.Count > 0 Then .Items(0).Selected = True Else CreateTemplate()
                        End If
                    End If
                End With

            Case "bRename"
                With tlvTemps
                    If .Items.Count < 1 Then
                        MsgBox(Nosa("no_temp_r"), MsgBoxStyle.Information)
                    ElseIf .SelectedItems.Count < 1 Then
                        MsgBox(Nosa("sel_temp_r"), MsgBoxStyle.Information)
                    Else
                        ' The prompt starts with the current name as its default.
                        Dim newname As String = .SelectedItems(0).Text
                        Do
                            newname = InputBox(Nosa("rename_temp"), , newname).Trim()
                            ' Characters Windows forbids in file names are stripped, so "a/b?"
                            ' becomes "ab".
                            newname = newname.Replace("\", "").Replace("/", "").Replace(":", "").Replace("*", "") _
                                .Replace("?", "").Replace("""", "").Replace("<", "").Replace(">", "").Replace("|", "")
                            ' An empty result exits without change. This includes Cancel, because
                            ' InputBox returns an empty string, and a name made only of stripped
                            ' characters.
                            If newname.Length < 1 Then
                                Exit Sub
                            ElseIf newname.ToLower = .SelectedItems(0).Text.ToLower Then
                                MsgBox(Nosa("not_changed"), MsgBoxStyle.Information)
                                Exit Sub
                            ' The search covers item text only, from index 0, as a whole match
                            ' rather than a prefix. A clash shows a message and asks again with
                            ' the rejected name.
                            ElseIf .FindItemWithText(newname, False, 0, False) Is Nothing Then
                                Exit Do
                            Else
                                MsgBox(Nosa("temp_exist"), MsgBoxStyle.Information)
                            End If
                        Loop
                        Try
                            ' The file on disk is renamed first, so if this fails the list is left
                            ' exactly as it was.
                            Rename(tPath & .SelectedItems(0).Text & ".amsse", tPath & newname & ".amsse")
                        Catch ex As Exception
                            MsgBox(Nosa("inter_err") & ex.Message, MsgBoxStyle.Exclamation) : Exit Sub
                        End Try
                        ' The old item is replaced by a new one carrying the new name, which is
                        ' then the only one selected.
                        .Items.Remove(.SelectedItems(0))
                        .SelectedItems.Clear()
                        .Items.Add(newname).Selected = True
                    End If
                End With

            Case "bHelpTo", "bHelpCC", "bHelpBCC", "bHelpTime"
                ' Each help button shows its own tooltip text in a message box.
                MsgBox(tt.GetToolTip(sender), MsgBoxStyle.Information)

            Case "bSelRec", "bSelRecCC", "bSelRecBCC"
                ' SelRecs receives the clicked button's name through its Tag before it opens
                ' modally.
                SelRecs.Tag = c.Name
                SelRecs.ShowDialog()

            Case "bSaveRec", "bSaveRecCC", "bSaveRecBCC"
                ' Saving needs non-blank text in the field that matches the button: bSaveRec
                ' checks tbTo, bSaveRecCC checks tbCC, and bSaveRecBCC checks tbBCC.
                If (c.Name = "bSaveRec" AndAlso tbTo.Text.Trim.Length < 1) OrElse (c.Name = "bSaveRecCC" AndAlso tbCC.Text.Trim.Length < 1) _
                    OrElse (c.Name = "bSaveRecBCC" AndAlso tbBCC.Text.Trim.Length < 1) Then
                    MsgBox(Nosa("no_rec_s"), MsgBoxStyle.Information)
                Else
                    ' The button maps to the list name passed on; for example, bSaveRecCC gives
                    ' "CC" and anything other than bSaveRec or bSaveRecCC gives "BCC".
                    DataService.SaveRecipients(IIf(c.Name = "bSaveRec", "To", IIf(c.Name = "bSaveRecCC", "CC", "BCC")))
                End If

            Case "bClsRec", "bClsRecCC", "bClsRecBCC"
                ' The confirmation appears only when the matching box has non-whitespace text;
                ' blank boxes are skipped silently. After clearing, focus moves to the cleared
                ' box.
                If ((c.Name = "bClsRec" AndAlso tbTo.Text.Trim.Length > 0) OrElse (c.Name = "bClsRecCC" AndAlso tbCC.Text.Trim.Length > 0) OrElse _
                    (c.Name = "bClsRecBCC" AndAlso tbBCC.Text.Trim.Length > 0)) AndAlso _
                    MsgBox(Nosa("del_rec"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    If c.Name = "bClsRec" Then
                        tbTo.Text = "" : tbTo.Select()
                    ElseIf c.Name = "bClsRecCC" Then
                        tbCC.Text = "" : tbCC.Select()
                    ElseIf c.Name = "bClsRecBCC" Then
                        tbBCC.Text = "" : tbBCC.Select()
                    End If
                End If

            Case "bSelRecFileTo", "bSelRecFileCC", "bSelRecFileBCC"
                ' IIf returns Object and is assigned to a Label through late binding.
                ' bSelRecFileTo maps to lRecFileTo, bSelRecFileCC to lRecFileCC, and any other
                ' name to lRecFileBCC.
                Dim lRecFile As Label = IIf(c.Name = "bSelRecFileTo", lRecFileTo, IIf(c.Name = "bSelRecFileCC", lRecFileCC, lRecFileBCC))
                Dim errmsg As String = Nosa("same_rec")
                Dim recfile As String
                ' The loop asks again until the chosen file is not already shown by another field
                ' whose file option is checked. For example, choosing for To the file that
                ' lRecFileCC shows while rbFileCC is checked gives a message and a new dialog.
                Do
                    recfile = SelRecFile()
                    ' An empty result from SelRecFile leaves the handler without touching the
                    ' label.
                    If recfile.Length > 0 Then
                        ' Is compares references, so the branch follows which label object IIf
                        ' returned.
                        If lRecFile Is lRecFileTo Then
                            If rbFileCC.Checked AndAlso lRecFileCC.Text = recfile Then
                                MsgBox(errmsg, MsgBoxStyle.Information)
                            ElseIf rbFileBCC.Checked AndAlso lRecFileBCC.Text = recfile Then
                                MsgBox(errmsg, MsgBoxStyle.Information)
                            Else : Exit Do
                            End If
                        ElseIf lRecFile Is lRecFileCC Then
                            If rbFile.Checked AndAlso lRecFileTo.Text = recfile Then
                                MsgBox(errmsg, MsgBoxStyle.Information)
                            ElseIf rbFileBCC.Checked AndAlso lRecFileBCC.Text = recfile Then
                                MsgBox(errmsg, MsgBoxStyle.Information)
                            Else : Exit Do
                            End If
                        ElseIf lRecFile Is lRecFileBCC Then
                            If rbFile.Checked AndAlso lRecFileTo.Text = recfile Then
                                MsgBox(errmsg, MsgBoxStyle.Information)
                            ElseIf rbFileCC.Checked AndAlso lRecFileCC.Text = recfile Then
                                MsgBox(errmsg, MsgBoxStyle.Information)
                            Else : Exit Do
                            End If
                        Else : Exit Do
                        End If
                    Else : Exit Sub
                    End If
                Loop
                ' The path is stored and the template flagged as changed even when the same file
                ' was chosen again.
                lRecFile.Text = recfile
                templateChanged = True

            Case "bViewRecFile", "bViewRecFileCC", "bViewRecFileBCC"
                Dim lRecFile As Label = IIf(c.Name = "bViewRecFile", lRecFileTo, IIf(c.Name = "bViewRecFileCC", lRecFileCC, lRecFileBCC))
                ' The sel_rec text serves as the label's "no file chosen" value. The file's
                ' existence is checked before TFile.ExecFileFolder opens it.
                If lRecFile.Text <> Nosa("sel_rec") Then
                    If FileIO.FileSystem.FileExists(lRecFile.Text) Then
                        TFile.ExecFileFolder(lRecFile.Text)
                    Else
                        MsgBox(Nosa("file_no_exist") & vbCrLf & lRecFile.Text, MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox(Nosa("sel_recfile"), MsgBoxStyle.Information)
                End If

            Case "bClsFileTo", "bClsFileCC", "bClsFileBCC"
                Dim lRecFile As Label = IIf(c.Name = "bClsFileTo", lRecFileTo, IIf(c.Name = "bClsFileCC", lRecFileCC, lRecFileBCC))
                ' The change flag is set only if a file was shown; the label is reset to the
                ' placeholder either way.
                If lRecFile.Text <> Nosa("sel_rec") Then templateChanged = True
                lRecFile.Text = Nosa("sel_rec")

            Case "bBold"
                ' ExecCommand applies the browser's HTML editing command to the current selection
                ' in the design document.
                wbDesign.Document.ExecCommand("Bold", False, VariantType.Null)

            Case "bItalic"
                wbDesign.Document.ExecCommand("Italic", False, VariantType.Null)

            Case "bUnderline"
                wbDesign.Document.ExecCommand("Underline", False, VariantType.Null)

            Case "bFore"
                ' pColor is placed just under the HTML toolbar, lined up with the clicked button.
                ' Its Tag records F for bFore or B for bBack.
                pColor.Left = pHTMLToolbar.Left + bFore.Left
                pColor.Top = pHTMLToolbar.Top + pHTMLToolbar.Height
                pColor.Visible = True
                pColor.Tag = "F"
                pColor.BringToFront()

            Case "bBack"
                pColor.Left = pHTMLToolbar.Left + bBack.Left
                pColor.Top = pHTMLToolbar.Top + pHTMLToolbar.Height
                pColor.Visible = True
                pColor.Tag = "B"
                pColor.BringToFront()

            Case "bNum"
                wbDesign.Document.ExecCommand("InsertOrderedList", False, VariantType.Null)

            Case "bSymbol"
                wbDesign.Document.ExecCommand("InsertUnorderedList", False, VariantType.Null)

            Case "bDec"
                wbDesign.Document.ExecCommand("Outdent", False, VariantType.Null)

            Case "bInc"
                wbDesign.Document.ExecCommand("Indent", False, VariantType.Null)

            Case "bLeft"
                wbDesign.Document.ExecCommand("JustifyLeft", False, VariantType.Null)

            Case "bCenter"
                wbDesign.Document.ExecCommand("JustifyCenter", False, VariantType.Null)

            Case "bRight"
                wbDesign.Document.ExecCommand("JustifyRight", False, VariantType.Null)

            Case "bLink"
                ' showUI is True here and for InsertImage, so the browser's own dialog asks for
                ' the link or image details.
                wbDesign.Document.ExecCommand("CreateLink", True, VariantType.Null)

            Case "bRLink"
                wbDesign.Document.ExecCommand("Unlink", False, VariantType.Null)

            Case "bImg"
                wbDesign.Document.ExecCommand("InsertImage", True, VariantType.Null)

            Case "bLine"
                ' The rule is inserted by way of the clipboard: the preview loads "<HR>", selects
                ' and copies it, then Ctrl+V is sent to the design view. This replaces whatever
                ' was on the clipboard.
                wbPreview.DocumentText = "<HR>"
                ' DoEvents between steps lets the preview process the new document and each
                ' command before the next one runs.
                Application.DoEvents()
                wbPreview.Document.ExecCommand("SelectAll", False, VariantType.Null)
                Application.DoEvents()
                wbPreview.Document.ExecCommand("Copy", False, VariantType.Null)
                Application.DoEvents()
                ' SendKeys goes to the focused control, so the design browser must be selected
                ' before the paste keystroke.
                wbDesign.Select()
                SendKeys.Send("^v")

            Case "bBackground"
                ' The context menu opens directly below the button.
                cms.Show(bBackground, 0, bBackground.Height)

            Case "bFiles"
                Dim ofd As New System.Windows.Forms.OpenFileDialog
                ofd.Filter = Nosa("all_files")
                ofd.Multiselect = True
                ofd.ShowDialog()
                ' A cancelled dialog leaves FileNames empty, so nothing is attached.
                Dim files As String() = ofd.FileNames
                If files.Length >= 1 Then AttachFiles(files)

            Case "bFolders"
                Dim fbd As New System.Windows.Forms.FolderBrowserDialog
                fbd.Description = Nosa("sel_folder")
                fbd.ShowDialog()
                ' When the dialog is cancelled with no path set, SelectedPath stays empty and no
                ' folder is attached.
                If fbd.SelectedPath.Length >= 1 Then AttachFolder(fbd.SelectedPath)


            Case "bRun"
                With tlvAtts
                    If .Items.Count > 0 Then
                        ' With nothing selected, the first attachment is selected and opened. Each
                        ' item's Tag holds the path that is run.
                        If .SelectedItems.Count < 1 Then .Items(0).Selected = True
                        For Each obj As Object In .SelectedItems
                            TFile.ExecFileFolder(obj.Tag.ToString, AppWinStyle.NormalFocus)
                        Next
                    End If
                End With

            Case "bDel"
                ' The count is compared before and after, so the flag is set only when something
                ' was actually removed.
                Dim c1 As Integer = tlvAtts.Items.Count
                With tlvAtts
                    For Each lx As ListViewItem In .SelectedItems
                        .Items.Remove(lx)
                    Next
                End With
                If c1 <> tlvAtts.Items.Count Then templateChanged = True
            Case "bCls"
                Dim c1 As Integer = tlvAtts.Items.Count
                tlvAtts.Items.Clear()
                ' Images are removed from the end down to index 1 so removals don't shift the
                ' remaining indexes; the image at index 0 is kept.
                For i As Integer = ilAtts.Images.Count - 1 To 1 Step -1
                    ilAtts.Images.RemoveAt(i)
                Next
                ' The flag is set only if the list had items before clearing.
                If c1 <> tlvAtts.Items.Count Then templateChanged = True
        End Select
    End Sub

#End Region

#End Region

End Class
