' Keeps a list of mail recipients, one per line, in the file at promptFile and shows them in the
' list box lb, where they can be added, deleted, found and edited through buttons, keys and
' double-click. Each add, delete or edit changes the file and lb together and then calls
' LoadPrompts. When there are no recipients, lb holds only the placeholder _noRec. The add path
' removes that placeholder, and the other paths check for it at index 0. Handlers ignore runtime
' errors unless startPath ends in "Debug".
Imports System.Text
Imports System.IO
Imports System.Net.Mail

Public Class PromptsManager
    ''' <summary>
    ''' Text of the placeholder that is shown as the only item when there are no recipients;
    ''' comparing item 0 with it is how the handlers detect an empty list.
    ''' </summary>
    Private _noRec As String = SelfService.Nosa("rec_main")

    Private Sub ShowHelp()
        ' Outside a Debug path, On Error Resume Next is active, so a failure to open the help page
        ' is ignored.
        If Not startPath Like "*Debug" Then On Error Resume Next
        Shell("explorer ""http://www.vendor.example/help/manual/extra-notes.htm#input""", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    ''' <summary>
    ''' One handler serves all four buttons and is also called directly by the key and double-click
    ''' handlers, so it picks its action from the sender control's Name rather than from the event.
    ''' </summary>
    Public Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAdd.Click, bDel.Click, bFind.Click, bEdit.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        Select Case DirectCast(sender, Control).Name

            Case "bAdd"
                Dim rec As String, recip As MailAddress
                ' Prompts again until the entry parses and is not already listed; an empty or
                ' blank answer cancels without any change.
                While True
                    rec = InputBox(SelfService.Nosa("valid_rec")).Trim
                    If rec.Length < 1 Then Exit Sub

                    recip = SelfService.CheckGetRecip(rec)
                    If recip Is Nothing Then
                        MsgBox(SelfService.Nosa("valid_rec"), MsgBoxStyle.Information)
                        Continue While
                    End If

                    If recip.DisplayName.Trim.Length < 1 Then
                        rec = recip.User & " <" & recip.Address & ">"
                    Else
                        rec = recip.DisplayName & " <" & recip.Address & ">"
                    End If

                    ' FindStringExact ignores case, so an entry that differs only in letter case
                    ' counts as a duplicate.
                    If lb.FindStringExact(rec) > -1 Then
                        MsgBox(SelfService.Nosa("item_exist"), MsgBoxStyle.Information)
                        Continue While
                    Else
                        Exit While
                    End If
                End While

                ' The placeholder has to go before the first real entry is added, or it would stay
                ' in the list next to it.
                If lb.Items(0).ToString = _noRec Then lb.Items.RemoveAt(0)

                lb.SelectedIndex = -1
                ' Items.Add returns the new index, so after the selection is cleared the new entry
                ' becomes the only selected item.
                lb.SetSelected(lb.Items.Add(rec), True)
                ' Appending with a trailing CRLF keeps every entry on a whole line of its own,
                ' which the replacements in delete and edit depend on.
                Dim st As New StreamWriter(promptFile, True, Encoding.UTF8)
                st.Write(rec & vbCrLf)
                st.Close()
                LoadPrompts()

            Case "bDel"
                If lb.Items(0).ToString = _noRec Then
                    MsgBox(SelfService.Nosa("rec_del"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                If MsgBox(SelfService.Nosa("del_rec_p"), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Dim rs As String = String.Empty
                    Dim sr As New StreamReader(promptFile, Encoding.UTF8)
                    ' A CRLF is put in front so that the first line can match too, and
                    ' Substring(2) removes it again; for example, deleting b from "a\r\nb\r\n"
                    ' gives "\r\na\r\nb\r\n", then "\r\na\r\n", then "a\r\n".
                    rs = sr.ReadToEnd
                    sr.Close()
                    ' The loop walks from the end so that RemoveAt does not shift the indexes of
                    ' items that are still to be checked.
                    For i As Integer = lb.Items.Count - 1 To 0 Step -1
                        If lb.GetSelected(i) Then
                            ' Each entry is removed together with its trailing CRLF, the line
                            ' ending it is written with, so no blank line is left. Only a whole
                            ' line is matched, so another entry that ends with the same text stays.
                            rs = (vbCrLf & rs).Replace(vbCrLf & lb.Items(i).ToString & vbCrLf, vbCrLf).Substring(2)
                            lb.Items.RemoveAt(i)
                        End If
                    Next
                    Dim sw As New StreamWriter(promptFile, False, Encoding.UTF8)
                    sw.Write(rs)
                    sw.Close()
                    ' Puts the placeholder back when every entry was deleted, so item 0 is always
                    ' there for the checks above.
                    If lb.Items.Count < 1 Then lb.Items.Add(_noRec)
                    lb.SelectedIndex = 0
                    LoadPrompts()
                End If

            Case "bFind"
                If lb.Items(0).ToString = _noRec Then
                    MsgBox(SelfService.Nosa("rec_find"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Matching is a case-insensitive substring test, so "x.org" selects every entry
                ' that contains it; earlier selections are cleared first.
                Dim rec As String = InputBox(SelfService.Nosa("input_rec")).Trim.ToLower
                If rec.Length < 1 Then Exit Sub
                Dim c As Integer = lb.Items.Count - 1
                lb.SelectedIndex = -1
                For i As Integer = 0 To c
                    If lb.Items(i).ToString.ToLower.Contains(rec) Then lb.SetSelected(i, True)
                Next

            Case "bEdit"
                If lb.Items(0).ToString = _noRec Then
                    MsgBox(SelfService.Nosa("rec_edit"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                If lb.SelectedIndex < 0 Then
                    MsgBox(SelfService.Nosa("sel_edit"), MsgBoxStyle.Information)
                    Exit Sub
                End If

                Dim rec As String, recip As MailAddress
                While True
                    ' The prompt starts with the selected entry's text, so the user edits it in
                    ' place.
                    rec = InputBox(SelfService.Nosa("valid_rec"), , lb.SelectedItem.ToString).Trim
                    If rec.Length < 1 Then Exit Sub

                    recip = SelfService.CheckGetRecip(rec)
                    If recip Is Nothing Then
                        MsgBox(SelfService.Nosa("valid_rec"), MsgBoxStyle.Information)
                        Continue While
                    End If

                    If recip.DisplayName.Trim.Length < 1 Then
                        rec = recip.User & " <" & recip.Address & ">"
                    Else
                        rec = recip.DisplayName & " <" & recip.Address & ">"
                    End If

                    ' If the answer equals the current entry, ignoring case, the edit ends without
                    ' writing anything, so a change in letter case alone is not saved.
                    If lb.SelectedItem.ToString.Trim.ToLower = rec.ToLower() Then Exit Sub
                    If lb.FindStringExact(rec) > -1 Then
                        MsgBox(SelfService.Nosa("item_exist"), MsgBoxStyle.Information)
                        Continue While
                    Else
                        Exit While
                    End If
                End While

                Dim s As String = String.Empty
                Dim sr As New StreamReader(promptFile, Encoding.UTF8)
                s = sr.ReadToEnd()
                sr.Close()
                ' The old entry's line is swapped for the new one in the file, then the list item
                ' is updated to match.
                s = (vbCrLf & s).Replace(vbCrLf & lb.SelectedItem.ToString & vbCrLf, vbCrLf & rec & vbCrLf).Substring(2)
                Dim sw As New StreamWriter(promptFile, False, Encoding.UTF8)
                sw.Write(s)
                sw.Close()
                ' Assigning by index replaces the item where it is, keeping its position in the
                ' list.
                lb.Items(lb.SelectedIndex) = rec
                LoadPrompts()

        End Select
    End Sub

    ''' <summary>
    ''' Fills lb from prompts and skips blank entries, so the placeholder appears only when there is
    ''' no non-blank entry.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        lb.Items.Clear()
        Dim rec As String
        For Each rec In prompts
            If rec.Trim.Length > 0 Then lb.Items.Add(rec)
        Next

        If lb.Items.Count < 1 Then lb.Items.Add(_noRec)
        lb.SelectedIndex = 0
    End Sub

    Private Sub lb_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.DoubleClick
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Double-clicking an entry opens the same edit prompt as the edit button.
        Buttons_Click(bEdit, New EventArgs)
    End Sub

    Private Sub lb_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lb.KeyUp
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Enter in the list starts an edit, while the form's own KeyUp maps Delete and F3 to
        ' delete and find.
        If e.KeyCode = Keys.Enter Then
            Buttons_Click(bEdit, e)
        End If
    End Sub

    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Delete
                Buttons_Click(Me.bDel, e)
            Case Keys.F3
                Buttons_Click(Me.bFind, e)
        End Select

    End Sub

    ''' <summary>
    ''' Sets the form title and the text of each direct child control from SelfService.Nosa, keyed
    ''' by the control's AccessibleDescription; controls without a description keep their text, and
    ''' controls nested inside containers are not visited.
    ''' </summary>
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.Text = SelfService.Nosa(Me.AccessibleDescription)
        Dim ctl As Control
        For Each ctl In Me.Controls
            If ctl.AccessibleDescription IsNot Nothing AndAlso ctl.AccessibleDescription.Length > 0 Then
                ctl.Text = SelfService.Nosa(ctl.AccessibleDescription)
            End If
        Next
    End Sub
End Class
