' Runs one send of the message in tmmMain and shows it as a table of named rows in tlv. The
' constructor names the rows, and Load fills their starting values, then starts SendThread.
' SendThread picks an SMTP account, connects and sends on its own thread. That thread and the
' _smtp events pass every row change back to the window's thread through Invoke. UpdateProgress
' writes the end state. The "result" row holding "-" marks a send in progress; the Progress
' handler and FormClosing both test for it, and FormClosing writes the log.
Imports System.Threading, System.Windows.Forms
Imports TSSFL.Net.Mail
Imports System.Runtime.InteropServices

Public Class NonOBOProg
    ''' <summary>
    ''' A new instance is assigned in SendThread for each send, and WithEvents attaches the two
    ''' handlers below as soon as it is assigned.
    ''' </summary>
    Private WithEvents _smtp As SMTP
    ''' <summary>
    ''' Read from Main on the window's thread during Load, so SendThread can pass it to SelectSMTP
    ''' without touching Main's controls.
    ''' </summary>
    Private _mainAcc As String = String.Empty


    'update progress
    Private Sub _smtp_Progress(ByVal id As Integer, ByVal desc As String) Handles _smtp.Progress
        ' Errors are skipped unless startPath ends in "Debug", so only in such runs do errors stop
        ' the handler.
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The events come on the sending thread, and the rows belong to the window's thread.
        If InvokeRequired Then Invoke(New Action(Of Integer, String)(AddressOf _smtp_Progress), id, desc) : Exit Sub
        'maybe smtp will complain reply, so we're checking.
        If tlv.Items.Item("result").SubItems(2).Text = "-" Then
            ' Once UpdateProgress has written a result, later progress events no longer overwrite
            ' the finished text in "prog".
            tlv.Items.Item("prog").SubItems(2).Text = desc
        End If
    End Sub

    ''' <summary>
    ''' Stores the error text as the reason unless the send already succeeded. When SendMsg fails,
    ''' UpdateProgress is passed "" as the reason and so keeps this text.
    ''' </summary>
    Private Sub SMTP_ErrorOccurred(ByVal desc As String) Handles _smtp.ErrorOccurred
        If Not startPath Like "*Debug" Then On Error Resume Next
        If InvokeRequired Then Invoke(New Action(Of String)(AddressOf SMTP_ErrorOccurred), desc) : Exit Sub
        With tlv
            If .Items.Item("result").SubItems(2).Text <> Nosa("succ") Then
                .Items.Item("reason").SubItems(2).Text = desc
            End If
        End With
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        With Main
            ' The account text is captured here so the sending thread needs no access to Main's
            ' combo box.
            _mainAcc = .cbAcc.Text
        End With

        LoadLangText()

        With tlv
            ' Shows the main window's title with the leading EFN & " - " removed; the log uses the
            ' same text.
            .Items.Item("template").SubItems(2).Text = Main.Text.Replace(EFN & " - ", "")

            ' The Tag keeps the start time as a DateTime for UpdateProgress's DateDiff and for the
            ' log's "Begin" value.
            .Items.Item("begin").Tag = Now
            .Items.Item("begin").SubItems(2).Text = Format(.Items.Item("begin").Tag, "D") & " " & Format(.Items.Item("begin").Tag, "T")
            .Items.Item("end").SubItems(2).Text = "-"
            .Items.Item("spent").SubItems(2).Text = "0 " & Nosa("sec")
            .Items.Item("status").SubItems(2).Text = Nosa("sendi")
            'find receivers' quantity.
            .Items.Item("to").SubItems(2).Text = tmmMain.To.Count.ToString
            .Items.Item("cc").SubItems(2).Text = tmmMain.CC.Count.ToString
            .Items.Item("bcc").SubItems(2).Text = tmmMain.Bcc.Count.ToString
            .Items.Item("smtp").SubItems(2).Text = "-"
            .Items.Item("prog").SubItems(2).Text = Nosa("check_smtp")
            ' "-" means still sending; FormClosing refuses to close while this holds.
            .Items.Item("result").SubItems(2).Text = "-"
            ' Resets the colour so that red or green appears only once UpdateProgress sets a
            ' result.
            .Items.Item("result").SubItems(2).ForeColor = .Items.Item("result").ForeColor
            .Items.Item("reason").SubItems(2).Text = "-"
        End With

        ' The thread is started only after every row has its starting value, so its updates are
        ' never overwritten by these defaults.
        Dim t As New Threading.Thread(AddressOf SendThread)
        t.Start()

    End Sub

