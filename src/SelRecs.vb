' Collects mail recipients in a list box and, on OK, appends them to the main form's To, CC or BCC
' box, chosen by this form's Tag. One handler serves every button by switching on the sender's
' control name, and the key handler reuses it for Delete and Ctrl+O. Recipients are imported from
' a chosen file, deduplicated, and can be deleted or cleared. On load, captions are localized and
' the buttons are laid out to fit them.
Imports System.io, System.Net, System.Net.Mail, System.Security
Imports TSSFL, TSSFL.Net, TSSFL.Net.Mail

Public Class SelRecs
    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOpen.Click, bOK.Click, bClear.Click, bDel.Click
        ' Unless the start path ends in "Debug", runtime errors are skipped and execution
        ' continues with the next statement.
        If startPath Like "*Debug" = False Then On Error Resume Next
        Select Case CType(sender, Control).Name
            Case "bOK"
                Dim t As TextBox
                Select Case Tag.ToString
                    Case "bSelRec"
                        t = Main.tbTo
                    Case "bSelRecCC"
                        t = Main.tbCC
                    Case "bSelRecBCC"
                        t = Main.tbBCC
                End Select
                With t
                    For Each item In lb.Items
                        If .Text.Trim.Length < 1 Then
                            .Text = item.ToString
                        ElseIf (", " & .Text.ToLower & ", ").Contains(", " & item.ToString.ToLower & ", ") = False Then
                            .Text &= ", " & item.ToString
                        End If
                    Next
                End With
            Case "bClear"
                lb.Items.Clear()
                lCount.Text = Nosa("sum2") & "0"
                lb.Select()
            Case "bDel"
                ' Iterating backward keeps the indexes still to be checked valid after each
                ' RemoveAt.
                For i As Integer = lb.Items.Count - 1 To 0 Step -1
                    If lb.GetSelected(i) Then lb.Items.RemoveAt(i)
                Next
                lCount.Text = Nosa("sum2") & lb.Items.Count
                lb.Select()
            Case "bOpen"
                Dim file = SelRecFile()
                If file.Length > 0 Then
                    Dim tmp = String.Empty
                    WaitPrompt(Nosa("imping"), Me, lProgress)
                    Dim allAds As New TMailAddressCollection
                    ' The import fills allAds. If it returns any error text, that text is shown
                    ' and nothing is added to the list.
                    Dim errs = ReadRecipientsFromFile(file, True, allAds)
                    If errs.Length > 0 Then
                        MsgBox(errs, MsgBoxStyle.Information)
                    Else
                        For Each item In allAds
                            ' Entries without a display name are listed as the bare address, and
                            ' others as "Name <address>". FindStringExact then keeps out entries
                            ' whose formatted text is already listed.
                            If item.DisplayName.Trim.Length < 1 Then
                                If lb.FindStringExact(item.Address) < 0 Then lb.Items.Add(item.Address)
                            Else
                                tmp = item.DisplayName & " <" & item.Address & ">"
                                If lb.FindStringExact(tmp) < 0 Then lb.Items.Add(tmp)
                            End If
                        Next
                    End If
                    ' This call pairs with the WaitPrompt above and runs whether or not import
                    ' errors were reported.
                    AfterPrompt(Me, lProgress)
                    lCount.Text = Nosa("sum2") & lb.Items.Count
                    lb.Select()
                End If
        End Select
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If startPath Like "*Debug" = False Then On Error Resume Next
        LoadLangText()
        lb.Items.Clear()
        lCount.Text = Nosa("sum2") & "0"
    End Sub
    Private Sub Me_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If startPath Like "*Debug" = False Then On Error Resume Next
        If e.KeyCode = Keys.Delete Then
            ' Passing the button as sender routes the key press through the same name-based
            ' dispatch.
            Buttons_Click(bDel, New EventArgs)
        ElseIf e.Control Then
            Select Case e.KeyCode
                Case Keys.O
                    Buttons_Click(bOpen, New EventArgs)
            End Select
        End If
    End Sub
    Private Sub LoadLangText()
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' AccessibleDescription holds the text key for a caption, and AccessibleName holds the key
        ' for a tooltip.
        Text = Nosa(AccessibleDescription)
        bOpen.AutoSize = False : bDel.AutoSize = False : bClear.AutoSize = False
        ' Buttons are shrunk with AutoSize off, then re-enabled after localizing, so each one fits
        ' its translated caption before 32 pixels of padding are added.
        bOpen.Width = 10 : bDel.Width = 10 : bClear.Width = 10
        For Each item As Control In Me.Controls
            If item.AccessibleDescription IsNot Nothing Then
                If item.AccessibleDescription.Length > 0 Then item.Text = Nosa(item.AccessibleDescription)
            End If
            If item.AccessibleName IsNot Nothing Then
                If item.AccessibleName.Length > 0 Then tt.SetToolTip(item, Nosa(item.AccessibleName))
            End If
        Next
        bOpen.AutoSize = True : bDel.AutoSize = True : bClear.AutoSize = True
        bOpen.Width += 32 : bDel.Width += 32 : bClear.Width += 32
        ' Buttons are chained with 9-pixel gaps, and the form width follows the last one. For
        ' example, bClear at left 200 and width 80 gives a client width of 289 and a list width of
        ' 271.
        bDel.Left = bOpen.Left + bOpen.Width + 9
        bClear.Left = bDel.Left + bDel.Width + 9
        ClientSize = New Size(bClear.Left + bClear.Width + 9, ClientSize.Height)
        lb.Width = ClientSize.Width - 18
        ' OK and Cancel are right-aligned with the same 9-pixel margin.
        bCancel.Left = ClientSize.Width - 9 - bCancel.Width
        bOK.Left = bCancel.Left - 9 - bOK.Width
    End Sub
End Class
