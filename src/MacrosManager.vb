Imports TSSFL.UIControl

''' <summary>
''' Macros manager (toolbar Macros). Lists the presets (grey, their key in Tag) and the user's
''' macros; DataService loads, deletes and saves them.
''' </summary>
Public Class MacrosManager

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        LoadMacros()
    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAdd.Click, bEdit.Click, bDel.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' MacroEditor reads Me.Tag: "A" adds, "E" edits the selected item.
        Select Case CType(sender, Control).Name
            Case "bAdd"
                Me.Tag = "A"
                MacroEditor.ShowDialog()

            Case "bEdit"
                If tlv.SelectedItems.Count < 1 Then
                    MsgBox(Nosa("sel_edit"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                Dim item As ListViewItem = tlv.SelectedItems(0)
                ' SaveMacro edits SelectedItems(0), so that item alone stays selected.
                tlv.SelectedItems.Clear()
                item.Selected = True
                Me.Tag = "E"
                MacroEditor.ShowDialog()

            Case "bDel"
                DelMacros()
        End Select
    End Sub

    Private Sub tlv_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles tlv.ColumnClick
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Each click flips the direction. The first click, from no sorting, gives ascending.
        If tlv.Sorting = SortOrder.Ascending Then
            tlv.Sorting = SortOrder.Descending
        Else
            tlv.Sorting = SortOrder.Ascending
        End If
        tlv.ListViewItemSorter = New ListViewItemComparer(e.Column, tlv.Sorting)
    End Sub

    Private Sub tlv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlv.DoubleClick
        If Not startPath Like "*Debug" Then On Error Resume Next
        Buttons_Click(bEdit, e)
    End Sub

    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' KeyPreview lets the key act from anywhere on the form.
        If e.KeyCode = Keys.Delete Then Buttons_Click(bDel, e)
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.Text = Nosa(Me.AccessibleDescription)
        For Each ctl As Control In Me.Controls
            If ctl.AccessibleDescription IsNot Nothing AndAlso ctl.AccessibleDescription.Length > 0 Then ctl.Text = Nosa(ctl.AccessibleDescription)
        Next
        ' Column headers take their keys from their Tags.
        For Each col As ColumnHeader In tlv.Columns
            If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Length > 0 Then col.Text = Nosa(col.Tag.ToString)
        Next
    End Sub
End Class
