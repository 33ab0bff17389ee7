Imports System.Text
Imports System.Xml
Imports TSSFL.Net.Mail

''' <summary>
''' Adds, edits or copies an SMTP account. Options.Tag gives the action: "AN", "AG", "AH" add a
''' normal, Gmail or Hotmail account, "E" edits and "C" copies the selected account of
''' Options.lvSMTPs. DataService.SaveSMTP reads the fields and tells adding from editing by the
''' caption, so a copy keeps the caption of adding.
''' </summary>
Public Class SMTPEditor
    ' The data-file node of the account being edited; Nothing when adding or copying.
    Private _node As XmlNode

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        Dim action As String = Options.Tag.ToString
        Dim xn As XmlNode = Nothing
        If action = "E" OrElse action = "C" Then xn = QuerySMTP(Options.lvSMTPs.SelectedItems(0).SubItems(2).Text)
        _node = If(action = "E", xn, Nothing)
        If action = "E" Then Me.Text = Nosa("edit_smtp")

        ' The default instance is shown again and again, so every field is set each time. Each
        ' text box's Tag names its attribute in the data file.
        For Each tb As TextBox In New TextBox() {tbServer, tbPort, tbUser, tbDisp, tbEmail, tbSDisp, tbSEmail, tbRRDisp, tbRREmail, tbRRRDisp, tbRRREmail}
            tb.Text = If(xn Is Nothing, "", xn.Attributes(tb.Tag.ToString).Value)
        Next
        tbPasswd.Text = ""
        rbNone.Checked = True : cbAuth.Checked = False
        If xn IsNot Nothing Then
            tbPasswd.Text = Encoding.UTF8.GetString(Convert.FromBase64String(xn.Attributes("passwd").Value))
            rbSSL.Checked = xn.Attributes("protocol").Value = "S"
            rbTLS.Checked = xn.Attributes("protocol").Value = "T"
            cbAuth.Checked = xn.Attributes("auth").Value = "Y"
        End If

        Select Case action
            Case "AN"
                tbPort.Text = "25"
            Case "AG"
                tbServer.Text = "smtp.gmail.com" : tbPort.Text = "465" : rbSSL.Checked = True : cbAuth.Checked = True
            Case "AH"
                tbServer.Text = "smtp-mail.outlook.com" : tbPort.Text = "587" : rbTLS.Checked = True : cbAuth.Checked = True
        End Select

        cbAuth_CheckedChanged(cbAuth, e)
        tbServer.Select()
    End Sub

    Private Sub cbAuth_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbAuth.CheckedChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        tbUser.Enabled = cbAuth.Checked : tbPasswd.Enabled = cbAuth.Checked
    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bOK.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        If SaveSMTP() Then Me.Close()
    End Sub

    ''' <summary>
    ''' Refuses, with its message, a missing server, port or e-mail address, an invalid address and
    ''' an address another account already has.
    ''' </summary>
    Public Function CheckSMTP() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        If tbServer.Text.Trim.Length < 1 OrElse tbPort.Text.Trim.Length < 1 OrElse tbEmail.Text.Trim.Length < 1 Then
            MsgBox(Nosa("need_info"), MsgBoxStyle.Information)
            Return False
        End If

        ' The reply, sender and receipt addresses are optional, but a given one must be valid.
        For Each tb As TextBox In New TextBox() {tbEmail, tbSEmail, tbRREmail, tbRRREmail}
            If tb.Text.Trim.Length > 0 AndAlso Not TMailMessage.CheckEmailAddress(tb.Text.Trim) Then
                MsgBox(Nosa("invalid_ea"), MsgBoxStyle.Information)
                tb.Select()
                Return False
            End If
        Next

        Dim xn As XmlNode = QuerySMTP(tbEmail.Text.Trim)
        If xn IsNot Nothing AndAlso xn IsNot _node Then
            MsgBox(Nosa("item_exist"), MsgBoxStyle.Information)
            tbEmail.Select()
            Return False
        End If

        Return True
    End Function

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Texts come from AccessibleDescription, on the form, its controls and one level into the
        ' group boxes. Controls without a key (SSL, TLS) keep their designer text.
        Me.Text = Nosa(Me.AccessibleDescription)
        For Each ctl As Control In Me.Controls
            If ctl.AccessibleDescription IsNot Nothing AndAlso ctl.AccessibleDescription.Length > 0 Then ctl.Text = Nosa(ctl.AccessibleDescription)
            For Each c As Control In ctl.Controls
                If c.AccessibleDescription IsNot Nothing AndAlso c.AccessibleDescription.Length > 0 Then c.Text = Nosa(c.AccessibleDescription)
            Next c
        Next ctl
    End Sub
End Class
