''' <summary>
''' Adds a macro (caption Nosa("add_macro")) or edits the one selected in MacrosManager, as
''' MacrosManager.Tag says ("A" or "E"); DataService.SaveMacro reads its fields.
''' </summary>
Public Class MacroEditor

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        ' SaveMacro reads the first item as "M" (my information), any other as "O".
        cbCate.Items.Clear()
        cbCate.Items.Add(Nosa("my_info"))
        cbCate.Items.Add(Nosa("other_info"))

        If MacrosManager.Tag.ToString = "A" Then
            Me.Text = Nosa("add_macro")
            tbName.Enabled = True
            tbName.Text = String.Empty
            tbText.Text = String.Empty
            cbCate.SelectedIndex = 0
        Else
            Me.Text = Nosa("edit_macro")
            With MacrosManager.tlv.SelectedItems(0)
                ' A preset keeps its name: SaveMacro finds it by the key in its Tag.
                tbName.Enabled = .Tag Is Nothing
                tbName.Text = .Text
                tbText.Text = .SubItems(1).Text
                cbCate.SelectedIndex = CInt(IIf(.SubItems(2).Text = Nosa("other_info"), 1, 0))
            End With
        End If
        tbText.Select()
        If tbName.Enabled Then tbName.Select()
    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOK.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        If SaveMacro() Then Close()
    End Sub

    Public Function CheckMacro() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        If tbName.Text.Trim.Length < 1 Then
            MsgBox(Nosa("mac_no_name"), MsgBoxStyle.Information)
            tbName.Select()
            Return False
        End If
        If tbText.Text.Trim.Length < 1 Then
            MsgBox(Nosa("mac_no_text"), MsgBoxStyle.Information)
            tbText.Select()
            Return False
        End If
        ' The manager lists every macro by the name the user sees (presets too); the macro being
        ' edited, the selected one, may keep its own.
        For Each lvi As ListViewItem In MacrosManager.tlv.Items
            If lvi.Text = tbName.Text.Trim AndAlso (Me.Text = Nosa("add_macro") OrElse Not lvi.Selected) Then
                MsgBox(Nosa("item_exist"), MsgBoxStyle.Information)
                tbName.Select()
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        For Each ctl As Control In Me.Controls
            If ctl.AccessibleDescription IsNot Nothing AndAlso ctl.AccessibleDescription.Length > 0 Then ctl.Text = Nosa(ctl.AccessibleDescription)
        Next
    End Sub
End Class
