' These handlers drive the message editor on the main form. They apply colours through the
' designer browser's editing commands, and they set or remove the page's background image, colour
' and sound, the sound by rewriting the designer's DocumentText. They also reset every field of a
' new message template. Signature, macro and file text reaches the body through the clipboard,
' then a simulated Ctrl+V into tbBody or wbDesign, whichever rbPlain selects. CreateTemplate holds
' _R2PPrompt False while it fills fields, so Recs_TextChanged shows no prompt list, and it clears
' Declarer.templateChanged last.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml
Imports TSSFL

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves every palette label. Names ending in "C" pass their BackColor name, lMore
    ''' asks for any colour through a ColorDialog, and the rest pass their Tag string. pColor.Tag
    ''' "F" picks the text colour, and any other value picks the highlight colour.
    ''' </summary>
    Private Sub Colors_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lMore.Click, lWh.Click, lAq.Click, lFu.Click, lBlu.Click, lYe.Click, lLi.Click, lRe.Click, lSi.Click, lGra.Click, lTe.Click, lPu.Click, lNa.Click, lOl.Click, lGr.Click, lMa.Click, lBl.Click, lWhC.Click, lAqC.Click, lFuC.Click, _
        lBluC.Click, lYeC.Click, lLiC.Click, lReC.Click, lSiC.Click, lGraC.Click, lTeC.Click, lPuC.Click, lNaC.Click, lOlC.Click, lGrC.Click, lMaC.Click, lBlC.Click
        ' Errors are skipped only when startPath does not end with "Debug", so runs from a Debug
        ' folder stop on the failing line; every handler below repeats this guard.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        Dim ctrl As Control = CType(sender, Control)

        If ctrl.Name Like "*C" Then
            wbDesign.Document.ExecCommand(IIf(pColor.Tag.ToString = "F", "ForeColor", "BackColor").ToString, False, ctrl.BackColor.Name)
        Else
            If ctrl.Name = "lMore" Then
                Dim cd As New ColorDialog
                If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' RGB packs the channels as R + G*256 + B*65536; for example, (255, 128, 0)
                    ' gives 255 + 32768 = 33023.
                    wbDesign.Document.ExecCommand(IIf(pColor.Tag.ToString = "F", "ForeColor", "BackColor").ToString, False, RGB(cd.Color.R, cd.Color.G, cd.Color.B))
                End If
            Else
                wbDesign.Document.ExecCommand(IIf(pColor.Tag.ToString = "F", "ForeColor", "BackColor").ToString, False, ctrl.Tag.ToString)
            End If
        End If

        ' The palette panel hides after every choice, including a cancelled ColorDialog.
        pColor.Visible = False
    End Sub

    Private Sub cms_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cms.ItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' The menu is hidden first so it does not stay open over the dialogs below.
        cms.Visible = False

        Select Case e.ClickedItem.Name
            Case "tsmiPic"

                Dim ofd As New OpenFileDialog
                Dim sFile As String = String.Empty
                ofd.Filter = SelfService.Nosa("img_all")
                ofd.Multiselect = False
                ofd.ShowDialog()
                sFile = ofd.FileName

                ' A cancelled dialog leaves FileName empty, and the page stays unchanged.
                If sFile.Length < 1 Then Exit Sub
                ' The body's background attribute gets the local file path as it is.
                wbDesign.Document.Body.SetAttribute("background", sFile)

            Case "tsmiCol"

                Dim cd As New ColorDialog

                If cd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    wbDesign.Document.BackColor = cd.Color
                End If

            Case "tsmiSound"

                Dim sFile As String = String.Empty
                Dim sTimes As String = String.Empty
                Dim ofd As New OpenFileDialog
                ofd.Filter = SelfService.Nosa("audio_all")
                ofd.Multiselect = False
                ofd.ShowDialog()
                sFile = ofd.FileName

                If sFile.Length < 1 Then Exit Sub

                ' The prompt repeats until the input is empty (cancelled or cleared) or numeric;
                ' non-numeric text asks again.
                While True
                    sTimes = InputBox(SelfService.Nosa("play_times"), "", "1")

                    If sTimes.Length < 1 Then Exit Sub

                    If IsNumeric(sTimes) Then
                        ' The removal branch runs first, so the page keeps at most one BGSOUND
                        ' tag.
                        cms_ItemClicked(tsmiRSound, New ToolStripItemClickedEventArgs(tsmiRSound))
                        ' The removal sets DocumentText, which loads in the background. DoEvents lets
                        ' it load, so the html text read below no longer holds the old tag.
                        Application.DoEvents()

                        Dim html As String = wbDesign.DocumentText
                        ' Lower-casing finds the closing body tag in any case. For
                        ' "<html><body>x</body></html>", idx is 13, so Left gives "<html><body>x"
                        ' and Right gives "</body></html>".
                        Dim idx As Integer = html.ToLower.IndexOf("</body>")

                        Application.DoEvents()
                        wbDesign.AllowNavigation = True
                        ' Navigation is switched on and a blank document opened before
                        ' DocumentText is replaced with the rebuilt page.
                        wbDesign.Document.OpenNew(True)

                        ' When there is no closing body tag, or it sits at position 0, the tag is
                        ' appended at the end of the text instead.
                        If idx > 0 Then
                            ' A count of 0 writes loop=infinite; any other count is written as the
                            ' number, so "3" gives loop=3.
                            wbDesign.DocumentText = Strings.Left(html, idx) & vbCrLf & "<BGSOUND src=""" & sFile & """ loop=" & _
                                IIf(CInt(sTimes) = 0, "infinite", CInt(sTimes)) & ">" & vbCrLf & Strings.Right(html, html.Length - idx)
                        Else
                            wbDesign.DocumentText = html & vbCrLf & "<BGSOUND src=""" & sFile & """ loop=" & _
                                IIf(CInt(sTimes) = 0, "infinite", CInt(sTimes)) & ">" & vbCrLf
                        End If

                        Application.DoEvents()

                        ' Only the first numeric answer is used.
                        Exit Sub
                    End If
                End While

            Case "tsmiRPic"
                wbDesign.Document.Body.SetAttribute("background", "")

            Case "tsmiRCol"
                wbDesign.Document.Body.SetAttribute("bgColor", "")

            Case "tsmiRSound"

                ' The upper-cased search finds the tag in any case. Only the first BGSOUND tag is
                ' removed, and a page without one is left untouched.
                Dim iStart As Integer = wbDesign.DocumentText.ToUpper.IndexOf("<BGSOUND")

                If iStart < 0 Then Exit Sub

                Dim front As String = Strings.Left(wbDesign.DocumentText, iStart)
                Dim rear As String = Strings.Right(wbDesign.DocumentText, wbDesign.DocumentText.Length - iStart)

                ' rear begins at "<BGSOUND", so cutting through its first ">" drops the whole tag.
                ' For "a<BGSOUND src=x>b", front is "a", rear becomes "b", and the result is "ab".
                iStart = rear.IndexOf(">")
                rear = rear.Substring(iStart + 1)

                wbDesign.AllowNavigation = True
                wbDesign.Document.OpenNew(True)

                wbDesign.DocumentText = front & rear

        End Select
    End Sub

    ''' <summary>
    ''' Toolbar buttons are all routed to ToolbarClicked, which the shortcut menu below also calls.
    ''' </summary>
    Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ToolbarClicked(e.ClickedItem)
    End Sub

    ''' <summary>
    ''' Resets the subject, recipients, properties, attachments, schedule and body for a new
    ''' message. It then adds the default signature if settings allow, and finally sets the mail
    ''' type.
    ''' </summary>
    Private Sub CreateTemplate()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        'R2P: prompt before a rich-to-plain switch drops the formatting
        _R2PPrompt = False
        Me.Text = EFN & " - " & SelfService.Nosa("unsaved_t")

        'defSMTP
        If My.Settings.defSMTP.Length > 0 Then
            cbAcc.Text = My.Settings.defSMTP
        End If

        'subject
        tbSubject.Text = ""

        'recs
        rbFile.Checked = True : rbFileCC.Checked = True : rbFileBCC.Checked = True

        lRecFileTo.Text = SelfService.Nosa("sel_rec") : lRecFileCC.Text = SelfService.Nosa("sel_rec") : lRecFileBCC.Text = SelfService.Nosa("sel_rec")
        tbTo.Text = "" : tbCC.Text = "" : tbBCC.Text = ""

        'properties
        rbNormal.Checked = True
        cbRRR.Checked = False

        'attachments
        tlvAtts.Items.Clear()
        ' Counting down keeps indices still to visit from shifting, and the image at index 0 is
        ' kept.
        For i As Integer = ilAtts.Images.Count - 1 To 1 Step -1
            ilAtts.Images.RemoveAt(i)
        Next

        'schedule
        tlvSche.Items.Clear()

        rbActual.Checked = True
        cbOBO.Checked = False

        'body
        tbBody.Text = ""
        tbSource.Text = ""
        cbFontName.Text = My.Settings.defFont
        cbFontSize.Text = My.Settings.defSize

        wbDesign.AllowNavigation = True
        wbDesign.Document.OpenNew(True)

        tcR.SelectedIndex = 0

        Dim ffTextBody As New FontFamily(cbFontName.Text)

        ' Points become pixels at 96 per 72. For example, a size of 12 becomes 12 / 72 * 96 = 16
        ' px. The font uses Regular style if the family has it, else Italic.
        tbBody.Font = New Font(ffTextBody, CInt(cbFontSize.Text) / 72 * 96, _
                               CInt(IIf(ffTextBody.IsStyleAvailable(FontStyle.Regular), _
                                        FontStyle.Regular, FontStyle.Italic)), GraphicsUnit.Pixel)

        'signature
        Dim fontSize As String = String.Empty

        ' Point sizes map to HTML font sizes 1 to 7. Any other size leaves fontSize empty, and the
        ' size attribute then has no value.
        Select Case My.Settings.defSize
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

        ' The designer starts as an empty font element in the default face and size.
        wbDesign.DocumentText = "<html><body><font face=""" & My.Settings.defFont & """ size=" & fontSize & "></font></body></html>"

        ' Every jump to jmpSign skips the signature and also skips copying the page into tbSource
        ' and wbPreview. Jumps happen when signing is off, the name is blank, the signature is not
        ' found, or its file is missing.
        If Not My.Settings.addSign Then GoTo jmpSign

        If My.Settings.defSign.Trim.Length < 1 Then GoTo jmpSign

        Dim xn As XmlNode = DataService.QuerySign(My.Settings.defSign)
        If xn Is Nothing Then GoTo jmpSign

        Dim str As String = xn.Attributes("content").Value

        ' Type "T" holds the signature text itself; any other type holds a file path.
        If xn.Attributes("type").Value = "T" Then
            tbBody.Text = str
            wbDesign.DocumentText = "<html><body><font face=""" & My.Settings.defFont & """ size=" & fontSize & ">" & tbBody.Text & "</font></body></html>"
        Else
            If Not FileIO.FileSystem.FileExists(str) Then GoTo jmpSign

            ' The file is read with Encoding.Default, the system's ANSI code page.
            Dim sr As New System.IO.StreamReader(str, System.Text.Encoding.Default)
            Dim sbText As String = sr.ReadToEnd()
            sr.Close()
            sr = Nothing

            ' The extension test ignores case. An .htm or .html file becomes the whole page, and
            ' DoEvents lets it load before its body text is read into tbBody. Any other file goes
            ' inside the font element.
            If Strings.Right(str.ToLower, 4) = ".htm" OrElse Strings.Right(str.ToLower, 5) = ".html" Then
                wbDesign.DocumentText = sbText
                Application.DoEvents()
                tbBody.Text = wbDesign.Document.Body.InnerText
            Else
                tbBody.Text = sbText
                wbDesign.DocumentText = "<html><body><font face=""" & My.Settings.defFont & """ size=" & fontSize & ">" & sbText & "</font></body></html>"
            End If
        End If

        tbSource.Text = wbDesign.DocumentText
        wbPreview.DocumentText = wbDesign.DocumentText
jmpSign:
        ' The mail type is set while _R2PPrompt is still False.
        If My.Settings.defMailType = "R" Then
            rbRich.Checked = True
        Else
            rbPlain.Checked = True
        End If

        _R2PPrompt = True
        ' This runs last, so the TextChanged events raised while filling the fields do not leave
        ' the template marked as changed.
        Declarer.templateChanged = False
    End Sub

    ''' <summary>
    ''' The signature name is the item text with the Nosa("def") marker removed. A text signature
    ''' with blank content inserts nothing.
    ''' </summary>
    Private Sub tsmiSign_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsmiSign.DropDownItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        tsddbInsert.HideDropDown()

        Dim xn As XmlNode = DataService.QuerySign(e.ClickedItem.Text.Replace(SelfService.Nosa("def"), ""))

        If xn Is Nothing Then Exit Sub
        If xn.Attributes("type").Value = "T" Then '文本
            If xn.Attributes("content").Value.Trim.Length < 1 Then Exit Sub
        End If

        Dim strText As String = String.Empty

        ' The clipboard is cleared before the file check, so a missing file leaves it empty.
        Clipboard.Clear()
        If xn.Attributes("type").Value = "T" Then
            Clipboard.SetText(xn.Attributes("content").Value)
        Else
            If Not FileIO.FileSystem.FileExists(xn.Attributes("content").Value) Then Exit Sub

            Dim sr As New StreamReader(xn.Attributes("content").Value, System.Text.Encoding.Default)
            strText = sr.ReadToEnd
            sr.Close()
            sr = Nothing

            If Strings.Right(xn.Attributes("content").Value.ToLower, 4) = ".htm" OrElse Strings.Right(xn.Attributes("content").Value.ToLower, 5) = ".html" Then
                wbPreview.DocumentText = strText
                Application.DoEvents()
                ' An HTML signature is loaded into wbPreview, then selected and copied, so the
                ' clipboard holds the rendered content. DoEvents between steps lets each load and
                ' command finish.
                wbPreview.Document.ExecCommand("SelectAll", False, VariantType.Null)
                Application.DoEvents()
                wbPreview.Document.ExecCommand("Copy", False, VariantType.Null)
                Application.DoEvents()
            Else
                Clipboard.SetText(strText)
            End If
        End If

        ' Ctrl+V goes to the focused control, so the paste target is chosen by mail type first.
        If rbPlain.Checked Then tbBody.Select() Else wbDesign.Select()

        SendKeys.Send("^v")
    End Sub

    ''' <summary>
    ''' Each macro item is pasted as its text in braces; an item "Name" inserts "{Name}".
    ''' </summary>
    Private Sub Macros_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsmiRec.DropDownItemClicked, tsmiSend.DropDownItemClicked, tsmiMy.DropDownItemClicked, tsmiOth.DropDownItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        tsddbInsert.HideDropDown()

        Clipboard.Clear()
        Clipboard.SetText("{" & e.ClickedItem.Text & "}")

        ' If the subject box has focus, focus stays there, and the macro goes into the subject.
        If tbSubject.Focused Then
        ElseIf rbPlain.Checked Then
            tbBody.Select()
        Else
            wbDesign.Select()
        End If

        SendKeys.Send("^v")
    End Sub

    ''' <summary>
    ''' Inserts a chosen file's contents at the cursor, handling HTML and other files the same way
    ''' as signature files.
    ''' </summary>
    Private Sub tsmiText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiText.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        Dim ofd As New OpenFileDialog
        Dim sFile As String = String.Empty
        ofd.Filter = SelfService.Nosa("sign_filter")
        ofd.Multiselect = False
        ofd.ShowDialog()
        sFile = ofd.FileName

        ' A cancelled dialog leaves FileName empty, and nothing is pasted.
        If sFile.Length < 1 Then Exit Sub

        Dim strText As String = String.Empty

        Dim sr As New StreamReader(sFile, System.Text.Encoding.Default)
        strText = sr.ReadToEnd
        sr.Close()
        sr = Nothing

        If Strings.Right(sFile.ToLower, 4) = ".htm" OrElse Strings.Right(sFile.ToLower, 5) = ".html" Then
            wbPreview.DocumentText = strText
            Application.DoEvents()
            wbPreview.Document.ExecCommand("SelectAll", False, VariantType.Null)
            Application.DoEvents()
            wbPreview.Document.ExecCommand("Copy", False, VariantType.Null)
            Application.DoEvents()
        Else
            Clipboard.SetText(strText)
        End If

        ' The window is made active again after the file dialog, so the keys reach it.
        Me.Activate() : Application.DoEvents()
        If rbPlain.Checked Then tbBody.Select() Else wbDesign.Select()

        SendKeys.Send("^v")
    End Sub

    ''' <summary>
    ''' Shortcut items reuse the toolbar actions, except the log, which opens LogViewer as a modal
    ''' dialog.
    ''' </summary>
    Private Sub tsmiShortcuts_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsmiShortcuts.DropDownItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Select Case e.ClickedItem.Name
            Case "tsmiSendS"
                ToolbarClicked(tsbSend)
            Case "tsmiNewS"
                ToolbarClicked(tsbNew)
            Case "tsmiFindS"
                ToolbarClicked(tsbFind)
            Case "tsmiLogS"
                LogViewer.ShowDialog()
            Case "tsmiOptS"
                ToolbarClicked(tsbOpt)
        End Select
    End Sub

    ''' <summary>
    ''' tbTo, tbCC and tbBCC are also handled by Recs_TextChanged, so both handlers run for those boxes.
    ''' </summary>
    Private Sub TB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSource.TextChanged, tbBody.TextChanged, tbTo.TextChanged, tbCC.TextChanged, tbBCC.TextChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Declarer.templateChanged = True
    End Sub

    ''' <summary>
    ''' Shows a list below the recipient box with the prompts that match what is being typed. The
    ''' list is hidden on every change and stays hidden while _R2PPrompt is False or a template is
    ''' being checked.
    ''' </summary>
    Private Sub Recs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTo.TextChanged, tbCC.TextChanged, tbBCC.TextChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        lbFilter.Visible = False

        If Not _R2PPrompt Then Exit Sub
        If Declarer.checkingTemplate Then Exit Sub

        Dim tb As TextBox = CType(sender, TextBox)
        Dim result As String()

        'display prompt panel if match exists
        result = Filter(Declarer.prompts, GetUserInput(tb), True)

        If result Is Nothing Then
            Exit Sub
        Else
            lbFilter.Items.Clear()

            For Each r As String In result
                ' Blank prompts are skipped, so a result of only blanks shows no list.
                If r.Trim.Length > 0 Then
                    lbFilter.Items.Add(r)
                End If
            Next
        End If

        If lbFilter.Items.Count < 1 Then Exit Sub

        lbFilter.SelectedIndex = 0
        lbFilter.Visible = True

        ' _activeTB records which recipient box the list belongs to.
        _activeTB = tb

        ' The list sits right under the box; a box at Top 40 with Height 20 puts it at 60.
        lbFilter.Top = tb.Top + tb.Height
        lbFilter.BringToFront()
    End Sub
End Class
