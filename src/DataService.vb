Imports System.Xml
Imports TSSFL.Utility
Imports TSSFL.UIControl
Imports FileIO = Microsoft.VisualBasic.FileIO

''' <summary>
''' Keeps the SE_DATA records for signatures, SMTP accounts, proxies and macros in step with the
''' list views, menus and My.Settings defaults of the Main, Options and MacrosManager forms. Each
''' write path edits a node under xd("SE_DATA"), calls xd.Save(dataFile), then refreshes the
''' controls that show that record. Templates, the recipient prompt file, the daily log files and
''' the resend file are read and written as separate files. Most methods catch their own errors and
''' show a message box, so callers get Nothing or False instead of an exception.
''' </summary>
Module DataService
    ''' <summary>
    ''' Finds the first child of /SE_DATA/Signs whose name attribute equals name exactly; XPath
    ''' string equality is case-sensitive, and the element's own name (S1, S2...) plays no part. No
    ''' match gives Nothing. If the expression cannot be built, for example because name contains a
    ''' double quote, the error is shown and the function falls through to return Nothing, the
    ''' default for a Function with no Return on that path.
    ''' </summary>
    Public Function QuerySign(ByVal name As String) As XmlNode
        Try
            Return xd.SelectSingleNode("/SE_DATA/Signs/*[@name=""" & name & """]")
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Looks up an SMTP account by its email attribute, which the Options list shows in column 2
    ''' and which serves as the account key throughout this module. When two accounts share an
    ''' email, only the first in document order is returned, so deleting or editing the second one
    ''' is not possible through this lookup. An error shows a message and returns Nothing.
    ''' </summary>
    Public Function QuerySMTP(ByVal email As String) As XmlNode
        Try
            Return xd.SelectSingleNode("/SE_DATA/SMTPs/*[@email = """ & email & """]")
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' A proxy is identified by server, port and user together, and all three predicates must match
    ''' as exact strings. A port stored as "080" therefore does not match a row showing "80", and
    ''' the server comparison here is case-sensitive. No match gives Nothing; an error shows a
    ''' message and also returns Nothing.
    ''' </summary>
    Public Function QueryProxy(ByVal server As String, ByVal port As String, ByVal user As String) As XmlNode
        Try
            Return xd.SelectSingleNode("/SE_DATA/Proxies/*[@server = """ & server & """]" & _
                                       "[@port = """ & port & """]" & _
                                       "[@user = """ & user & """]")
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Callers pass either the name shown in the list or, for preset macros, the raw key kept in
    ''' the list item's Tag, such as "_my_first_". Both forms work because the name attribute holds
    ''' whichever one was stored.
    ''' </summary>
    Public Function QueryMacro(ByVal name As String) As XmlNode
        Try
            Return xd.SelectSingleNode("/SE_DATA/Macros/*[@name = """ & name & """]")
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the selected user macros from the data and from MacrosManager.tlv, then rebuilds the
    ''' Main macro menu. Preset rows are passed over, even when selected.
    ''' </summary>
    Public Sub DelMacros()
        With MacrosManager.tlv
            ' An empty list exits without any message, unlike the other Del methods, which explain
            ' why nothing happened.
            If .Items.Count < 1 Then Exit Sub
            If .SelectedItems.Count > 0 Then
                ' Only Yes proceeds; both No and Cancel abort the delete.
                If MsgBox(Nosa("del_mac_p"), _
                          MsgBoxStyle.Question _
                          Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then Exit Sub
            Else
                MsgBox(Nosa("sel_mac_d"), _
                       MsgBoxStyle.Information)
                Exit Sub
            End If

            Try
                Dim xnM As XmlNode
                For Each lvi As ListViewItem In .SelectedItems
                    ' LoadMacros paints rows with preset="Y" gray, so preset macros survive a
                    ' delete even when selected.
                    If lvi.ForeColor = Color.Gray Then Continue For
                    ' A preset row shows Nosa text and keeps its stored key in Tag, so the Tag
                    ' value must be used for the lookup; a user macro is stored under its
                    ' displayed name.
                    If lvi.Tag IsNot Nothing Then
                        xnM = QueryMacro(lvi.Tag.ToString)
                    Else
                        xnM = QueryMacro(lvi.Text)
                    End If
                    ' xnM has to be a child of Macros. If the lookup found nothing, RemoveChild
                    ' throws and the catch ends the loop, leaving the remaining selected rows
                    ' untouched.
                    xd("SE_DATA")("Macros").RemoveChild(xnM)
                    ' The file is saved after every single removal, so macros removed before a
                    ' later failure stay removed on disk.
                    xd.Save(dataFile)
                    .Items.Remove(lvi)
                Next

                ' Reselecting the first row keeps a current item in the manager after the selected
                ' rows are gone.
                If .Items.Count > 0 Then .Items.Item(0).Selected = True

                ' Only the Main menu is rebuilt here; the Options context menu keeps its entries
                ' until it is reloaded with "Opt".
                LoadMacrosMenu("Main")
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Deletes every selected SMTP account, saves once, and makes sure a default account still
    ''' exists in My.Settings.defSMTP.
    ''' </summary>
    Public Sub DelSMTPs()
        With Options.lvSMTPs
            If .Items.Count < 1 Then
                MsgBox(Nosa("no_smtp_del"), MsgBoxStyle.Information)
                Exit Sub
            End If
            If .SelectedItems.Count < 1 Then
                MsgBox(Nosa("sel_smtp_del"), MsgBoxStyle.Information)
                Exit Sub
            End If

            If MsgBox(Nosa("del_smtp_p"), _
                      MsgBoxStyle.Question _
                      Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes _
            Then Exit Sub

            Try
                Dim xn As XmlNode
                For Each lvi As ListViewItem In .SelectedItems
                    ' Column 2 holds the email, which is the key QuerySMTP searches on; LoadSMTPs
                    ' fills the columns as server, port, email.
                    xn = QuerySMTP(lvi.SubItems(2).Text)
                    xd("SE_DATA")("SMTPs").RemoveChild(xn)
                    lvi.Remove()
                Next

                ' A single save after the loop; if a removal throws, the removals made in memory
                ' before it are not written by this call.
                xd.Save(dataFile)

                ' Refreshes Main.cbAcc so that deleted addresses drop out of the account list.
                LoadSMTPsMain()

                ' A bold row marks the default account. If one survives the delete, the settings
                ' are already correct and the method returns here, skipping the second refresh.
                For Each lvi As ListViewItem In .Items
                    If lvi.Font.Bold Then Exit Sub
                Next

                ' The default was deleted, so the first remaining row is promoted. For example,
                ' deleting the bold account out of three makes the first of the other two bold and
                ' stores its email in defSMTP.
                If .Items.Count > 0 Then
                    .Items.Item(0).Font = New Font(.Items.Item(0).Font, .Items.Item(0).Font.Style Or FontStyle.Bold)
                    My.Settings.defSMTP = .Items.Item(0).SubItems(2).Text
                Else
                    ' With no accounts left, the default is cleared so LoadSMTPs and LoadSMTPsMain
                    ' have nothing to match.
                    My.Settings.defSMTP = ""
                End If
                My.Settings.Save()

                ' The second refresh lets cbAcc fall back to the new defSMTP when its text became
                ' empty.
                LoadSMTPsMain()
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Deletes the selected proxies, saves once, and keeps My.Settings.defProxy pointing at an
    ''' existing row.
    ''' </summary>
    Public Sub DelProxies()
        With Options.lvProxies
            If .Items.Count < 1 Then
                MsgBox(Nosa("no_proxy_del"), MsgBoxStyle.Information)
                Exit Sub
            End If
            If .SelectedItems.Count < 1 Then
                MsgBox(Nosa("sel_proxy_del"), MsgBoxStyle.Information)
                Exit Sub
            End If

            If MsgBox(Nosa("del_proxy_p"), _
                      MsgBoxStyle.Question _
                      Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes _
            Then Exit Sub

            Try
                Dim xn As XmlNode
                For Each lvi As ListViewItem In .SelectedItems
                    ' Server, port and user from columns 0, 1 and 2 form the key QueryProxy needs;
                    ' all three must match the stored attributes exactly.
                    xn = QueryProxy(lvi.Text, lvi.SubItems(1).Text, lvi.SubItems(2).Text)
                    xd("SE_DATA")("Proxies").RemoveChild(xn)
                    lvi.Remove()
                Next

                xd.Save(dataFile)

                ' No proxies left clears the default; an existing bold row means the default
                ' survived and the method returns without saving settings.
                If .Items.Count < 1 Then
                    My.Settings.defProxy = ""
                Else
                    For Each lvi As ListViewItem In .Items
                        If lvi.Font.Bold Then Exit Sub
                    Next

                    .Items.Item(0).Font = New Font(.Items.Item(0).Font, .Items.Item(0).Font.Style Or FontStyle.Bold)
                    ' defProxy is server, port and user joined by tabs, for example
                    ' "host<Tab>8080<Tab>user1"; LoadProxies splits it the same way to find the
                    ' bold row.
                    My.Settings.defProxy = .Items.Item(0).Text & vbTab & .Items.Item(0).SubItems(1).Text & vbTab & .Items.Item(0).SubItems(2).Text
                End If

                My.Settings.Save()
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Deletes one signature from data and list, refreshes the Main signature menu, and either
    ''' resets the editor when none remain or re-establishes a default.
    ''' </summary>
    Public Sub DelSign()
        With Options
            If .lvSigns.Items.Count < 1 Then
                MsgBox(Nosa("no_sign_del"), MsgBoxStyle.Information)
                Exit Sub
            End If
            If .lvSigns.SelectedItems.Count < 1 Then
                MsgBox(Nosa("sel_sign_del"), MsgBoxStyle.Information)
                Exit Sub
            End If

            If MsgBox(Nosa("del_sign_p"), _
                      MsgBoxStyle.Question _
                      Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes _
            Then Exit Sub

            Try
                ' Only SelectedItems(0) is deleted, even when several rows are selected.
                Dim xn As XmlNode = QuerySign(.lvSigns.SelectedItems(0).Text)
                xd("SE_DATA")("Signs").RemoveChild(xn)
                xd.Save(dataFile)

                .lvSigns.Items.Remove(.lvSigns.SelectedItems(0))

                ' The Main signature menu is rebuilt from the data before defSign is updated
                ' below.
                LoadSignsMain()

                ' With no signatures left, the editor fields are reset to an empty text signature
                ' and disabled, and the default is cleared.
                If .lvSigns.Items.Count < 1 Then
                    My.Settings.defSign = ""
                    .tbSign.Text = ""
                    .rbText.Checked = True
                    .tbFile.Text = ""
                    .SetSignEnable(False)
                Else
                    ' A surviving bold row means the default still exists, so nothing more is
                    ' needed and the settings are not saved again.
                    For Each lvi As ListViewItem In .lvSigns.Items
                        If lvi.Font.Bold Then Exit Sub
                    Next

                    ' Otherwise the first row becomes the default by bolding it and storing its
                    ' name in defSign.
                    .lvSigns.Items.Item(0).Font = New Font(.lvSigns.Items.Item(0).Font, .lvSigns.Items.Item(0).Font.Style Or FontStyle.Bold)
                    My.Settings.defSign = .lvSigns.Items.Item(0).Text
                End If

                My.Settings.Save()
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds MacrosManager.tlv from the Macros records with three columns: name, text and
    ''' category label.
    ''' </summary>
    Public Sub LoadMacros()
        Try
            Dim lvi As ListViewItem
            Dim value As String = String.Empty
            With MacrosManager.tlv
                .Items.Clear()
                ' The sorter is removed while rows are added and a new comparer is installed only
                ' after the list is filled.
                .ListViewItemSorter = Nothing
                For Each xeM As XmlElement In xd("SE_DATA")("Macros").ChildNodes
                    value = xeM.GetAttribute("name")
                    ' Like "_*_" matches names that start and end with an underscore, such as
                    ' "_my_first_". These preset keys are shown through Nosa, and the raw key goes
                    ' into Tag so later lookups can still find the node.
                    If value Like "_*_" Then
                        lvi = .Items.Add(Nosa(value))
                        lvi.Tag = value
                    Else
                        lvi = .Items.Add(value)
                    End If
                    ' The date and time presets show the current moment instead of stored text:
                    ' "D" is the long date, "T" the long time, "d" the short date and "t" the
                    ' short time, all in the current culture. The match is made against the Nosa
                    ' text of each key, which is what the row now shows.
                    Select Case lvi.Text
                        Case Nosa("_long_")
                            lvi.SubItems.Add(Format(Now, "D"))
                        Case Nosa("_longt_")
                            lvi.SubItems.Add(Format(Now, "T"))
                        Case Nosa("_longdt_")
                            lvi.SubItems.Add(Format(Now, "D") & " " & Format(Now, "T"))
                        Case Nosa("_short_")
                            lvi.SubItems.Add(Format(Now, "d"))
                        Case Nosa("_shortt_")
                            lvi.SubItems.Add(Format(Now, "t"))
                        Case Nosa("_shortdt_")
                            lvi.SubItems.Add(Format(Now, "d") & " " & Format(Now, "t"))
                        Case Else
                            ' Stored text can itself be a key, such as "_jack_" as written by
                            ' UpgradeDb, and is then shown through Nosa.
                            value = xeM.GetAttribute("text")
                            If value Like "_*_" Then
                                lvi.SubItems.Add(Nosa(value))
                            Else
                                lvi.SubItems.Add(value)
                            End If
                    End Select
                    ' Category letters R, S, M and O map to labels. An unknown letter adds no
                    ' third column.
                    Select Case xeM.GetAttribute("category")
                        Case "R"
                            lvi.SubItems.Add(Nosa("rec_info"))
                        Case "S"
                            lvi.SubItems.Add(Nosa("send_dt"))
                        Case "M"
                            lvi.SubItems.Add(Nosa("my_info"))
                        Case "O"
                            lvi.SubItems.Add(Nosa("other_info"))
                    End Select
                    ' Gray marks a preset row, which DelMacros refuses to delete.
                    If xeM.GetAttribute("preset") = "Y" Then
                        lvi.ForeColor = Color.Gray
                    End If
                Next
                ' A ListViewItemComparer built with column 2 and the list's current Sorting is
                ' attached only now, after the rows exist.
                .ListViewItemSorter = New ListViewItemComparer(2, .Sorting)
                If .Items.Count > 0 Then .Items.Item(0).Selected = True
            End With
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the Options SMTP list as server, port and email, bolding the row whose email equals
    ''' My.Settings.defSMTP exactly.
    ''' </summary>
    Public Sub LoadSMTPs()
        With Options.lvSMTPs
            Try
                Dim lvi As ListViewItem
                .Items.Clear()
                .ListViewItemSorter = Nothing
                For Each xeS As XmlElement In xd("SE_DATA")("SMTPs").ChildNodes
                    lvi = .Items.Add(xeS.GetAttribute("server"))
                    lvi.SubItems.Add(xeS.GetAttribute("port"))
                    lvi.SubItems.Add(xeS.GetAttribute("email"))
                    If lvi.SubItems(2).Text = My.Settings.defSMTP Then lvi.Font = New Font(lvi.Font, lvi.Font.Style Or FontStyle.Bold)
                Next
                If .Items.Count > 0 Then .Items.Item(0).Selected = True
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Refills the Main account combo with every SMTP email while keeping the account the user had
    ''' chosen.
    ''' </summary>
    Public Sub LoadSMTPsMain()
        Try
            Dim txt As String = Main.cbAcc.Text
            Main.cbAcc.Items.Clear()
            For Each xeS As XmlElement In xd("SE_DATA")("SMTPs").ChildNodes
                Main.cbAcc.Items.Add(xeS.GetAttribute("email"))
            Next
            If txt.Length > 0 Then Main.cbAcc.Text = txt
            If Main.cbAcc.Text.Length < 1 Then Main.cbAcc.Text = My.Settings.defSMTP
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the Options proxy list and bolds the row that matches the tab-separated defProxy.
    ''' </summary>
    Public Sub LoadProxies()
        With Options.lvProxies
            Try
                Dim lvi As ListViewItem
                .Items.Clear()
                .ListViewItemSorter = Nothing
                ' Split on an empty defProxy yields a one-element array, so ss(1) and ss(2) would
                ' be out of range; the Length check below prevents that.
                Dim ss() As String = Split(My.Settings.defProxy, vbTab)
                For Each xeP As XmlElement In xd("SE_DATA")("Proxies").ChildNodes
                    lvi = .Items.Add(xeP.GetAttribute("server"))
                    lvi.SubItems.Add(xeP.GetAttribute("port"))
                    lvi.SubItems.Add(xeP.GetAttribute("user"))
                    If My.Settings.defProxy.Length > 0 Then
                        ' The server is compared case-insensitively, while port and user must
                        ' match exactly.
                        If lvi.Text.ToLower = ss(0).ToLower AndAlso _
                           lvi.SubItems(1).Text = ss(1) AndAlso _
                           lvi.SubItems(2).Text = ss(2) Then
                            lvi.Font = New Font(lvi.Font, lvi.Font.Style Or FontStyle.Bold)
                        End If
                    End If
                Next
                If .Items.Count > 0 Then .Items.Item(0).Selected = True
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the Main signature menu from the Signs records and disables the menu when there are
    ''' none.
    ''' </summary>
    Public Sub LoadSignsMain()
        With Main.tsmiSign
            Try
                Dim value As String
                .DropDownItems.Clear()
                For Each xeS As XmlElement In xd("SE_DATA")("Signs").ChildNodes
                    value = xeS.GetAttribute("name")
                    ' The default signature's item gets the Nosa("def") suffix, so its menu text
                    ' is longer than the stored name.
                    If value = My.Settings.defSign Then
                        .DropDownItems.Add(value & Nosa("def"))
                    Else
                        .DropDownItems.Add(value)
                    End If
                Next
                .Enabled = .DropDownItems.Count > 0
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the Options signature list, bolding the default, and disables the signature editor
    ''' when the list is empty.
    ''' </summary>
    Public Sub LoadSigns()
        Try
            Dim lvi As ListViewItem
            With Options.lvSigns
                .Items.Clear()
                For Each xeS As XmlElement In xd("SE_DATA")("Signs").ChildNodes
                    lvi = .Items.Add(xeS.GetAttribute("name"))
                    If lvi.Text = My.Settings.defSign Then lvi.Font = New Font(lvi.Font, lvi.Font.Style Or FontStyle.Bold)
                Next
                If .Items.Count > 0 Then
                    .Items.Item(0).Selected = True
                Else
                    Options.SetSignEnable(False)
                End If
            End With
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the recipient suggestion list into prompts, one entry per CRLF-separated line of
    ''' promptFile.
    ''' </summary>
    Public Sub LoadPrompts()
        ' When startPath does not end in "Debug", On Error Resume Next skips failing statements;
        ' in a Debug start path, errors are raised normally.
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim value As String = String.Empty
        ' A missing file leaves value empty, and Split of an empty string gives a single empty
        ' element rather than an empty array.
        If FileIO.FileSystem.FileExists(promptFile) Then
            Dim sr As New IO.StreamReader(promptFile, System.Text.Encoding.UTF8)
            value = sr.ReadToEnd()
            sr.Close()
        End If
        ' SavePrompts ends each line with CRLF, so a non-empty file also yields an empty last
        ' element.
        prompts = Split(value, vbCrLf)
    End Sub

    ''' <summary>
    ''' Fills every field of the Main form from the SE_TEMP file datFile and finally gives focus to
    ''' the template list.
    ''' </summary>
    Public Sub LoadTemplate(ByVal datFile As String)
        With Main
            Try
                If Not FileIO.FileSystem.FileExists(datFile) Then
                    MsgBox(Nosa("tem_no_exist"), MsgBoxStyle.Information)
                    ' Exit Try jumps to End Try, so tlvTemps.Select at the end still runs after
                    ' this message.
                    Exit Try
                End If

                Dim task() As String
                Dim fi As IO.FileInfo = New IO.FileInfo(datFile)

                ' The title is EFN, " - " and the file name without its extension; SaveTemplate
                ' strips the same prefix to get the template name back. For example, "Offer.amsse"
                ' gives the title suffix "Offer".
                Main.Text = EFN & " - " & fi.Name.Replace(fi.Extension, "")

                ' A local XmlDocument named xd shadows the module-level one, so loading a template
                ' leaves the SE_DATA records untouched.
                Dim xd As New XmlDocument
                xd.Load(datFile)

                ' Every child element is read by name. If one is missing, xe(...) is Nothing and
                ' .InnerText throws, and the catch shows the check_temp message with the form only
                ' partly filled.
                Dim xe As XmlElement = xd("SE_TEMP")
                .cbAcc.Text = xe("Account").InnerText
                .tbSubject.Text = xe("Subject").InnerText

                ' Both the placeholder label and the text box are reset before branching, so
                ' values from the previous template do not linger in the unused mode.
                .lRecFileTo.Text = Nosa("sel_rec")
                .tbTo.Text = ""

                ' "Y" means To holds a recipient-file path that is shown in the label. An empty
                ' path brings back the placeholder, since SaveTemplate stores the placeholder as
                ' an empty string.
                If xe("UseRecFileTo").InnerText = "Y" Then
                    .rbFile.Checked = True
                    .lRecFileTo.Text = xe("To").InnerText
                    If .lRecFileTo.Text.Length < 1 Then .lRecFileTo.Text = Nosa("sel_rec")
                Else
                    .rbRecs.Checked = True
                    .tbTo.Text = xe("To").InnerText
                End If

                .lRecFileCC.Text = Nosa("sel_rec")
                .tbCC.Text = ""
                If xe("UseRecFileCC").InnerText = "Y" Then
                    .rbFileCC.Checked = True
                    .lRecFileCC.Text = xe("CC").InnerText
                    If .lRecFileCC.Text.Length < 1 Then .lRecFileCC.Text = Nosa("sel_rec")
                Else
                    .rbRecsCC.Checked = True
                    .tbCC.Text = xe("CC").InnerText
                End If

                .lRecFileBCC.Text = Nosa("sel_rec")
                .tbBCC.Text = ""
                If xe("UseRecFileBCC").InnerText = "Y" Then
                    .rbFileBCC.Checked = True
                    .lRecFileBCC.Text = xe("BCC").InnerText
                    If .lRecFileBCC.Text.Length < 1 Then .lRecFileBCC.Text = Nosa("sel_rec")
                Else
                    .rbRecsBCC.Checked = True
                    .tbBCC.Text = xe("BCC").InnerText
                End If

                ' All three body views are cleared first, so switching between rich and plain
                ' templates leaves no stale content in the other view.
                .wbDesign.DocumentText = ""
                .tbBody.Text = ""
                .tbSource.Text = ""
                ' For a rich template the HTML goes both into the source box and into the design
                ' browser; lastTab is set to 1 and the tab handler is then invoked with tcR as
                ' sender.
                If xe("Type").InnerText = "R" Then
                    .rbRich.Checked = True
                    .tbSource.Text = xe("Content").InnerText
                    .wbDesign.DocumentText = .tbSource.Text
                    .tbSource.Text = xe("Content").InnerText
                    lastTab = 1
                    Main.All_SelectedIndexChanged(Main.tcR, New EventArgs)
                Else
                    .rbPlain.Checked = True
                    .tbBody.Text = xe("Content").InnerText
                End If

                ' An unrecognised priority letter leaves the priority radio buttons as they were.
                Select Case xe("Priority").InnerText
                    Case "H"
                        .rbHigh.Checked = True
                    Case "N"
                        .rbNormal.Checked = True
                    Case "L"
                        .rbLow.Checked = True
                End Select

                .cbRRR.Checked = (xe("Receipt").InnerText = "Y")

                ' Attachments are rebuilt from scratch. Images are removed from the end down to
                ' index 1, so RemoveAt never shifts an index still to be visited, and image 0 is
                ' kept for folder rows.
                .tlvAtts.Items.Clear()
                For i As Integer = .ilAtts.Images.Count - 1 To 1 Step -1
                    .ilAtts.Images.RemoveAt(i)
                Next
                Dim lvi As ListViewItem
                Dim file As IO.FileInfo
                Dim folder As IWshRuntimeLibrary.Folder
                ' Paths are separated by "|". Pieces that are neither an existing file nor an
                ' existing folder, including the single empty piece produced by an empty element,
                ' are skipped silently.
                For Each att As String In xe("Attachments").InnerText.Split("|")
                    If FileIO.FileSystem.FileExists(att) Then
                        file = New IO.FileInfo(att)
                        ' Each file gets its own small icon, and the new row uses the last image
                        ' index, which is the icon just added.
                        .ilAtts.Images.Add(TFile.GetSmallIcon(att))
                        ' Size is shown in whole KB with thousands grouping. Math.Round rounds
                        ' halves to even, so 2,560 bytes (2.5 KB) shows as "2 KB", and 1,536,000
                        ' bytes shows as "1,500 KB".
                        lvi = .tlvAtts.Items.Add(file.Name & " (" & _
                                                 Format(Math.Round(file.Length / 1024), "#,0") & _
                                                 " KB)", .ilAtts.Images.Count - 1)
                        lvi.Tag = att
                    ElseIf FileIO.FileSystem.DirectoryExists(att) Then
                        ' Folder sizes come from the Scripting FileSystemObject, whose Folder.Size
                        ' totals the folder's contents; folder rows reuse image 0.
                        Dim _fso As New IWshRuntimeLibrary.FileSystemObject
                        folder = _fso.GetFolder(att)
                        lvi = .tlvAtts.Items.Add(folder.Name & " (" & _
                                                 Format(Math.Round(CLng(folder.Size) / 1024), "#,0") & _
                                                 " KB)", 0)
                        lvi.Tag = att
                    End If
                Next
                ' A DateTime other than "Actual" is the "yyyy-MM-dd HH:mm:ss" text written by
                ' SaveTemplate. The same value goes to both pickers, and SaveTemplate later takes
                ' the date from dtpD and the time from dtpT.
                If xe("DateTime").InnerText = "Actual" Then
                    .rbActual.Checked = True
                Else
                    .rbCustom.Checked = True
                    .dtpD.Value = CDate(xe("DateTime").InnerText)
                    .dtpT.Value = .dtpD.Value
                End If

                .cbOBO.Checked = (xe("OBO").InnerText = "Y")

                ' Schedule text under three characters, which in practice means empty, counts as
                ' no schedule; Exit Try skips parsing and the row selection.
                .tlvSche.Items.Clear()
                If xe("Schedule").InnerText.Trim.Length < 3 Then Exit Try
                Dim schedules() As String = xe("Schedule").InnerText.Trim.Split("|")
                Dim head As String = String.Empty
                Dim body As String = String.Empty
                Dim tail As String = String.Empty
                Dim type As String = String.Empty
                Dim des As String = String.Empty
                ' Each "|"-separated entry has the form "Type body[*tail]". The tail's single
                ' spaces are shown as " * ", and SaveTemplate reverses this, so a tail of "a b"
                ' appears as "a * b".
                For Each s As String In schedules
                    tail = String.Empty
                    ' The type is the text before the first space, so every entry must contain a
                    ' space after its type, or Substring throws.
                    head = s.Split(" ")(0)
                    s = s.Substring(head.Length + 1)

                    If s.IndexOf("*") > -1 Then
                        body = s.Split("*")(0)
                        tail = s.Split("*")(1)
                        tail = tail.Replace(" ", " * ")
                    Else
                        body = s
                    End If

                    ' The raw body goes into the Tag of subitem 1, and SaveTemplate writes that
                    ' Tag back verbatim; the localised text built below is for display only.
                    des = body

                    Select Case head
                        Case "Weekly"
                            ' A weekly body is "d HH:mm", with d a day digit from ReplaceDayName.
                            ' The digit plus one is passed to WeekdayName with the system first
                            ' day of week; "2 08:30" becomes WeekdayName(3, ...) followed by "
                            ' 08:30".
                            body = WeekdayName(CInt(body.Split(" ")(0)) + 1, False, FirstDayOfWeek.System) & " " & body.Split(" ")(1)
                        Case "Monthly"
                            ' An ordinal monthly body such as "Second 1 10:00" becomes
                            ' Nosa("second"), the name of weekday 1 and the time. Other monthly
                            ' bodies stay as written, except that "LastDay" is replaced when the
                            ' row is added.
                            If General.InStrings(body.Split(" ")(0), "First", "Second", "Third", "Fourth", "Fifth", "Last") Then
                                task = New String() {Nosa(body.Split(" ")(0).ToLower), " ", _
                                                     WeekdayName(CInt(body.Split(" ")(1)) + 1, False, FirstDayOfWeek.System), " ", _
                                                     body.Split(" ")(2)}
                                body = String.Concat(task)
                            End If
                        Case "Yearly"
                            ' A yearly body is "MM-dd HH:mm". A fixed year and ":00" are added
                            ' only so CDate can parse it, and the result is shown as month name,
                            ' day and time, for example "03-14 09:30" as "March 14 09:30" in an
                            ' English culture.
                            body = Format(CDate("2015-" & body & ":00"), "MMMM dd HH:mm")
                        Case "Specific"
                            ' A specific body is "yyyy-MM-dd HH:mm"; it is shown as the culture's
                            ' short date followed by its last five characters, which are the time.
                            body = Format(CDate(body & ":00"), "d") & " " & body.Substring(body.Length - 5)
                    End Select

                    ' Each type keyword is mapped to the localised label that SaveTemplate maps
                    ' back; the labels must stay distinct for that round trip.
                    Select Case head
                        Case "Yearly"
                            type = Nosa("yearly2")
                        Case "Monthly"
                            type = Nosa("monthly3")
                        Case "Weekly"
                            type = Nosa("weekly2")
                        Case "Daily"
                            type = Nosa("daily2")
                        Case "Hourly"
                            type = Nosa("hourly2")
                        Case "Specific"
                            type = Nosa("spec1")
                    End Select

                    ' The row shows type, display body (with "LastDay" localised) and tail; only
                    ' the Tag and the tail are read back when saving.
                    lvi = .tlvSche.Items.Add(type)
                    lvi.SubItems.Add(body.Replace("LastDay", Nosa("last_day")))
                    lvi.SubItems.Item(1).Tag = des
                    lvi.SubItems.Add(tail)
                Next
                If .tlvSche.Items.Count > 0 Then .tlvSche.Items.Item(0).Selected = True
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & Nosa("check_temp"), _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
        Main.tlvTemps.Select()
    End Sub

    ''' <summary>
    ''' Refills the four macro category submenus of either the Options context menu ("Opt") or the
    ''' Main Insert &gt; Macro menu (any other value), then hides the empty ones.
    ''' </summary>
    Public Sub LoadMacrosMenu(ByVal inter As String)
        ' Only the dropdown items of each category submenu are cleared; the submenus themselves
        ' remain and are shown or hidden at the end.
        If inter = "Opt" Then
            For Each ts As ToolStripMenuItem In Options.cmsMacros.Items
                ts.DropDownItems.Clear()
            Next
        Else
            For Each ts As ToolStripMenuItem In Main.tsmiMacro.DropDownItems
                ts.DropDownItems.Clear()
            Next
        End If
        Try
            Dim value As String = String.Empty
            For Each xe As XmlElement In xd("SE_DATA")("Macros").ChildNodes
                ' A macro with empty text is left out only when preset is "N". Presets stay
                ' listed, since for example the date presets are filled at use time, and a record
                ' with no preset attribute is also kept.
                If xe.GetAttribute("text").Length < 1 Then
                    If xe.GetAttribute("preset") = "N" Then Continue For
                End If

                value = xe.GetAttribute("name")
                ' Preset keys appear in the menu as their Nosa text, the same text the manager
                ' list shows.
                If value Like "_*_" Then value = Nosa(value)

                ' The category letter chooses the submenu; a record with any other letter appears
                ' in no menu.
                Select Case xe.GetAttribute("category")
                    Case "R"
                        If inter = "Main" Then
                            Main.tsmiRec.DropDownItems.Add(value)
                        Else
                            Options.tsmiRec.DropDownItems.Add(value)
                        End If
                    Case "S"
                        If inter = "Main" Then
                            Main.tsmiSend.DropDownItems.Add(value)
                        Else
                            Options.tsmiSend.DropDownItems.Add(value)
                        End If
                    Case "M"
                        If inter = "Main" Then
                            Main.tsmiMy.DropDownItems.Add(value)
                        Else
                            Options.tsmiMy.DropDownItems.Add(value)
                        End If
                    Case "O"
                        If inter = "Main" Then
                            Main.tsmiOth.DropDownItems.Add(value)
                        Else
                            Options.tsmiOth.DropDownItems.Add(value)
                        End If
                End Select
            Next
            ' A category submenu with nothing in it is hidden rather than shown empty.
            If inter = "Main" Then
                Main.tsmiRec.Visible = Main.tsmiRec.DropDownItems.Count > 0
                Main.tsmiSend.Visible = Main.tsmiSend.DropDownItems.Count > 0
                Main.tsmiMy.Visible = Main.tsmiMy.DropDownItems.Count > 0
                Main.tsmiOth.Visible = Main.tsmiOth.DropDownItems.Count > 0
            Else
                Options.tsmiRec.Visible = Options.tsmiRec.DropDownItems.Count > 0
                Options.tsmiSend.Visible = Options.tsmiSend.DropDownItems.Count > 0
                Options.tsmiMy.Visible = Options.tsmiMy.DropDownItems.Count > 0
                Options.tsmiOth.Visible = Options.tsmiOth.DropDownItems.Count > 0
            End If
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Adds or edits a macro from MacroEditor, saves, and rebuilds the Main macro menu. Returns
    ''' False when CheckMacro rejects the input or an error occurs, True otherwise.
    ''' </summary>
    Public Function SaveMacro() As Boolean
        With MacroEditor
            Try
                If Not .CheckMacro() Then Return False

                ' The editor's mode is read from its title: the Nosa("add_macro") text means add,
                ' anything else means edit the row selected in the manager.
                If .Text = Nosa("add_macro") Then
                    Dim newNum As String = String.Empty
                    If xd("SE_DATA")("Macros").HasChildNodes Then
                        ' The new element name continues from the last child, not from the highest
                        ' number. If the last child is "M7", the new one is "M8"; & binds more
                        ' loosely than +, so the addition happens first. A last name whose tail is
                        ' not numeric makes CInt throw, and the method returns False.
                        newNum = "M" & CInt(xd("SE_DATA")("Macros").LastChild.Name.Substring(1)) + 1
                    Else
                        newNum = "M1"
                    End If
                    xd("SE_DATA")("Macros").AppendChild(xd.CreateElement(newNum))
                    ' The new element is fetched back by its name, which relies on no other child
                    ' of Macros already using newNum.
                    Dim xe As XmlElement = xd("SE_DATA")("Macros")(newNum)
                    xe.SetAttribute("name", .tbName.Text.Trim)
                    xe.SetAttribute("text", .tbText.Text.Trim)
                    ' Category index 0 stores "M"; every other index stores "O", so this editor
                    ' can produce only those two categories.
                    xe.SetAttribute("category", IIf(.cbCate.SelectedIndex = 0, "M", "O").ToString)
                    xe.SetAttribute("preset", "N")
                    Dim lvi As ListViewItem = MacrosManager.tlv.Items.Add(.tbName.Text.Trim)
                    lvi.SubItems.Add(.tbText.Text.Trim)
                    lvi.SubItems.Add(.cbCate.Text)
                Else
                    Dim lvi As ListViewItem = MacrosManager.tlv.SelectedItems(0)
                    Dim xn As XmlNode
                    ' A disabled name box means a preset row: its key sits in Tag and its name
                    ' attribute stays unchanged. An enabled box means a user macro, found by its
                    ' shown text and renamed.
                    If .tbName.Enabled Then
                        xn = QueryMacro(lvi.Text)
                        xn.Attributes("name").Value = .tbName.Text.Trim
                    Else
                        xn = QueryMacro(lvi.Tag.ToString)
                    End If
                    xn.Attributes("text").Value = .tbText.Text.Trim
                    xn.Attributes("category").Value = IIf(.cbCate.SelectedIndex = 0, "M", "O").ToString
                    ' Setting preset to "N" means an edited preset no longer turns gray in
                    ' LoadMacros and can then be deleted like any user macro.
                    xn.Attributes("preset").Value = "N"

                    ' A rename also rewrites "{old}" references to "{new}" in text signatures and
                    ' in every template file through UpdateMacro.
                    If lvi.Text <> .tbName.Text.Trim Then
                        UpdateMacro(lvi.Text, .tbName.Text.Trim)
                    End If

                    lvi.Text = .tbName.Text.Trim
                    lvi.SubItems(1).Text = .tbText.Text.Trim
                    lvi.SubItems(2).Text = .cbCate.Text
                End If

                ' One save covers both the add and the edit branch.
                xd.Save(dataFile)

                LoadMacrosMenu("Main")
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
                Return False
            End Try
        End With
        Return True
    End Function

    ''' <summary>
    ''' Appends a new empty text signature named name, selects it in the Options list, clears the
    ''' editor and makes it the default if it is the only one.
    ''' </summary>
    Public Sub SaveNewSign(ByVal name As String)
        With Options
            Try
                Dim newNum As String = String.Empty
                If xd("SE_DATA")("Signs").HasChildNodes Then
                    ' Signatures are numbered from the last child of Signs; an "S" prefix is also
                    ' used for SMTPs, but under a different parent, so the names do not collide.
                    newNum = "S" & CInt(xd("SE_DATA")("Signs").LastChild.Name.Substring(1)) + 1
                Else
                    newNum = "S1"
                End If
                xd("SE_DATA")("Signs").AppendChild(xd.CreateElement(newNum))
                With xd("SE_DATA")("Signs")(newNum)
                    .SetAttribute("name", name)
                    ' A new signature starts as type "T" with empty content; UpdateSign later
                    ' writes its attributes one at a time.
                    .SetAttribute("type", "T")
                    .SetAttribute("content", "")
                End With
                xd.Save(dataFile)

                .SetSignEnable(True)

                Dim lvi As ListViewItem = .lvSigns.Items.Add(name)
                lvi.Selected = True

                .tbSign.Text = ""
                .rbText.Checked = True
                .tbFile.Text = ""

                ' A count of one means this is the first signature, so it becomes the bolded
                ' default.
                If .lvSigns.Items.Count = 1 Then
                    lvi.Font = New Font(lvi.Font, lvi.Font.Style Or FontStyle.Bold)
                    My.Settings.defSign = name
                    My.Settings.Save()
                End If

                .tbSign.Select()
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Adds or edits a proxy from ProxyEditor, keeps defProxy in step with the edited row, and
    ''' saves. Returns False on failed validation or error.
    ''' </summary>
    Public Function SaveProxy() As Boolean
        With ProxyEditor
            Try
                If Not .CheckProxy() Then Return False

                If .Text = Nosa("add_proxy") Then
                    Dim newNum As String = String.Empty
                    If xd("SE_DATA")("Proxies").HasChildNodes Then
                        newNum = "P" & CInt(xd("SE_DATA")("Proxies").LastChild.Name.Substring(1)) + 1
                    Else
                        newNum = "P1"
                    End If
                    xd("SE_DATA")("Proxies").AppendChild(xd.CreateElement(newNum))
                    Dim xe As XmlElement = xd("SE_DATA")("Proxies")(newNum)
                    xe.SetAttribute("server", .tbAddr.Text.Trim)
                    xe.SetAttribute("port", .tbPort.Text)
                    ' "Socks5" is stored as "s5"; any other protocol choice stores an empty
                    ' string.
                    xe.SetAttribute("protocol", IIf(.cbProtocol.Text = "Socks5", "s5", "").ToString)
                    If .cbAuth.Checked Then
                        xe.SetAttribute("auth", "Y")
                    Else
                        xe.SetAttribute("auth", "N")
                    End If
                    xe.SetAttribute("user", .tbUser.Text.Trim)
                    ' The password is stored as Base64 of its UTF-8 bytes, so anything reading it
                    ' has to undo both steps.
                    xe.SetAttribute("passwd", Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(.tbPasswd.Text)))
                    Dim lvi As ListViewItem = Options.lvProxies.Items.Add(.tbAddr.Text.Trim)
                    lvi.SubItems.Add(.tbPort.Text)
                    lvi.SubItems.Add(.tbUser.Text.Trim)
                    ' The first proxy added becomes the default, in the same tab-separated form
                    ' that LoadProxies parses.
                    If Options.lvProxies.Items.Count = 1 Then
                        lvi.Font = New Font(lvi.Font, lvi.Font.Style Or FontStyle.Bold)
                        My.Settings.defProxy = lvi.Text & vbTab & lvi.SubItems(1).Text & vbTab & lvi.SubItems(2).Text
                        My.Settings.Save()
                    End If
                Else
                    Dim lvi As ListViewItem = Options.lvProxies.SelectedItems(0)
                    ' The node must be found with the row's old values before they are
                    ' overwritten; updating the row first would break the lookup.
                    Dim xn As XmlNode = QueryProxy(lvi.Text, lvi.SubItems(1).Text, lvi.SubItems(2).Text)
                    xn.Attributes("server").Value = .tbAddr.Text.Trim
                    xn.Attributes("port").Value = .tbPort.Text
                    xn.Attributes("protocol").Value = IIf(.cbProtocol.Text = "Socks5", "s5", "").ToString
                    If .cbAuth.Checked Then
                        xn.Attributes("auth").Value = "Y"
                    Else
                        xn.Attributes("auth").Value = "N"
                    End If
                    xn.Attributes("user").Value = .tbUser.Text.Trim
                    xn.Attributes("passwd").Value = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(.tbPasswd.Text))

                    lvi.Text = .tbAddr.Text.Trim
                    lvi.SubItems(1).Text = .tbPort.Text
                    lvi.SubItems(2).Text = .tbUser.Text.Trim

                    ' When the edited row is the default, defProxy is rewritten with the new
                    ' values so LoadProxies still finds and bolds it.
                    If lvi.Font.Bold Then
                        My.Settings.defProxy = .tbAddr.Text.Trim & vbTab & .tbPort.Text & vbTab & .tbUser.Text.Trim
                        My.Settings.Save()
                    End If
                End If

                xd.Save(dataFile)
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
                Return False
            End Try
        End With
        Return True
    End Function

    ''' <summary>
    ''' Adds or edits an SMTP account from SMTPEditor, keeps defSMTP in step, and refreshes the Main
    ''' account combo on success. Returns False on failed validation or error.
    ''' </summary>
    Public Function SaveSMTP() As Boolean
        With SMTPEditor
            Try
                If Not .CheckSMTP() Then Return False

                If .Text = Nosa("add_smtp") Then
                    Dim newNum As String = String.Empty
                    If xd("SE_DATA")("SMTPs").HasChildNodes Then
                        newNum = "S" & CInt(xd("SE_DATA")("SMTPs").LastChild.Name.Substring(1)) + 1
                    Else
                        newNum = "S1"
                    End If
                    xd("SE_DATA")("SMTPs").AppendChild(xd.CreateElement(newNum))
                    Dim xe As XmlElement = xd("SE_DATA")("SMTPs")(newNum)
                    xe.SetAttribute("server", .tbServer.Text.Trim)
                    xe.SetAttribute("port", .tbPort.Text)
                    ' Select Case True takes the first checked radio button: "N" none, "S" SSL,
                    ' "T" TLS. If none is checked, an added account gets no protocol attribute.
                    Select Case True
                        Case .rbNone.Checked
                            xe.SetAttribute("protocol", "N")
                        Case .rbSSL.Checked
                            xe.SetAttribute("protocol", "S")
                        Case .rbTLS.Checked
                            xe.SetAttribute("protocol", "T")
                    End Select
                    If .cbAuth.Checked Then
                        xe.SetAttribute("auth", "Y")
                    Else
                        xe.SetAttribute("auth", "N")
                    End If
                    xe.SetAttribute("user", .tbUser.Text.Trim)
                    xe.SetAttribute("passwd", Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(.tbPasswd.Text)))
                    xe.SetAttribute("dname", .tbDisp.Text.Trim)
                    xe.SetAttribute("email", .tbEmail.Text.Trim)
                    xe.SetAttribute("receiptname", .tbRRRDisp.Text.Trim)
                    xe.SetAttribute("receiptemail", .tbRRREmail.Text.Trim)
                    xe.SetAttribute("sendername", .tbSDisp.Text.Trim)
                    xe.SetAttribute("senderemail", .tbSEmail.Text.Trim)
                    xe.SetAttribute("replyname", .tbRRDisp.Text.Trim)
                    xe.SetAttribute("replyemail", .tbRREmail.Text.Trim)
                    ' The record is saved before the list is touched, so a list failure cannot
                    ' lose the new account.
                    xd.Save(dataFile)
                    Dim lvi As ListViewItem = Options.lvSMTPs.Items.Add(.tbServer.Text.Trim)
                    lvi.SubItems.Add(.tbPort.Text)
                    lvi.SubItems.Add(.tbEmail.Text.Trim)
                    ' The first account becomes the default, and UpdateMyInfo fills any empty "my"
                    ' macros from this editor's name and email.
                    If Options.lvSMTPs.Items.Count = 1 Then
                        lvi.Font = New Font(lvi.Font, lvi.Font.Style Or FontStyle.Bold)
                        My.Settings.defSMTP = lvi.SubItems(2).Text
                        My.Settings.Save()
                        UpdateMyInfo()
                    End If
                Else
                    Dim lvi As ListViewItem = Options.lvSMTPs.SelectedItems(0)
                    ' The account is found by the row's old email before the row is rewritten;
                    ' changing the email changes the key, and defSMTP is updated below only for
                    ' the bold row.
                    Dim xn As XmlNode = QuerySMTP(lvi.SubItems(2).Text)
                    xn.Attributes("server").Value = .tbServer.Text.Trim
                    xn.Attributes("port").Value = .tbPort.Text
                    Select Case True
                        Case .rbNone.Checked
                            xn.Attributes("protocol").Value = "N"
                        Case .rbSSL.Checked
                            xn.Attributes("protocol").Value = "S"
                        Case .rbTLS.Checked
                            xn.Attributes("protocol").Value = "T"
                    End Select
                    If .cbAuth.Checked Then
                        xn.Attributes("auth").Value = "Y"
                    Else
                        xn.Attributes("auth").Value = "N"
                    End If
                    xn.Attributes("user").Value = .tbUser.Text.Trim
                    xn.Attributes("passwd").Value = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(.tbPasswd.Text))
                    xn.Attributes("dname").Value = .tbDisp.Text.Trim
                    xn.Attributes("email").Value = .tbEmail.Text.Trim
                    xn.Attributes("receiptname").Value = .tbRRRDisp.Text.Trim
                    xn.Attributes("receiptemail").Value = .tbRRREmail.Text.Trim
                    xn.Attributes("sendername").Value = .tbSDisp.Text.Trim
                    xn.Attributes("senderemail").Value = .tbSEmail.Text.Trim
                    xn.Attributes("replyname").Value = .tbRRDisp.Text.Trim
                    xn.Attributes("replyemail").Value = .tbRREmail.Text.Trim
                    xd.Save(dataFile)
                    lvi.Text = .tbServer.Text.Trim
                    lvi.SubItems(1).Text = .tbPort.Text
                    lvi.SubItems(2).Text = .tbEmail.Text.Trim
                    If lvi.Font.Bold Then
                        My.Settings.defSMTP = lvi.SubItems(2).Text
                        My.Settings.Save()
                    End If
                End If
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
                Return False
            End Try
        End With
        ' Reached only after a successful save, since every failure path has already returned
        ' False.
        LoadSMTPsMain()
        Return True
    End Function

    ''' <summary>
    ''' Adds every new address from the To, CC and BCC boxes to promptFile as "Name &lt;address&gt;"
    ''' lines, skipping addresses already present.
    ''' </summary>
    Public Sub SavePrompts()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' The three fields are joined with commas; without an "@" there is no address to learn,
        ' for example when only recipient files are used.
        Dim str As String = Main.tbTo.Text.Trim & "," & Main.tbCC.Text.Trim & "," & Main.tbBCC.Text.Trim
        If Not str.Contains("@") Then Exit Sub

        Dim allStr As String = String.Empty
        If FileIO.FileSystem.FileExists(promptFile) Then
            Dim sr As New IO.StreamReader(promptFile, System.Text.Encoding.UTF8)
            ' The existing file is lowercased so the duplicate check below ignores case.
            allStr = sr.ReadToEnd.ToLower
            sr.Close()
        End If

        Dim tmc As New TSSFL.Net.Mail.TMailAddressCollection
        ReadRecipientsFromStr(str, tmc, True)
        ' The file is opened for appending, so known lines stay in place and new ones go at the
        ' end.
        Dim sw As New IO.StreamWriter(promptFile, True, System.Text.Encoding.UTF8)
        For Each m As Net.Mail.MailAddress In tmc
            ' Only the "<address>" part is compared, so a known address is skipped even under a
            ' different display name.
            If allStr.Contains("<" & m.Address.ToLower & ">") Then
                Continue For
            End If
            If m.DisplayName.Trim.Length < 1 Then
                sw.Write(m.User & " <" & m.Address & ">" & vbCrLf)
            Else
                sw.Write(m.DisplayName & " <" & m.Address & ">" & vbCrLf)
            End If
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Writes the Main form's state to tPath &amp; name &amp; ".amsse", asking for a name when the
    ''' template is unsaved or saveAs is set. Returns True only when the file was written; the
    ''' prompt list is refreshed on every path.
    ''' </summary>
    Public Function SaveTemplate(Optional saveAs As Boolean = False) As Boolean
        Dim saved As Boolean = False
        If Not CheckTemplate() Then
            MsgBox(Nosa("need_info"), MsgBoxStyle.Information)
        Else
            With Main
                ' The template name is the window title without the EFN prefix that LoadTemplate
                ' and this method put there.
                Dim vt As String = .Text.Replace(EFN & " - ", "").Trim
                If vt = Nosa("unsaved_t") OrElse saveAs Then
                    If vt = Nosa("unsaved_t") Then
                        ' An unnamed template is offered its subject as name, or "new-template-"
                        ' followed by today's date in yyyyMMdd form when the subject is empty.
                        vt = IIf(.tbSubject.Text.Trim.Length < 1, "new-template-" & Format(Now, "yyyyMMdd"), .tbSubject.Text.Trim)
                    End If
                    While True
                        vt = InputBox(Nosa("inputn_temp"), , vt).Trim
                        ' Characters that Windows forbids in file names are removed, so "Q3:
                        ' offer?" becomes "Q3 offer".
                        vt = vt.Replace("\", "").Replace("/", "").Replace(":", "").Replace("*", "").Replace("?", "").Replace("""", "").Replace("<", "").Replace(">", "").Replace("|", "")
                        ' An empty name, which is also what InputBox returns on Cancel, ends
                        ' without saving but still goes through Finish.
                        If vt.Length < 1 Then
                            GoTo Finish
                        Else
                            ' An existing template of that name is matched by exact text (no
                            ' prefix search, no subitems). Yes overwrites it, No asks again, and
                            ' Cancel gives up.
                            If .tlvTemps.FindItemWithText(vt, False, 0, False) IsNot Nothing Then
                                Select Case MsgBox(Nosa("temp_exists"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                                    Case MsgBoxResult.Yes
                                        Exit While
                                    Case MsgBoxResult.No
                                        Continue While
                                    Case Else
                                        GoTo Finish
                                End Select
                            Else
                                Exit While
                            End If
                        End If
                    End While
                End If
                Try
                    Dim xd As New XmlDocument
                    ' A local XmlDocument named xd shadows the module-level one. LoadTemplate
                    ' reads every element by name, so the order of the elements here does not
                    ' matter to it.
                    xd.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><SE_TEMP></SE_TEMP>")
                    Dim xe As XmlNode = xd("SE_TEMP")

                    xe.AppendChild(xd.CreateElement("Account")).InnerText = .cbAcc.Text

                    xe.AppendChild(xd.CreateElement("Subject")).InnerText = .tbSubject.Text.Trim

                    ' A label that shows only the "sel_rec" text is saved empty, so the template loads with
                    ' the placeholder of the language it is opened in.
                    If .rbFile.Checked Then
                        xe.AppendChild(xd.CreateElement("UseRecFileTo")).InnerText = "Y"
                        xe.AppendChild(xd.CreateElement("To")).InnerText = IIf(.lRecFileTo.Text = Nosa("sel_rec"), "", .lRecFileTo.Text)
                    Else
                        xe.AppendChild(xd.CreateElement("UseRecFileTo")).InnerText = "N"
                        xe.AppendChild(xd.CreateElement("To")).InnerText = .tbTo.Text.Trim
                    End If

                    If .rbFileCC.Checked Then
                        xe.AppendChild(xd.CreateElement("UseRecFileCC")).InnerText = "Y"
                        xe.AppendChild(xd.CreateElement("CC")).InnerText = IIf(.lRecFileCC.Text = Nosa("sel_rec"), "", .lRecFileCC.Text)
                    Else
                        xe.AppendChild(xd.CreateElement("UseRecFileCC")).InnerText = "N"
                        xe.AppendChild(xd.CreateElement("CC")).InnerText = .tbCC.Text.Trim
                    End If

                    If .rbFileBCC.Checked Then
                        xe.AppendChild(xd.CreateElement("UseRecFileBCC")).InnerText = "Y"
                        xe.AppendChild(xd.CreateElement("BCC")).InnerText = IIf(.lRecFileBCC.Text = Nosa("sel_rec"), "", .lRecFileBCC.Text)
                    Else
                        xe.AppendChild(xd.CreateElement("UseRecFileBCC")).InnerText = "N"
                        xe.AppendChild(xd.CreateElement("BCC")).InnerText = .tbBCC.Text.Trim
                    End If

                    If .rbRich.Checked Then
                        xe.AppendChild(xd.CreateElement("Type")).InnerText = "R"
                    Else
                        xe.AppendChild(xd.CreateElement("Type")).InnerText = "P"
                    End If

                    Select Case True
                        Case .rbHigh.Checked
                            xe.AppendChild(xd.CreateElement("Priority")).InnerText = "H"
                        Case .rbNormal.Checked
                            xe.AppendChild(xd.CreateElement("Priority")).InnerText = "N"
                        Case .rbLow.Checked
                            xe.AppendChild(xd.CreateElement("Priority")).InnerText = "L"
                    End Select

                    If .cbRRR.Checked Then
                        xe.AppendChild(xd.CreateElement("Receipt")).InnerText = "Y"
                    Else
                        xe.AppendChild(xd.CreateElement("Receipt")).InnerText = "N"
                    End If
                    ' Only attachments that still exist are written, joined by "|" with the
                    ' trailing separator removed; two paths A and B become "A|B".
                    Dim atts As String = String.Empty
                    For Each lvi As ListViewItem In .tlvAtts.Items
                        If FileIO.FileSystem.FileExists(lvi.Tag.ToString) OrElse FileIO.FileSystem.DirectoryExists(lvi.Tag.ToString) Then
                            atts = atts & lvi.Tag.ToString & "|"
                        End If
                    Next
                    If atts.Length > 0 Then atts = Strings.Left(atts, atts.Length - 1)
                    xe.AppendChild(xd.CreateElement("Attachments")).InnerText = atts

                    If .rbPlain.Checked Then
                        xe.AppendChild(xd.CreateElement("Content")).InnerText = .tbBody.Text.Trim
                    ' For a rich body, whichever view is showing is saved: the HTML source when
                    ' tab 1 is selected, otherwise the design browser's current document.
                    ElseIf .tcR.SelectedIndex = 1 Then
                        xe.AppendChild(xd.CreateElement("Content")).InnerText = .tbSource.Text
                    Else
                        xe.AppendChild(xd.CreateElement("Content")).InnerText = .wbDesign.DocumentText
                    End If

                    If .rbActual.Checked Then
                        xe.AppendChild(xd.CreateElement("DateTime")).InnerText = "Actual"
                    Else
                        ' The date comes from dtpD and the time from dtpT, written in a form CDate
                        ' in LoadTemplate reads back.
                        xe.AppendChild(xd.CreateElement("DateTime")).InnerText = Format(.dtpD.Value, "yyyy-MM-dd") & " " & _
                                                                                 Format(.dtpT.Value, "HH:mm:ss")
                    End If

                    xe.AppendChild(xd.CreateElement("OBO")).InnerText = IIf(.cbOBO.Checked, "Y", "N")

                    Dim ss As String = String.Empty
                    Dim type As String = String.Empty
                    ' Each schedule row goes back to its stored form: the localised type becomes
                    ' its keyword, the raw body comes from the Tag, and " * " in the tail
                    ' collapses to single spaces. "Weekly", body "2 08:30" and tail "a * b" give
                    ' "Weekly 2 08:30*a b|".
                    For Each litem As ListViewItem In .tlvSche.Items
                        Select Case litem.Text
                            Case Nosa("yearly2")
                                type = "Yearly"
                            Case Nosa("monthly3")
                                type = "Monthly"
                            Case Nosa("weekly2")
                                type = "Weekly"
                            Case Nosa("daily2")
                                type = "Daily"
                            Case Nosa("hourly2")
                                type = "Hourly"
                            Case Nosa("spec1")
                                type = "Specific"
                        End Select
                        ss = ss & type & " " & litem.SubItems(1).Tag.ToString
                        If litem.SubItems(2).Text.Trim.Length > 0 Then
                            ss = ss & "*" & litem.SubItems(2).Text.Trim.Replace(" * ", " ") & "|"
                        Else
                            ss = ss & "|"
                        End If
                    Next
                    ' The trailing "|" is removed so LoadTemplate's split does not produce an
                    ' empty last entry.
                    If ss.Length > 0 Then ss = Strings.Left(ss, ss.Length - 1)
                    xe.AppendChild(xd.CreateElement("Schedule")).InnerText = ss

                    xd.Save(tPath & vt & ".amsse")

                    ' The list only gains a row for a new name; overwriting an existing template
                    ' leaves the list as it is.
                    If .tlvTemps.FindItemWithText(vt, False, 0, False) Is Nothing Then
                        .tlvTemps.SelectedItems.Clear()
                        .tlvTemps.Items.Add(vt).Selected = True
                    End If

                    Main.Text = EFN & " - " & vt
                Catch ex As Exception
                    ' GoTo Finish skips the reset of templateChanged, so the form still counts as
                    ' changed and saved stays False.
                    MsgBox(Nosa("inter_err") & ex.Message, MsgBoxStyle.Exclamation)
                    GoTo Finish
                End Try
            End With
            templateChanged = False
            saved = True
        End If

' Finish is reached on every path, including failed CheckTemplate, a cancelled name prompt and a
' write error, so addresses are learnt even when nothing is saved.
Finish:
        SavePrompts()
        LoadPrompts()

        Return saved
    End Function

    ''' <summary>
    ''' Fills the "my" macros (first, last and full name, email) from SMTPEditor only where their
    ''' text is still empty, then rebuilds the Main macro menu.
    ''' </summary>
    Public Sub UpdateMyInfo()
        Dim vFullName As String = SMTPEditor.tbDisp.Text
        ' Words are split on single spaces: "A B C" gives first name "A" and last name "C", and a
        ' one-word name fills both with the same word.
        Dim vFirstName As String = vFullName.Split(" ")(0)
        Dim vLastName As String = vFullName.Split(" ")(vFullName.Split(" ").Length - 1)
        Try
            Dim xn As XmlNode = QueryMacro("_my_first_")
            ' A missing macro is skipped, and a macro that already has text is never overwritten.
            If xn IsNot Nothing Then
                If xn.Attributes("text").Value.Trim.Length < 1 Then
                    xn.Attributes("text").Value = vFirstName
                End If
            End If
            xd.Save(dataFile)

            xn = QueryMacro("_my_last_")
            If xn IsNot Nothing Then
                If xn.Attributes("text").Value.Trim.Length < 1 Then
                    xn.Attributes("text").Value = vLastName
                End If
            End If
            xd.Save(dataFile)

            xn = QueryMacro("_my_full_")
            If xn IsNot Nothing Then
                If xn.Attributes("text").Value.Trim.Length < 1 Then
                    xn.Attributes("text").Value = vFullName
                End If
            End If
            xd.Save(dataFile)

            xn = QueryMacro("_my_email_")
            If xn IsNot Nothing Then
                If xn.Attributes("text").Value.Trim.Length < 1 Then
                    xn.Attributes("text").Value = SMTPEditor.tbEmail.Text.Trim
                End If
            End If
            xd.Save(dataFile)
            ' The filled macros show in Insert > Macro > My information.
            LoadMacrosMenu("Main")
        Catch ex As Exception
            MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                   Nosa("check_data") & dataFile, _
                   MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets one attribute (prop) of the signature named name and saves. An unknown name or
    ''' attribute raises a null reference that the catch reports.
    ''' </summary>
    Public Sub UpdateSign(ByVal name As String, ByVal prop As String, ByVal newValue As String)
        With Options
            Try
                Dim xn As XmlNode = QuerySign(name)
                xn.Attributes(prop).Value = newValue
                xd.Save(dataFile)
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message & vbNewLine & _
                       Nosa("check_data") & dataFile, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Asks for a file and writes the unique valid addresses of the To, CC or BCC box (chosen by
    ''' type) to Excel, CSV or tab-separated text, then learns them into the prompt file.
    ''' </summary>
    Public Sub SaveRecipients(ByVal type As String)
        ' Every failing statement is skipped without stopping the method, including the Excel
        ' calls and the file writes.
        On Error Resume Next
        Dim fn As String = String.Empty
        Dim sfd As New SaveFileDialog
        sfd.Filter = Nosa("save_rec_filter")
        sfd.FileName = "MyRecipients_" & Format(Now, "yyyyMMdd")
        Dim result As DialogResult = sfd.ShowDialog()
        If result = DialogResult.OK OrElse result = DialogResult.Yes Then
            fn = sfd.FileName
            ' An existing file is deleted first. If it is still there afterwards, for example
            ' because it is open elsewhere, the output goes to "new-copy-" plus the same name in
            ' the same folder.
            Kill(fn)
            If FileIO.FileSystem.FileExists(fn) Then
                Dim fi As New IO.FileInfo(fn)
                Dim nfn As String = fi.DirectoryName & "\new-copy-" & fi.Name
                MsgBox(Nosa("in_use") & vbNewLine & vbNewLine & _
                       Nosa("save_new") & vbNewLine & _
                       nfn, _
                       MsgBoxStyle.Information)
                fn = nfn
            End If

            ' WaitPrompt is paired with AfterPrompt at Finish, which also runs when the dialog was
            ' cancelled and no prompt was shown.
            WaitPrompt(Nosa("saving_rec"), Main, Main.lProgress)

            Dim str As String = String.Empty
            With Main
                Select Case type
                    Case "To"
                        str = .tbTo.Text.Trim
                    Case "CC"
                        str = .tbCC.Text.Trim
                    Case "BCC"
                        str = .tbBCC.Text.Trim
                End Select
            End With
            Dim li As List(Of String())
            ' Pieces separated by commas are checked by CheckGetRecip; a Nothing result means the
            ' piece is skipped.
            Dim arrS() As String = str.Split(",")
            Dim mail As Net.Mail.MailAddress
            Dim pass As Boolean
            li = New List(Of String())
            For Each es As String In arrS
                mail = CheckGetRecip(es)
                If mail Is Nothing Then Continue For
                ' Duplicates are found by address, ignoring case, and the first occurrence wins:
                ' "A <x@y>, B <X@Y>" gives one row named A.
                If li.Count >= 1 Then
                    pass = False
                    For Each rs As String() In li
                        If rs(1).ToLower = mail.Address.ToLower Then
                            pass = True
                            Exit For
                        End If
                    Next
                    If pass Then Continue For
                End If
                ' The name column holds the display name, or the part before "@" when there is
                ' none.
                If mail.DisplayName.Trim.Length < 1 Then
                    li.Add(New String() {mail.User, mail.Address})
                Else
                    li.Add(New String() {mail.DisplayName.Trim, mail.Address})
                End If
            Next

            Dim obj As Object
            ' .xls and .xlsx go through a late-bound Excel instance; every other extension is
            ' written as plain text.
            If Right(fn, 4).ToLower = ".xls" OrElse Right(fn, 5).ToLower = ".xlsx" Then
                obj = CreateObject("Excel.Application")
                If obj Is Nothing Then
                    MsgBox(Nosa("excel"), MsgBoxStyle.Exclamation)
                    GoTo Finish
                Else
                    obj.Workbooks.Add()
                    Dim obSheet As Object = obj.Worksheets(1)

                    obSheet.Cells.Select()

                    ' Formatting every cell as text ("@") stops Excel from turning addresses or
                    ' number-like names into other values.
                    obj.Selection.NumberFormatLocal = "@"

                    ' Reading Range.Value gives a 1-based two-dimensional array; it is filled and
                    ' written back in one assignment instead of cell by cell.
                    Dim data(,) As Object = obSheet.Range("A1:B" & li.Count).Value
                    For r As Integer = 1 To li.Count
                        For c As Integer = 1 To 2
                            data(r, c) = li.Item(r - 1)(c - 1)
                        Next
                    Next
                    obSheet.Range("A1:B" & li.Count).Value = data

                    obj.Cells.Font.Name = "Verdana"
                    obj.Cells.Font.Size = 12

                    obSheet.Columns("A:B").EntireColumn.AutoFit()

                    ' Excel version 12 or later saves .xlsx, so "list.xls" becomes "list.xlsx";
                    ' older versions drop the last character so ".xlsx" becomes ".xls".
                    If CDec(obj.Version) >= 12 Then
                        If Right(fn, 5).ToLower <> ".xlsx" Then fn = fn & "x"
                    Else
                        If Right(fn, 4).ToLower <> ".xls" Then fn = Strings.Left(fn, fn.Length - 1)
                    End If

                    obj.ActiveWorkbook.SaveAs(fn)
                    obj.Quit()
                End If
            Else
                Dim sp As String = String.Empty
                ' A .csv name gets comma separators; every other text name gets tabs.
                If Right(fn, 4).ToLower = ".csv" Then
                    sp = ","
                Else
                    sp = vbTab
                End If

                Dim F As IO.StreamWriter = New IO.StreamWriter(fn, False, System.Text.Encoding.UTF8)
                For i As Integer = 0 To li.Count - 1
                    F.WriteLine(li(i)(0) & sp & li(i)(1))
                Next
                F.Close()
            End If

            ' The prompt file learns the addresses from all three recipient boxes, not only the
            ' exported one, and is then reloaded.
            SavePrompts()
            LoadPrompts()

            ' Because errors are skipped, the success message depends on whether the output file
            ' exists.
            If FileIO.FileSystem.FileExists(fn) Then
                MsgBox(Nosa("save_rec_suc") & vbNewLine & fn, MsgBoxStyle.Information)
            End If
        End If

Finish:
        AfterPrompt(Main, Main.lProgress)
    End Sub

    ''' <summary>
    ''' Appends one record for a sending run, made from the eleven values in dic, to the day's log
    ''' file, creating the month folder and the file when needed.
    ''' </summary>
    Public Sub Log(ByRef dic As Dictionary(Of String, String))
        ' Logs are grouped as logPath, then a yyyyMM folder, then a dd.xml file for each day, the
        ' same layout LoadLog walks.
        Dim fld As String = logPath & Format(Now, "yyyyMM") & "\"
        Dim fln As String = fld & "\" & Format(Now, "dd") & ".xml"
        If Not IO.Directory.Exists(fld) Then IO.Directory.CreateDirectory(fld)

        Try
            Dim xdL As New XmlDocument
            Dim xeL As XmlNode
            If FileIO.FileSystem.FileExists(fln) Then
                xdL.Load(fln)
                Dim vName As String = String.Empty
                ' The next record is named from the last child's number, so after "L4" comes "L5".
                vName = "L" & CInt(xdL("SE_LOG").LastChild.Name.Substring(1)) + 1
                xeL = xdL("SE_LOG").AppendChild(xdL.CreateElement(vName))
            Else
                ' A new file starts with an empty L1, which is filled below in the same way as an
                ' appended record.
                xdL.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><SE_LOG><L1></L1></SE_LOG>")
                xeL = xdL("SE_LOG")("L1")
            End If

            ' dic must hold all eleven keys; a missing one throws KeyNotFoundException, the catch
            ' shows fail_log, and the file is not saved.
            xeL.AppendChild(xdL.CreateElement("Template")).InnerText = dic("Template")
            xeL.AppendChild(xdL.CreateElement("OBO")).InnerText = dic("OBO")
            xeL.AppendChild(xdL.CreateElement("Method")).InnerText = dic("Method")
            xeL.AppendChild(xdL.CreateElement("Plan")).InnerText = dic("Plan")
            xeL.AppendChild(xdL.CreateElement("Begin")).InnerText = dic("Begin")
            xeL.AppendChild(xdL.CreateElement("End")).InnerText = dic("End")
            xeL.AppendChild(xdL.CreateElement("Counts")).InnerText = dic("Counts")
            xeL.AppendChild(xdL.CreateElement("Successes")).InnerText = dic("Successes")
            xeL.AppendChild(xdL.CreateElement("Failures")).InnerText = dic("Failures")
            xeL.AppendChild(xdL.CreateElement("Cancels")).InnerText = dic("Cancels")
            xeL.AppendChild(xdL.CreateElement("Receivers")).InnerText = dic("Receivers")

            xdL.Save(fln)
        Catch ex As Exception
            MsgBox(Nosa("fail_log") & vbNewLine & Nosa("inter_err") & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Fills LogViewer's summary list with every log record from began to ended, optionally limited
    ''' to templates whose name contains tempName, then sorts by column 3 in descending order.
    ''' </summary>
    Public Sub LoadLog(ByVal began As DateTime, ByVal ended As DateTime, Optional tempName As String = "")
        Dim valueString As String = String.Empty
        Dim xd As New XmlDocument
        Dim day As DateTime
        Dim fn As String = String.Empty
        With LogViewer
            Try
                .tlvS.Items.Clear()
                .tlvD.Items.Clear()
                ' The sorter is removed while rows are added; the descending comparer is attached
                ' after the With block, so it is in place even after an error.
                .tlvS.ListViewItemSorter = Nothing

                day = began
                ' Days are compared as yyyyMMdd numbers, so the times of began and ended are
                ' ignored and both end days are included.
                While CInt(Format(day, "yyyyMMdd")) <= CInt(Format(ended, "yyyyMMdd"))
                    fn = logPath & Format(day, "yyyyMM") & "\" & Format(day, "dd") & ".xml"
                    If FileIO.FileSystem.FileExists(fn) Then
                        ' The one local XmlDocument is reused; each Load replaces the previous
                        ' day's contents.
                        xd.Load(fn)
                        For Each xeL As XmlNode In xd("SE_LOG").ChildNodes
                            ' The template filter is a case-insensitive substring match, and an
                            ' empty tempName lets every record through.
                            If tempName.Length > 0 Then
                                If Not xeL("Template").InnerText.ToLower.Contains(tempName.ToLower) Then
                                    Continue For
                                End If
                            End If

                            Dim lvi As ListViewItem = .tlvS.Items.Add(xeL("Template").InnerText)
                            ' Turning off the item style lets the colors set on subitems 8, 9 and
                            ' 10 show.
                            lvi.UseItemStyleForSubItems = False
                            lvi.SubItems.Add(IIf(xeL("OBO").InnerText = "Y", Nosa("yes"), Nosa("no")))

                            valueString = xeL("Plan").InnerText
                            ' "-" marks a time that does not apply and is shown unchanged; any
                            ' other value is reshown as a short date with a 24-hour time.
                            If "-" = valueString Then
                                lvi.SubItems.Add(valueString)
                            Else
                                Dim valueDate As DateTime = CDate(valueString)
                                lvi.SubItems.Add(Format(valueDate, "d") & " " & Format(valueDate, "HH:mm:ss"))
                            End If

                            valueString = xeL("Begin").InnerText
                            If "-" = valueString Then
                                lvi.SubItems.Add(valueString)
                            Else
                                Dim valueDate As DateTime = CDate(valueString)
                                lvi.SubItems.Add(Format(valueDate, "d") & " " & Format(valueDate, "HH:mm:ss"))
                            End If

                            valueString = xeL("End").InnerText
                            If "-" = valueString Then
                                lvi.SubItems.Add(valueString)
                            Else
                                Dim valueDate As DateTime = CDate(valueString)
                                lvi.SubItems.Add(Format(valueDate, "d") & " " & Format(valueDate, "HH:mm:ss"))
                            End If

                            lvi.SubItems.Add(IIf(xeL("Method").InnerText = "M", Nosa("manual"), Nosa("auto")))

                            Dim sec As Integer
                            ' The duration is worked out again from the formatted begin and end
                            ' columns; a "-" in either fails IsDate and shows unknown. For
                            ' example, 125 seconds shows as "2 mins 5 sec" in Nosa words.
                            If IsDate(lvi.SubItems.Item(3).Text) AndAlso _
                               IsDate(lvi.SubItems.Item(4).Text) Then
                                sec = DateDiff(DateInterval.Second, _
                                               CDate(lvi.SubItems.Item(3).Text), _
                                               CDate(lvi.SubItems.Item(4).Text))
                                If sec >= 60 Then
                                    lvi.SubItems.Add(sec \ 60 & " " & Nosa("mins") & " " & sec Mod 60 & " " & Nosa("sec"))
                                Else
                                    lvi.SubItems.Add(sec & " " & Nosa("sec"))
                                End If
                            Else
                                lvi.SubItems.Add(Nosa("unknown"))
                            End If

                            Dim cnts As Integer, good As Integer, bad As Integer, canc As Integer

                            cnts = CInt(xeL("Counts").InnerText)
                            good = CInt(xeL("Successes").InnerText)
                            bad = CInt(xeL("Failures").InnerText)
                            canc = CInt(xeL("Cancels").InnerText)

                            lvi.SubItems.Add(cnts.ToString)

                            ' Each count is shown with its share of the total, and the raw
                            ' percentage is kept in the subitem's Tag: 6 successes out of 8 show
                            ' "6 (75%)" with Tag 75.
                            If cnts = 0 AndAlso _
                               good = 0 Then
                                lvi.SubItems.Add(good.ToString)
                                lvi.SubItems(8).Tag = 0
                            Else
                                lvi.SubItems.Add(good.ToString & _
                                                 " (" & Math.Round(good / cnts * 100).ToString & "%)")
                                lvi.SubItems(8).Tag = good / cnts * 100
                            End If
                            lvi.SubItems(8).ForeColor = Color.ForestGreen

                            If cnts = 0 AndAlso _
                               bad = 0 Then
                                lvi.SubItems.Add(good.ToString)
                                lvi.SubItems(9).Tag = 0
                            Else
                                lvi.SubItems.Add(bad.ToString & _
                                                 " (" & Math.Round(bad / cnts * 100).ToString & "%)")
                                lvi.SubItems(9).Tag = bad / cnts * 100
                            End If
                            lvi.SubItems(9).ForeColor = Color.Red

                            If cnts = 0 AndAlso _
                               canc = 0 Then
                                lvi.SubItems.Add(good.ToString)
                                lvi.SubItems(10).Tag = 0
                            Else
                                lvi.SubItems.Add(canc.ToString & _
                                                 " (" & Math.Round(canc / cnts * 100).ToString & "%)")
                                lvi.SubItems(10).Tag = canc / cnts * 100
                            End If
                            lvi.SubItems(10).ForeColor = Color.Chocolate

                            ' Receivers is the only element read conditionally; the row's Tag
                            ' keeps its text for the detail view.
                            If xeL("Receivers") IsNot Nothing Then
                                lvi.Tag = xeL("Receivers").InnerText
                            End If
                        Next
                    End If
                    day = day.AddDays(1)
                End While

                If .tlvS.Items.Count > 0 Then .tlvS.Items.Item(0).Selected = True

                ' Summary and detail labels are set after all days are read; the detail list has
                ' been cleared above, so its count here is zero.
                .lSum.Text = Nosa("summary2") & .tlvS.Items.Count
                .lDetail.Text = Nosa("detail2") & .tlvD.Items.Count & ", " & Nosa("context")
            Catch ex As Exception
                MsgBox(Nosa("inter_err") & ex.Message, _
                       MsgBoxStyle.Exclamation)
            End Try
        End With

        LogViewer.tlvS.ListViewItemSorter = New ListViewItemComparer(3, SortOrder.Descending)
    End Sub

    ''' <summary>
    ''' Changes every "{oldName}" to "{newName}" in text signatures and in the subject and content
    ''' of every file in tPath. Called with no newName, it turns the references into "{}".
    ''' </summary>
    Public Sub UpdateMacro(ByVal oldName As String, Optional ByVal newName As String = "")
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Only type "T" signatures are changed; a type "F" signature holds a file path instead of
        ' text.
        For Each xeS As XmlElement In xd("SE_DATA")("Signs").ChildNodes
            If xeS.GetAttribute("type") = "T" Then
                xeS.SetAttribute("content", xeS.GetAttribute("content").Replace("{" & oldName & "}", "{" & newName & "}"))
            End If
        Next
        xd.Save(dataFile)

        Dim xdT As New XmlDocument
        Dim xe As XmlElement
        ' Every file in tPath is loaded as a template whatever its extension; outside a Debug
        ' start path, a file that fails to load or lacks an element is passed over.
        For Each fi As IO.FileInfo In New IO.DirectoryInfo(tPath).GetFiles
            xdT.Load(fi.FullName)
            xe = xdT("SE_TEMP")

            xe("Subject").InnerText = xe("Subject").InnerText.Replace("{" & oldName & "}", "{" & newName & "}")
            ' Rich content has its line breaks removed before the replacement, and the rewritten
            ' file keeps that form.
            If xe("Type").InnerText = "R" Then
                xe("Content").InnerText = xe("Content").InnerText.Replace(vbNewLine, "")
            End If
            xe("Content").InnerText = xe("Content").InnerText.Replace("{" & oldName & "}", "{" & newName & "}")

            xdT.Save(fi.FullName)
        Next 'fi
    End Sub

    ''' <summary>
    ''' Imports SMTP accounts, proxies, prompts, macros, options, signatures and templates from the
    ''' older data folder under ApplicationData, appending to the current records and saving after
    ''' each one. Nothing happens when that folder is absent.
    ''' </summary>
    Public Sub ImportV6()
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\TALMELIX\AMS\data\"
        If Not FileIO.FileSystem.DirectoryExists(path) Then Exit Sub

        Dim value As String = String.Empty
        Dim id As String = String.Empty
        Dim vStr() As String
        Dim vSche As String
        Dim arr() As String
        Dim xe As XmlElement

        If FileIO.FileSystem.FileExists(path & "smtp.dll") Then
            ' The older data files are read with Encoding.Default, the system ANSI code page,
            ' while template content files are read as UTF-8.
            Dim sr As New IO.StreamReader(path & "smtp.dll", System.Text.Encoding.Default)
            value = sr.ReadToEnd()
            sr.Close()
            arr = Split(value, vbCrLf)
            For Each s As String In arr
                ' Only lines containing "/SAEND" are account records. Tab fields 0 to 9 are
                ' server, port, protocol, auth, user, password, display name, email and receipt
                ' name and email; sender and reply fields are copied from the display name and
                ' email.
                If s.Contains("/SAEND") Then
                    If xd("SE_DATA")("SMTPs").HasChildNodes Then
                        id = "S" & CInt(xd("SE_DATA")("SMTPs").LastChild.Name.Substring(1)) + 1
                    Else
                        id = "S1"
                    End If
                    xd("SE_DATA")("SMTPs").AppendChild(xd.CreateElement(id))
                    xe = xd("SE_DATA")("SMTPs")(id)
                    vStr = Split(s, vbTab)
                    xe.SetAttribute("server", vStr(0).Trim)
                    xe.SetAttribute("port", vStr(1).Trim)
                    xe.SetAttribute("protocol", vStr(2).Trim)
                    xe.SetAttribute("auth", vStr(3).Trim)
                    xe.SetAttribute("user", vStr(4).Trim)
                    ' The password is stored in the same Base64-of-UTF-8 form that SaveSMTP
                    ' writes.
                    xe.SetAttribute("passwd", Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(vStr(5))))
                    xe.SetAttribute("dname", vStr(6).Trim)
                    xe.SetAttribute("email", vStr(7).Trim)
                    xe.SetAttribute("receiptname", vStr(8).Trim)
                    xe.SetAttribute("receiptemail", vStr(9).Trim)

                    xe.SetAttribute("sendername", vStr(6).Trim)
                    xe.SetAttribute("senderemail", vStr(7).Trim)
                    xe.SetAttribute("replyname", vStr(6))
                    xe.SetAttribute("replyemail", vStr(7).Trim)

                    xd.Save(dataFile)
                End If
            Next
        End If
        If FileIO.FileSystem.FileExists(path & "proxy.dll") Then
            Dim sr As New IO.StreamReader(path & "proxy.dll", System.Text.Encoding.Default)
            value = sr.ReadToEnd()
            sr.Close()
            arr = Split(value, vbCrLf)
            For Each s As String In arr
                ' Proxy records are lines containing "/PSEND", with fields protocol name, server,
                ' port, auth, user and password; "Socks5" becomes "s5" as in SaveProxy.
                If s.Contains("/PSEND") Then
                    If xd("SE_DATA")("Proxies").HasChildNodes Then
                        id = "P" & CInt(xd("SE_DATA")("Proxies").LastChild.Name.Substring(1)) + 1
                    Else
                        id = "P1"
                    End If
                    xd("SE_DATA")("Proxies").AppendChild(xd.CreateElement(id))
                    xe = xd("SE_DATA")("Proxies")(id)
                    vStr = Split(s, vbTab)
                    xe.SetAttribute("server", vStr(1).Trim)
                    xe.SetAttribute("port", vStr(2).Trim)
                    xe.SetAttribute("protocol", IIf(vStr(0).Trim = "Socks5", "s5", "").ToString)
                    xe.SetAttribute("auth", vStr(3).Trim)
                    xe.SetAttribute("user", vStr(4).Trim)
                    xe.SetAttribute("passwd", Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(vStr(5))))
                    xd.Save(dataFile)
                End If
            Next
        End If
        ' Each line is parsed by MailAddress; lines it rejects are dropped. Quotes are removed
        ' from the formatted address, and the result replaces promptFile instead of appending to
        ' it.
        If FileIO.FileSystem.FileExists(path & "prompts.dll") Then
            Dim sr As New IO.StreamReader(path & "prompts.dll", System.Text.Encoding.Default)
            value = sr.ReadToEnd()
            sr.Close()
            arr = Split(value, vbCrLf)
            value = String.Empty
            Dim mail As Net.Mail.MailAddress
            For Each s As String In arr
                Try
                    mail = New Net.Mail.MailAddress(s)
                    If mail.DisplayName.Trim.Length < 1 Then
                        value = value & mail.User & " <" & mail.Address & ">" & vbCrLf
                    Else
                        value = value & mail.ToString.Replace("""", "") & vbCrLf
                    End If
                Catch ex As Exception
                    'non-standard address
                End Try
            Next
            If value.Length > 0 AndAlso value <> vbCrLf Then
                Dim sw As New IO.StreamWriter(promptFile, False, System.Text.Encoding.UTF8)
                sw.Write(value)
                sw.Close()
            End If
        End If
        If FileIO.FileSystem.FileExists(path & "macros.dll") Then
            Dim sr As New IO.StreamReader(path & "macros.dll", System.Text.Encoding.Default)
            value = sr.ReadToEnd()
            sr.Close()
            arr = Split(value, vbCrLf)
            For Each s As String In arr
                vStr = Split(s, vbTab)
                ' A macro line needs at least four fields, "U" in field 3 and a non-empty text in
                ' field 1; anything else is skipped.
                If vStr.Length <= 3 OrElse _
                   vStr(3).Trim <> "U" OrElse _
                   vStr(1).Trim.Length <= 0 Then
                    Continue For
                End If

                ' Known names fill the text of the matching presets, which must already exist, or
                ' the null lookup throws and stops the import.
                Select Case vStr(0).Trim
                    Case "{My First Name}"
                        QueryMacro("_my_first_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Last Name}"
                        QueryMacro("_my_last_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Full Name}"
                        QueryMacro("_my_full_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Email Address}"
                        QueryMacro("_my_email_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Website}"
                        QueryMacro("_web_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Company Name}"
                        QueryMacro("_comp_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Tel No.}"
                        QueryMacro("_tel_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Mobile Phone}"
                        QueryMacro("_mobile_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Fax No.}"
                        QueryMacro("_fax_").Attributes("text").Value = vStr(1).Trim
                    Case "{My Bank Account}"
                        QueryMacro("_bank_").Attributes("text").Value = vStr(1).Trim
                    Case Else
                        If xd("SE_DATA")("Macros").HasChildNodes Then
                            id = "M" & CInt(xd("SE_DATA")("Macros").LastChild.Name.Substring(1)) + 1
                        Else
                            id = "M1"
                        End If
                        xd("SE_DATA")("Macros").AppendChild(xd.CreateElement(id))
                        xe = xd("SE_DATA")("Macros")(id)
                        ' Other names become new user macros with their surrounding braces
                        ' removed, so "{Promo}" is stored as "Promo".
                        value = vStr(0).Trim.Substring(1)
                        value = value.Substring(0, value.Length - 1)
                        xe.SetAttribute("name", value)
                        xe.SetAttribute("text", vStr(1).Trim)
                        ' The category is "M" only when field 2 equals the current Nosa("my_info")
                        ' text.
                        xe.SetAttribute("category", IIf(vStr(2).Trim = Nosa("my_info"), "M", "O").ToString)
                        xe.SetAttribute("preset", "N")
                End Select
                xd.Save(dataFile)
            Next
        End If
        If FileIO.FileSystem.FileExists(path & "options.dll") Then
            ' Options come from INI sections through TFile.ReadIni; a "Sys" startup value maps to
            ' "T", and anything else to "M".
            value = TFile.ReadIni(path & "options.dll", "Other", "Startup")
            My.Settings.startPos = IIf(value = "Sys", "T", "M").ToString
            value = TFile.ReadIni(path & "options.dll", "Other", "Font Name")
            If value.Trim.Length > 0 Then My.Settings.defFont = value
            value = TFile.ReadIni(path & "options.dll", "Other", "Font Size")
            If value.Trim.Length > 0 Then My.Settings.defSize = value
            value = TFile.ReadIni(path & "options.dll", "Other", "Format")
            My.Settings.defMailType = IIf(value = "Rich", "R", "P").ToString
            value = TFile.ReadIni(path & "options.dll", "Other", "Del Folder")
            My.Settings.emptyFolder = value = "True"

            value = TFile.ReadIni(path & "options.dll", "Proxy Server", "Use")
            My.Settings.useProxy = value = "True"
            value = TFile.ReadIni(path & "options.dll", "Proxy Server", "Default")
            ' Fields 1, 2 and 4 of the old default proxy are server, port and user, the same
            ' positions as in the proxy records, giving the tab-separated defProxy form.
            If value.Trim.Length > 0 Then My.Settings.defProxy = Split(value, vbTab)(1) & vbTab & Split(value, vbTab)(2) & vbTab & Split(value, vbTab)(4)

            value = TFile.ReadIni(path & "options.dll", "Signature", "AutoAdd")
            My.Settings.addSign = value = "True"
            value = TFile.ReadIni(path & "options.dll", "Signature", "Default")
            If value.Trim.Length > 0 Then My.Settings.defSign = value

            value = TFile.ReadIni(path & "options.dll", "SMTP Account", "Default")
            ' Field 7 of the old default account is its email, the key that defSMTP holds.
            If value.Trim.Length > 0 Then My.Settings.defSMTP = Split(value, vbTab)(7)

            value = TFile.ReadIni(path & "options.dll", "System", "Key")
            If value.Trim.Length > 0 Then My.Settings.key = value
        End If
        ' A signature with a path in field 1 becomes type "F"; otherwise it becomes type "T" and
        ' its text is read from sign_ plus the signature name plus ".dll".
        If FileIO.FileSystem.FileExists(path & "signs\signs.dll") Then
            Dim sr As New IO.StreamReader(path & "signs\signs.dll", System.Text.Encoding.Default)
            value = sr.ReadToEnd
            sr.Close()
            arr = Split(value, vbCrLf)
            For Each s As String In arr
                If s.Trim.Length <= 0 Then Continue For
                vStr = Split(s, vbTab)
                If xd("SE_DATA")("Signs").HasChildNodes Then
                    id = "S" & CInt(xd("SE_DATA")("Signs").LastChild.Name.Substring(1)) + 1
                Else
                    id = "S1"
                End If
                xd("SE_DATA")("Signs").AppendChild(xd.CreateElement(id))
                xe = xd("SE_DATA")("Signs")(id)
                xe.SetAttribute("name", vStr(0).Trim)
                If vStr(1).Trim.Length > 0 Then
                    xe.SetAttribute("type", "F")
                    xe.SetAttribute("content", vStr(1).Trim)
                Else
                    xe.SetAttribute("type", "T")
                    sr = New IO.StreamReader(path & "signs\sign_" & vStr(0).Trim & ".dll", System.Text.Encoding.Default)
                    value = sr.ReadToEnd
                    sr.Close()
                    xe.SetAttribute("content", value)
                End If
                xd.Save(dataFile)
            Next
        End If
        ' Templates are imported only when at least one head_ file exists; Dir returns an empty
        ' string when there is none.
        If FileIO.FileSystem.DirectoryExists(path & "templates") AndAlso _
           FileSystem.Dir(path & "templates\head_*", FileAttribute.Normal).Trim.Length > 0 Then
            Dim xdt As XmlDocument
            Dim xnt As XmlNode
            Dim sr As IO.StreamReader
            For Each fi As IO.FileInfo In New IO.DirectoryInfo(path & "templates").GetFiles
                If fi.Name Like "head_*" Then
                    xdt = New XmlDocument
                    xdt.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><SE_TEMP></SE_TEMP>")
                    xnt = xdt("SE_TEMP")
                    xnt.AppendChild(xdt.CreateElement("Account")).InnerText = TFile.ReadIni(fi.FullName, "Head", "SMTP Account")
                    xnt.AppendChild(xdt.CreateElement("UseRecFileTo")).InnerText = "N"
                    xnt.AppendChild(xdt.CreateElement("UseRecFileCC")).InnerText = "N"
                    xnt.AppendChild(xdt.CreateElement("UseRecFileBCC")).InnerText = "N"
                    ' The old subject is Base64 of UTF-8 text and is decoded here.
                    xnt.AppendChild(xdt.CreateElement("Subject")).InnerText = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(TFile.ReadIni(fi.FullName, "Head", "Subject")))
                    xnt.AppendChild(xdt.CreateElement("To")).InnerText = TFile.ReadIni(fi.FullName, "Head", "To")
                    xnt.AppendChild(xdt.CreateElement("CC")).InnerText = TFile.ReadIni(fi.FullName, "Head", "CC")
                    xnt.AppendChild(xdt.CreateElement("BCC")).InnerText = TFile.ReadIni(fi.FullName, "Head", "BCC")
                    If TFile.ReadIni(fi.FullName, "Head", "Type") = "HTML" Then
                        xnt.AppendChild(xdt.CreateElement("Type")).InnerText = "R"
                    Else
                        xnt.AppendChild(xdt.CreateElement("Type")).InnerText = "P"
                    End If
                    Select Case TFile.ReadIni(fi.FullName, "Head", "Priority")
                        Case "High"
                            xnt.AppendChild(xdt.CreateElement("Priority")).InnerText = "H"
                        Case "Normal"
                            xnt.AppendChild(xdt.CreateElement("Priority")).InnerText = "N"
                        Case "Low"
                            xnt.AppendChild(xdt.CreateElement("Priority")).InnerText = "L"
                    End Select
                    If TFile.ReadIni(fi.FullName, "Head", "Receipt") = "True" Then
                        xnt.AppendChild(xdt.CreateElement("Receipt")).InnerText = "Y"
                    Else
                        xnt.AppendChild(xdt.CreateElement("Receipt")).InnerText = "N"
                    End If
                    xnt.AppendChild(xdt.CreateElement("Attachments")).InnerText = TFile.ReadIni(fi.FullName, "Head", "Attachments")

                    ' The body comes from the content_ file next to the head_ file; without one
                    ' the template gets no Content element.
                    value = fi.FullName.Replace("head_", "content_")
                    If FileIO.FileSystem.FileExists(value) Then
                        sr = New IO.StreamReader(value, System.Text.Encoding.UTF8)
                        value = sr.ReadToEnd
                        sr.Close()
                        xnt.AppendChild(xdt.CreateElement("Content")).InnerText = value
                    End If

                    value = TFile.ReadIni(fi.FullName, "Head", "Date & Time")
                    If value = "Actual" Then
                        xnt.AppendChild(xdt.CreateElement("DateTime")).InnerText = "Actual"
                    Else
                        ' A non-"Actual" value starting yyyyMMdd gets dashes inserted, becoming
                        ' yyyy-MM-dd followed by the rest of the value, which LoadTemplate reads
                        ' with CDate.
                        xnt.AppendChild(xdt.CreateElement("DateTime")).InnerText = value.Substring(0, 4) & "-" & _
                                                                                   value.Substring(4, 2) & "-" & _
                                                                                   value.Substring(6)
                    End If

                    xnt.AppendChild(xdt.CreateElement("OBO")).InnerText = IIf(TFile.ReadIni(fi.FullName, "Head", "One By One") = "True", "Y", "N").ToString

                    value = fi.FullName.Replace("head_", "sche_")
                    If FileIO.FileSystem.FileExists(value) Then
                        sr = New IO.StreamReader(value, System.Text.Encoding.Default)
                        value = sr.ReadToEnd
                        sr.Close()
                        arr = Split(value, vbCrLf)
                        value = String.Empty
                        vSche = String.Empty
                        For Each s As String In arr
                            ' Old schedule lines hold a type padded to ten characters followed by
                            ' the value; lines of ten characters or fewer are skipped, and any "
                            ' (" remark is cut off.
                            If s.Trim.Length <= 10 Then Continue For
                            vSche = s.Substring(10)
                            If vSche.IndexOf(" (") >= 0 Then vSche = vSche.Substring(0, vSche.IndexOf(" ("))

                            ' Each old entry is rewritten in the new "Type body" form: weekday
                            ' names become digits through ReplaceDayName, "Last Day" becomes
                            ' "LastDay", and yearly and specific dates are reformatted.
                            Select Case s.Substring(0, 10).Trim
                                Case "Yearly"
                                    value = value & "Yearly " & Format(CDate(vSche.Substring(6)), "MM-dd") & " " & _
                                            Format(CDate(vSche.Substring(7) & ":00"), "HH:mm") & "|"
                                Case "Monthly"
                                    If vSche.Contains("Last Day") Then
                                        value = value & "Monthly " & vSche.Replace("Last Day", "LastDay") & "|"
                                    Else
                                        If General.InStrings(vSche.Split(" ")(0), "First", "Second", "Third", "Fourth", "Fifth", "Last") Then
                                            value = value & "Monthly " & vSche.Replace(vSche.Split(" ")(1), ReplaceDayName(vSche.Split(" ")(1))) & "|"
                                        Else
                                            value = value & "Monthly " & vSche & "|"
                                        End If
                                    End If
                                Case "Weekly"
                                    value = value & "Weekly " & vSche.Replace(vSche.Split(" ")(0), ReplaceDayName(vSche.Split(" ")(0))) & "|"
                                Case "Daily"
                                    value = value & "Daily " & vSche & "|"
                                Case "Specific"
                                    value = value & "Specific " & Format(CDate(vSche & ":00"), "yyyy-MM-dd HH:mm") & "|"
                            End Select
                        Next
                        If value.Length > 0 Then value = Strings.Left(value, value.Length - 1)
                        xnt.AppendChild(xdt.CreateElement("Schedule")).InnerText = IIf(value.Length > 0, value, "").ToString
                    Else
                        xnt.AppendChild(xdt.CreateElement("Schedule")).InnerText = ""
                    End If
                    ' head_X.dll is saved in tPath as X.amsse, so the template list shows it as X.
                    xdt.Save(tPath & fi.Name.Replace("head_", "").Replace(".dll", ".amsse"))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Maps an abbreviated weekday name in the current culture to "0" for Sunday through "6" for
    ''' Saturday, the digits that weekly and monthly schedules use. It builds the names from seven
    ''' consecutive dates starting on a Sunday, and unknown text maps to "".
    ''' </summary>
    Private Function ReplaceDayName(ByVal ddd As String) As String
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim vReplace As String = String.Empty
        Select Case ddd
            Case Format(#1/5/2014#, "ddd")
                vReplace = "0"
            Case Format(#1/6/2014#, "ddd")
                vReplace = "1"
            Case Format(#1/7/2014#, "ddd")
                vReplace = "2"
            Case Format(#1/8/2014#, "ddd")
                vReplace = "3"
            Case Format(#1/9/2014#, "ddd")
                vReplace = "4"
            Case Format(#1/10/2014#, "ddd")
                vReplace = "5"
            Case Format(#1/11/2014#, "ddd")
                vReplace = "6"
            Case Else
                vReplace = ""
        End Select

        Return vReplace
    End Function

    ''' <summary>
    ''' Rewrites resendFile, keeping only records whose date is today or later.
    ''' </summary>
    Public Sub DelOldResendRecords()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        If FileIO.FileSystem.FileExists(resendFile) Then
            Dim resendSR As New IO.StreamReader(resendFile, System.Text.Encoding.UTF8)
            Dim all As String = resendSR.ReadToEnd.Trim
            resendSR.Close()
            ' Lines are joined with "?" as a separator, the trailing one is removed, and the text
            ' is split again, so blank lines drop out.
            all = all.Replace(vbCrLf, "?")
            If all.Length > 0 AndAlso Right(all, 1) = "?" Then all = Left(all, all.Length - 1)
            Dim allS() As String = all.Split("?")
            Dim newAll As String = ""
            Dim line As String
            If allS IsNot Nothing AndAlso _
               allS.Length > 0 Then
                For Each line In allS
                    If line.Trim.Length < 1 Then
                        Continue For
                    ElseIf Not line.Contains("|") Then
                        Continue For
                    ElseIf line.Split("|")(2).Substring(0, 10) < Format(Now, "yyyy-MM-dd") Then
                        Continue For
                    Else
                        newAll = newAll & line & vbCrLf
                    End If
                Next
            End If

            ' The whole file is rewritten, so a file with no current records ends up empty.
            Dim resendSW As New IO.StreamWriter(resendFile, False, System.Text.Encoding.UTF8)
            resendSW.Write(newAll)
            resendSW.Close()
        End If
    End Sub

    ''' <summary>
    ''' Renames the older English macro names and sample texts in dataFile to underscore keys by
    ''' plain text replacement, writing the file back as UTF-8.
    ''' </summary>
    Public Sub UpgradeDb()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim str As String = String.Empty
        Dim sr As New IO.StreamReader(dataFile)
        str = sr.ReadToEnd
        sr.Close()
        ' The "Jack" sample text serves as the marker; once it has been replaced, later calls find
        ' nothing and leave the file alone.
        If str.Contains("name=""First name of recipient"" text=""Jack""") Then
            str = str.Replace("name=""First name of recipient"" text=""Jack""", "name=""_first_"" text=""_jack_""")
            str = str.Replace("name=""Last name of recipient"" text=""Smith""", "name=""_last_"" text=""_smith_""")
            str = str.Replace("name=""Full name of recipient"" text=""Jack Smith""", "name=""_full_"" text=""_js_""")
            ' Only the name part is replaced for most entries, so the user's existing macro text
            ' is kept.
            str = str.Replace("name=""eMail address of recipient"" text=", "name=""_email_"" text=")
            str = str.Replace("name=""Long date"" text=", "name=""_long_"" text=")
            str = str.Replace("name=""Short date"" text=", "name=""_short_"" text=")
            str = str.Replace("name=""Long time"" text=", "name=""_longt_"" text=")
            str = str.Replace("name=""Short time"" text=", "name=""_shortt_"" text=")
            str = str.Replace("name=""Long date time"" text=", "name=""_longdt_"" text=")
            str = str.Replace("name=""Short date time"" text=", "name=""_shortdt_"" text=")
            str = str.Replace("name=""My first name"" text=", "name=""_my_first_"" text=")
            str = str.Replace("name=""My last name"" text=", "name=""_my_last_"" text=")
            str = str.Replace("name=""My full name"" text=", "name=""_my_full_"" text=")
            str = str.Replace("name=""My nickname"" text=", "name=""_my_nick_"" text=")
            str = str.Replace("name=""My title"" text=", "name=""_my_title_"" text=")
            str = str.Replace("name=""My eMail address"" text=", "name=""_my_email_"" text=")
            str = str.Replace("name=""My website"" text=", "name=""_web_"" text=")
            str = str.Replace("name=""My company name"" text=", "name=""_comp_"" text=")
            str = str.Replace("name=""My tel No."" text=", "name=""_tel_"" text=")
            str = str.Replace("name=""My mobile phone"" text=", "name=""_mobile_"" text=")
            str = str.Replace("name=""My fax No."" text=", "name=""_fax_"" text=")
            str = str.Replace("name=""My bank account"" text=", "name=""_bank_"" text=")
            Dim sw As New IO.StreamWriter(dataFile, False, System.Text.Encoding.UTF8)
            sw.Write(str)
            sw.Close()
        End If
    End Sub
End Module