#Region " Constructor "


    ''' <summary>
    ''' Later code addresses rows by these names, so tlv must hold at least these twelve items in
    ''' this order; LoadLangText also uses a thirteenth item at index 12.
    ''' </summary>
    Public Sub New()
        If Not startPath Like "*Debug" Then On Error Resume Next

        InitializeComponent()
        With tlv
            .Items(0).Name = "template"
            .Items(1).Name = "begin"
            .Items(2).Name = "end"
            .Items(3).Name = "spent"
            .Items(4).Name = "status"
            .Items(5).Name = "to"
            .Items(6).Name = "cc"
            .Items(7).Name = "bcc"
            .Items(8).Name = "smtp"
            .Items(9).Name = "prog"
            .Items(10).Name = "result"
            .Items(11).Name = "reason"
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Each failure path calls UpdateProgress with a reason and leaves before the next step, so
    ''' "result" always stops being "-" and the form can close.
    ''' </summary>
    Private Sub SendThread()
        If Not startPath Like "*Debug" Then On Error Resume Next
        With tlv
            'update UI, through Invoke, since the rows belong to the window's thread
            Dim acc As String = SelectSMTP(True, selProxy, _mainAcc, "")
            Invoke(New Action(Of String, String)(AddressOf SetRow), "smtp", acc)
            'if no usable SMTP is selected, break this.
            If acc.Length > 0 Then
                Invoke(New Action(Of String, String)(AddressOf SetRow), "prog", Nosa("sendi"))
            Else
                Invoke(New Action(Of String, String)(AddressOf SetRow), "smtp", "-")
                'force result to failure.
                UpdateProgress(Nosa("failure"), Nosa("no_smtp"))
                ' This exits before _smtp is created, so no Disconnect is needed here.
                Exit Sub
            End If
            'set smtp information
            If Not SetMailSMTPInfo(tmmMain, acc) Then
                UpdateProgress(Nosa("failure"), Nosa("lost"))
                Exit Sub
            End If

            ' Assigning to the WithEvents field hooks Progress and ErrorOccurred for this send.
            _smtp = New SMTP

            If Not ConnectSMTP(_smtp, acc, selProxy) Then
                UpdateProgress(Nosa("failure"), Nosa("not_conn"))
                Exit Sub
            End If
            'send
            If _smtp.SendMsg(tmmMain) Then
                UpdateProgress(Nosa("succ"), "-")
            Else
                ' The empty reason leaves any text that ErrorOccurred already put in "reason".
                UpdateProgress(Nosa("failure"), "")
            End If
            ' Only reached after a successful connect, whatever SendMsg returned.
            _smtp.Disconnect()
        End With
    End Sub

    ' Sets a row's value on the window's thread, for the sending thread.
    Private Sub SetRow(ByVal name As String, ByVal text As String)
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Column 2 holds each row's value; column 1 holds its label.
        tlv.Items.Item(name).SubItems(2).Text = text
    End Sub

    'update overall looks and send thread stopped.
    Private Sub UpdateProgress(ByVal result As String, Optional ByVal reason As String = "")
        If Not startPath Like "*Debug" Then On Error Resume Next
        If InvokeRequired Then Invoke(New Action(Of String, String)(AddressOf UpdateProgress), result, reason) : Exit Sub
        Dim i As Integer
        With tlv
            'update endings
            .Items.Item("end").Tag = Now
            .Items.Item("end").SubItems(2).Text = Format(.Items.Item("end").Tag, "D") & " " & Format(.Items.Item("end").Tag, "T")
            ' For a start at 10:00:05 and an end at 10:01:20, i is 75, so the row reads 1 minute
            ' and 15 seconds in the texts Nosa returns.
            i = DateDiff(DateInterval.Second, .Items.Item("begin").Tag, .Items.Item("end").Tag)
            If i >= 60 Then
                'seconds mode to min & seconds mode.
                .Items.Item("spent").SubItems(2).Text = i \ 60 & " " & Nosa("mins") & " " & i Mod 60 & " " & Nosa("sec")
            Else
                .Items.Item("spent").SubItems(2).Text = i & " " & Nosa("sec")
            End If
            'update status
            .Items.Item("status").SubItems(2).Text = Nosa("finished2")
            .Items.Item("prog").SubItems(2).Text = Nosa("finished3")
            .Items.Item("result").SubItems(2).Text = result
            If result = Nosa("failure") Then
                .Items.Item("result").SubItems(2).ForeColor = Color.Red
            ElseIf result = Nosa("succ") Then
                .Items.Item("result").SubItems(2).ForeColor = Color.ForestGreen
            End If
            ' An empty reason keeps the current "reason" text instead of clearing it.
            If reason.Length > 0 Then .Items.Item("reason").SubItems(2).Text = reason
        End With
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not startPath Like "*Debug" Then On Error Resume Next
        'sending mode, prevent form being closed directly.
        If tlv.Items.Item("result").SubItems(2).Text = "-" Then
            MsgBox(Nosa("sending"), MsgBoxStyle.Information)
            e.Cancel = True
            Exit Sub
        End If


        'log.
        WaitPrompt(Nosa("logging"), Me, lProgress)
        ' The counting differs by licType. "E" counts nothing. "B" and "P" add one to unsavedSpent
        ' after a success. "F" calls GetOrUpdateFreeSpent(True) after a success.
        Select Case licType
            Case "E"
            Case "B", "P"
                If tlv.Items.Item("result").SubItems(2).Text = Nosa("succ") Then
                    unsavedSpent += 1
                End If
            Case "F"
                If tlv.Items.Item("result").SubItems(2).Text = Nosa("succ") Then
                    GetOrUpdateFreeSpent(True)
                End If
        End Select

        Dim log As New Dictionary(Of String, String)
        With log
            .Add("Template", Main.Text.Replace(EFN & " - ", ""))
            .Add("OBO", "N")
            .Add("Method", "M")
            .Add("Plan", "-")

            .Add("Begin", Format(tlv.Items.Item("begin").Tag, "yyyy-MM-dd HH:mm:ss"))
            .Add("End", Format(tlv.Items.Item("end").Tag, "yyyy-MM-dd HH:mm:ss"))

            ' A single SendMsg covers every receiver, so all v receivers count together as either
            ' successes or failures.
            Dim v As Integer = tmmMain.To.Count + tmmMain.CC.Count + tmmMain.Bcc.Count
            .Add("Counts", v.ToString)
            If tlv.Items.Item("result").SubItems(2).Text = Nosa("succ") Then
                .Add("Successes", v.ToString)
                .Add("Failures", "0")
            Else
                .Add("Successes", "0")
                .Add("Failures", v.ToString)
            End If
            .Add("Cancels", "0")

            ' The array is filled in the order To, CC, Bcc. With 2 To, 1 CC and 0 Bcc, the CC copy
            ' starts at 2 and the Bcc copy at 3.
            Dim temp(v - 1) As System.Net.Mail.MailAddress
            tmmMain.To.CopyTo(temp, 0)
            tmmMain.CC.CopyTo(temp, tmmMain.To.Count)
            tmmMain.Bcc.CopyTo(temp, tmmMain.To.Count + tmmMain.CC.Count)

            Dim oneV As String = String.Empty
            For Each x As System.Net.Mail.MailAddress In temp
                ' Each receiver becomes address, SMTP account, result and reason joined by "||",
                ' with double quotes stripped from the address. Each record ends with "||||".
                oneV &= x.ToString.Replace("""", "") & "||" & tlv.Items.Item("smtp").SubItems(2).Text & "||" _
                                & tlv.Items.Item("result").SubItems(2).Text & "||" & tlv.Items.Item("reason").SubItems(2).Text & "||||"
            Next
            ' Removes the last four characters, the trailing "||||" after the final receiver.
            oneV = Strings.Left(oneV, oneV.Length - 4)
            .Add("Receivers", oneV)
        End With
        ' AfterPrompt closes the wait prompt that WaitPrompt opened above, once the log is
        ' written.
        DataService.Log(log)
        AfterPrompt(Me, lProgress)
    End Sub

#Region " Form Language "


    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The form's title comes from the key stored in its AccessibleDescription.
        Me.Text = Nosa(Me.AccessibleDescription)
        With tlv.Items
            .Item(0).SubItems(1).Text = Nosa("temp")
            .Item(1).SubItems(1).Text = Nosa("begin")
            .Item(2).SubItems(1).Text = Nosa("end")
            .Item(3).SubItems(1).Text = Nosa("spent")
            .Item(4).SubItems(1).Text = Nosa("status")
            .Item(5).SubItems(1).Text = Nosa("to1")
            .Item(6).SubItems(1).Text = Nosa("cc")
            .Item(7).SubItems(1).Text = Nosa("bcc")
            .Item(8).SubItems(1).Text = Nosa("sma")
            .Item(9).SubItems(1).Text = Nosa("prog")
            .Item(10).SubItems(1).Text = Nosa("result")
            .Item(11).SubItems(1).Text = Nosa("fail_rea2")
            ' Row 12 is a tips row without a name; both its label and its value are set here.
            .Item(12).SubItems(1).Text = Nosa("tips")
            .Item(12).SubItems(2).Text = Nosa("log_close")
        End With
    End Sub

#End Region

End Class
