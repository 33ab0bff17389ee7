Imports TSSFL.Net.Mail

Public Class SendOne
  Private WithEvents _smtp As SMTP
  Dim _l As Windows.Forms.ListViewItem

  Private Sub SMTP_ErrorOccurred(ByVal desc As String) Handles _smtp.ErrorOccurred
    If NOT startPath Like "*Debug" Then On Error Resume Next
    If _l.SubItems(6).Text <> Nosa("succ") Then _l.SubItems(7).Text = desc
  End Sub

  Private Sub _smtp_Progress(ByVal id As Integer, ByVal desc As String) Handles _smtp.Progress
    If NOT startPath Like "*Debug" Then On Error Resume Next
    If TypeOf _l Is Windows.Forms.ListViewItem Then
      If _l.SubItems(6).Text.Length < 1 Then _l.SubItems(5).Text = desc
    End If
  End Sub

  Function Send(ByRef smt As SMTP, ByRef tmm As TMailMessage, ByRef l As Windows.Forms.ListViewItem) As Boolean
    If NOT startPath Like "*Debug" Then On Error Resume Next
    _smtp = smt : _l = l
    Return _smtp.SendMsgOnly(tmm)
  End Function
End Class
