' A form for backing up or restoring up to five kinds of user data to or from a folder the user
' picks: the data XML file, the per-user settings file, the templates folder, the prompts file and
' the sent-logs folder. LoadLangText fills the checklist with the texts Nosa returns, and
' Buttons_Click finds out what to copy by comparing each checked item's text with those same Nosa
' results. A restore also reloads the matching in-memory state. Outside a start path ending in
' Debug, errors are suppressed rather than raised.
Imports System.Xml
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.IO
Imports IWshRuntimeLibrary

Public Class BackupRestore

    Private Sub ShowHelp()
        ' When startPath ends in "Debug", no handler is set and errors propagate; otherwise any
        ' error is ignored.
        If Not startPath Like "*Debug" Then On Error Resume Next
        Shell("explorer ""http://www.product.example/help/manual/extra-notes.htm#backup""", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        LoadLangText()

        ' The indexes 0 to 4 rely on LoadLangText, called just above, having added exactly five
        ' items.
        For i As Integer = 0 To 4
            clbOpts.SetItemChecked(i, True)
        Next

    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bBack.Click, bRestore.Click
        ' A step that fails is skipped, as with Resume Next, and its error is kept for the message at the end.
        Dim failed As String = String.Empty
        ' In a Debug start path no handler is set, so a failed copy raises instead of being
        ' collected.
        If Not startPath Like "*Debug" Then On Error GoTo Skip

        Dim mode As String = "B"
        ' Only a sender named bRestore selects restore; any other sender backs up.
        If CType(sender, Control).Name = "bRestore" Then mode = "R"

        If clbOpts.CheckedItems.Count < 1 Then
            MsgBox(Nosa("need_opt"), MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim dlg As New FolderBrowserDialog
        dlg.Description = CStr(IIf(mode = "B", Nosa("for_back"), Nosa("for_restore")))
        dlg.ShowDialog()

        ' Cancelling the dialog leaves SelectedPath empty, so nothing happens.
        If dlg.SelectedPath.Length < 1 Then Exit Sub

        ' A length of 3 means a drive root such as "D:\", which is refused in both modes.
        If dlg.SelectedPath.Length = 3 Then
            MsgBox(IIf(mode = "B", Nosa("back_root"), Nosa("restore_root")), MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf mode = "B" Then
            Dim fso As New FileSystemObject
            If fso.GetFolder(dlg.SelectedPath).Drive.DriveType = DriveTypeConst.CDRom Then
                MsgBox(Nosa("cd"), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            ' No and Cancel both abort, so only an explicit Yes lets the restore overwrite the
            ' current data.
            If MsgBox(Nosa("override"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        '開啟設定裡使用者的XML檔案
        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)

        If CType(sender, Control).Name = "bBack" Then
            For Each optChk As Object In clbOpts.CheckedItems
                Select Case optChk.ToString
                    ' Each Case matches only because LoadLangText put these same Nosa results into
                    ' the list.
                    Case Nosa("basic")
                        If FileIO.FileSystem.FileExists(dlg.SelectedPath & "\amsse.xml") Then
                            ' Only Yes overwrites; No or Cancel skips just this item and goes on
                            ' to the next checked one.
                            If MsgBox(Nosa("exist_basic"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                                Continue For
                            End If
                        End If
                        FileCopy(dataFile, dlg.SelectedPath & "\amsse.xml")

                    Case Nosa("settings")
                        If FileIO.FileSystem.FileExists(dlg.SelectedPath & "\user.config") Then
                            If MsgBox(Nosa("exist_settings"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                                Continue For
                            End If
                        End If
                        FileCopy(config.FilePath, dlg.SelectedPath & "\user.config")

                    Case Nosa("templates")
                        If FileIO.FileSystem.DirectoryExists(dlg.SelectedPath & "\templates") Then
                            If MsgBox(Nosa("exist_templates"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                                Continue For
                            End If
                        End If
                        ' With overwrite set to True, the copy merges into an existing folder and
                        ' replaces files that have the same names.
                        FileIO.FileSystem.CopyDirectory(tPath, dlg.SelectedPath & "\templates", True)

                    Case Nosa("prompts")
                        If FileIO.FileSystem.FileExists(dlg.SelectedPath & "\prompts.txt") Then
                            If MsgBox(Nosa("exist_prompts"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                                Continue For
                            End If
                        End If
                        FileCopy(promptFile, dlg.SelectedPath & "\prompts.txt")

                    Case Nosa("sent_logs")
                        If FileIO.FileSystem.DirectoryExists(dlg.SelectedPath & "\logs") Then
                            If MsgBox(Nosa("exist_log"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                                Continue For
                            End If
                        End If
                        FileIO.FileSystem.CopyDirectory(logPath, dlg.SelectedPath & "\logs", True)
                End Select
            Next
            ' Shown even when every item was skipped, but not after a failed copy.
            If failed.Length > 0 Then MsgBox(failed, MsgBoxStyle.Exclamation) : Exit Sub
            MsgBox(Nosa("backed_up_ok"), MsgBoxStyle.Information)

        Else
            ' Set to True once at least one checked item was found in the chosen folder; it picks
            ' the final message.
            Dim res As Boolean = False
            For Each optChk As Object In clbOpts.CheckedItems
                Select Case optChk.ToString
                    Case Nosa("basic")   'amsse.xml

                        ' A source file that is missing is skipped silently and does not count
                        ' toward res.
                        If FileIO.FileSystem.FileExists(dlg.SelectedPath & "\amsse.xml") Then
                            FileCopy(dlg.SelectedPath & "\amsse.xml", dataFile)

                            ' The file is reloaded into xd only after the copy, and the menus are
                            ' rebuilt from xd afterwards, so this order keeps the UI in step with
                            ' the restored file.
                            xd.Load(dataFile)

                            LoadSMTPsMain()
                            LoadSignsMain()
                            LoadMacrosMenu("Main")
                            res = True
                        End If

                    Case Nosa("settings")  'user.config

                        If FileIO.FileSystem.FileExists(dlg.SelectedPath & "\user.config") Then
                            FileCopy(dlg.SelectedPath & "\user.config", config.FilePath)
                            ' Without Reload, My.Settings would keep the values it held before the
                            ' settings file was replaced.
                            My.Settings.Reload()
                            res = True
                        End If

                    Case Nosa("templates")

                        If FileIO.FileSystem.DirectoryExists(dlg.SelectedPath & "\templates") Then
                            ' Files in tPath that are not in the backup are left in place.
                            FileIO.FileSystem.CopyDirectory(dlg.SelectedPath & "\templates", tPath, True)
                            res = True
                        End If
                    Case Nosa("prompts")
                        If FileIO.FileSystem.FileExists(dlg.SelectedPath & "\prompts.txt") Then
                            FileCopy(dlg.SelectedPath & "\prompts.txt", promptFile)
                            LoadPrompts()
                            res = True
                        End If
                    Case Nosa("sent_logs")
                        If FileIO.FileSystem.DirectoryExists(dlg.SelectedPath & "\logs") Then
                            FileIO.FileSystem.CopyDirectory(dlg.SelectedPath & "\logs", logPath, True)
                            res = True
                        End If

                End Select
            Next
            ' An error message takes priority over both outcome messages, and only the last
            ' error's text is shown because failed is overwritten each time.
            If failed.Length > 0 Then MsgBox(failed, MsgBoxStyle.Exclamation) : Exit Sub
            If res Then
                MsgBox(Nosa("restored_ok"), MsgBoxStyle.Information)
            Else
                MsgBox(Nosa("no_se_data"), MsgBoxStyle.Information)
            End If

        End If
        ' Keeps the normal path from falling through into the error handler.
        Exit Sub
Skip:
        ' Resume Next continues with the statement after the one that failed, so later steps of
        ' the same item, such as the reload calls and setting res, still run.
        failed = Err.Description
        Resume Next
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The form's AccessibleDescription is used as the key for its title.
        Me.Text = Nosa(Me.AccessibleDescription)

        For Each ctl As Control In Me.Controls
            ' Only direct children of the form are visited, and controls with no description keep
            ' their designer text.
            If ctl.AccessibleDescription IsNot Nothing AndAlso ctl.AccessibleDescription.Length > 0 Then ctl.Text = Nosa(ctl.AccessibleDescription)
        Next

        With clbOpts.Items
            ' Clearing first stops repeated calls from adding duplicates, and the order of the Add
            ' calls fixes the indexes 0 to 4 that Me_Load checks.
            .Clear()

            .Add(Nosa("basic"))
            .Add(Nosa("settings"))
            .Add(Nosa("templates"))
            .Add(Nosa("prompts"))
            .Add(Nosa("sent_logs"))
        End With

    End Sub
End Class
