Imports System.Threading
Imports System.Net.Mail
Imports TSSFL.Net.Mail

''' <summary>
''' Sends tmmMain one by one: a copy to each recipient of macAll alone, personalised, through
''' SendOne, on up to maxThreads connections at once. Row sub-items: 0 number, 1 address, 2 name,
''' 3 SMTP account, 4 time, 5 progress, 6 result (empty while not done), 7 reason.
''' </summary>
Public Class OBOProgress
    Private _mainAcc As String = String.Empty
    ' The account every thread sends through, chosen once by SendThread.
    Private _acc As String = String.Empty
    Private _rows As New List(Of ListViewItem)
    ' The next row to send; rows from here on are the ones Cancel stops.
    Private _next As Integer
    Private _running As Integer
    Private _done As Boolean
    Private _stop As New ManualResetEvent(False)
    Private _begin, _end As Date

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        _mainAcc = Main.cbAcc.Text
        LoadLangText()
        _begin = Now : _done = False : _next = 0 : _stop.Reset()
        bCancel.Enabled = True
        lStatus.Text = Nosa("check_smtp")
        tlv.Items.Clear() : _rows.Clear()
        For Each address As MailAddress In macAll
            Dim l As ListViewItem = tlv.Items.Add((_rows.Count + 1).ToString)
            l.UseItemStyleForSubItems = False
            l.Tag = address
            l.SubItems.AddRange(New String() {address.Address, address.DisplayName, "-", "-", "-", "", "-"})
            _rows.Add(l)
        Next
        Dim t As New Thread(AddressOf SendThread)
        t.Start()
    End Sub

    Private Sub SendThread()
        If Not startPath Like "*Debug" Then On Error Resume Next
        _acc = SelectSMTP(True, selProxy, _mainAcc, "")
        BeginInvoke(New MethodInvoker(Sub() lStatus.Text = Nosa("sendi")))
        _running = Math.Max(1, Math.Min(My.Settings.maxThreads, _rows.Count))
        For i As Integer = 1 To _running
            Dim t As New Thread(AddressOf Worker)
            t.Start()
        Next
    End Sub

    ' One sending thread with its own connection; it takes rows until none is left.
    Private Sub Worker()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim smtp As SMTP = Nothing
        Dim one As New SendOne
        Dim l As ListViewItem = NextRow()
        Do While l IsNot Nothing
            If _acc.Length < 1 Then
                EndRow(l, Nosa("failure"), Nosa("no_smtp"))
            Else
                l.SubItems(3).Text = _acc
                If smtp Is Nothing Then
                    smtp = New SMTP
                    If Not ConnectSMTP(smtp, _acc, selProxy) Then smtp = Nothing
                End If
                If smtp Is Nothing Then
                    EndRow(l, Nosa("failure"), Nosa("not_conn"))
                ElseIf one.Send(smtp, Personal(l.Tag), l) Then
                    EndRow(l, Nosa("succ"), "-")
                Else
                    ' The reason is the one SendOne took from ErrorOccurred; the next message
                    ' goes on a new connection.
                    EndRow(l, Nosa("failure"), "")
                    smtp.Disconnect() : smtp = Nothing
                End If
                If _next < _rows.Count Then _stop.WaitOne(My.Settings.oboInterval * 1000)
            End If
            l = NextRow()
        Loop
        If smtp IsNot Nothing Then smtp.Disconnect()
        If Interlocked.Decrement(_running) = 0 Then BeginInvoke(New MethodInvoker(AddressOf Finished))
    End Sub

    Private Function NextRow() As ListViewItem
        SyncLock _rows
            If _next >= _rows.Count Then Return Nothing
            _next += 1
            Return _rows(_next - 1)
        End SyncLock
    End Function

    ' A copy of tmmMain to this recipient alone, with its macros replaced.
    Private Function Personal(ByVal address As MailAddress) As TMailMessage
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim tmm As New TMailMessage
        With tmm
            .To.Add(address)
            .Subject = tmmMain.Subject
            .Body = tmmMain.Body
            .IsBodyHtml = tmmMain.IsBodyHtml
            .Priority = tmmMain.Priority
            .Receipt = tmmMain.Receipt
            .SendTime = tmmMain.SendTime
            For Each f As IO.FileInfo In tmmMain.Attachments
                .Attachments.Add(f)
            Next
        End With
        SetMailSMTPInfo(tmm, _acc)
        MacrosReplace(tmm)
        Return tmm
    End Function

    Private Sub EndRow(ByVal l As ListViewItem, ByVal result As String, ByVal reason As String)
        If Not startPath Like "*Debug" Then On Error Resume Next
        l.SubItems(4).Text = Format(Now, "T")
        l.SubItems(6).Text = result
        If result = Nosa("succ") Then
            l.SubItems(6).ForeColor = Color.ForestGreen
        ElseIf result = Nosa("failure") Then
            l.SubItems(6).ForeColor = Color.Red
        Else
            l.SubItems(6).ForeColor = Color.Chocolate
        End If
        If reason.Length > 0 Then l.SubItems(7).Text = reason
    End Sub

    Private Sub bCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCancel.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        SyncLock _rows
            For i As Integer = _next To _rows.Count - 1
                EndRow(_rows(i), Nosa("cancelled"), "")
            Next
            _next = _rows.Count
        End SyncLock
        _stop.Set()
        bCancel.Enabled = False
    End Sub

    Private Sub Finished()
        If Not startPath Like "*Debug" Then On Error Resume Next
        _end = Now
        _done = True
        bCancel.Enabled = False
        lStatus.Text = Nosa("finished2") & ": " & Nosa("succ") & " " & Counted(Nosa("succ")) & ", " & Nosa("failure") & " " & Counted(Nosa("failure")) _
            & ", " & Nosa("cancelled") & " " & Counted(Nosa("cancelled")) & ". " & Nosa("log_close")
    End Sub

    Private Function Counted(ByVal result As String) As Integer
        If Not startPath Like "*Debug" Then On Error Resume Next
        Return _rows.Where(Function(l) l.SubItems(6).Text = result).Count()
    End Function

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not startPath Like "*Debug" Then On Error Resume Next
        'sending mode, prevent form being closed directly.
        If Not _done Then
            MsgBox(Nosa("sending"), MsgBoxStyle.Information)
            e.Cancel = True
            Exit Sub
        End If

        WaitPrompt(Nosa("logging"), Me, lProgress)
        ' Each message sent successfully counts as one use, as one send does in NonOBOProg.
        Dim successes As Integer = Counted(Nosa("succ"))
        Select Case licType
            Case "B", "P"
                unsavedSpent += successes
            Case "F"
                For i As Integer = 1 To successes
                    GetOrUpdateFreeSpent(True)
                Next
        End Select

        Dim log As New Dictionary(Of String, String)
        With log
            .Add("Template", Main.Text.Replace(EFN & " - ", ""))
            .Add("OBO", "Y")
            .Add("Method", "M")
            .Add("Plan", "-")
            .Add("Begin", Format(_begin, "yyyy-MM-dd HH:mm:ss"))
            .Add("End", Format(_end, "yyyy-MM-dd HH:mm:ss"))
            .Add("Counts", _rows.Count.ToString)
            .Add("Successes", successes.ToString)
            .Add("Failures", Counted(Nosa("failure")).ToString)
            .Add("Cancels", Counted(Nosa("cancelled")).ToString)
            ' "address||smtp||result||reason" per recipient, joined by "||||", as NonOBOProg writes it.
            .Add("Receivers", String.Join("||||", _rows.Select(Function(l) l.Tag.ToString.Replace("""", "") & "||" & l.SubItems(3).Text _
                                                               & "||" & l.SubItems(6).Text & "||" & l.SubItems(7).Text)))
        End With
        DataService.Log(log)
        AfterPrompt(Me, lProgress)
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.Text = Nosa(Me.AccessibleDescription)
        bCancel.Text = Nosa(bCancel.AccessibleDescription)
        For Each ch As ColumnHeader In tlv.Columns
            If ch.Tag IsNot Nothing Then ch.Text = Nosa(ch.Tag.ToString)
        Next
    End Sub
End Class
