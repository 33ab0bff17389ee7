Imports System.Text
Imports System.Xml

''' <summary>
''' Adds, edits or copies a proxy server. Options.Tag gives the action: "A" adds, "E" edits and
''' "C" copies the selected proxy of Options.lvProxies. DataService.SaveProxy reads the fields and
''' tells adding from editing by the caption, so a copy keeps the caption of adding.
''' </summary>
Public Class ProxyEditor
    ' The data-file node of the proxy being edited; Nothing when adding or copying.
    Private _node As XmlNode

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        Dim action As String = Options.Tag.ToString
        Dim xn As XmlNode = Nothing
        If action = "E" OrElse action = "C" Then
            With Options.lvProxies.SelectedItems(0)
                xn = QueryProxy(.Text, .SubItems(1).Text, .SubItems(2).Text)
            End With
        End If
        _node = If(action = "E", xn, Nothing)
        If action = "E" Then Me.Text = Nosa("edit_proxy")

        ' The default instance is shown again and again, so every field is set each time. Each
        ' text box's Tag names its attribute in the data file.
        For Each tb As TextBox In New TextBox() {tbAddr, tbPort, tbUser}
            tb.Text = If(xn Is Nothing, "", xn.Attributes(tb.Tag.ToString).Value)
        Next
        tbPasswd.Text = "" : cbProtocol.SelectedIndex = 0 : cbAuth.Checked = False
        If xn IsNot Nothing Then
            tbPasswd.Text = Encoding.UTF8.GetString(Convert.FromBase64String(xn.Attributes("passwd").Value))
            ' "s5" is SOCKS5, anything else HTTP.
            cbProtocol.SelectedIndex = If(xn.Attributes("protocol").Value = "s5", 0, 1)
            cbAuth.Checked = xn.Attributes("auth").Value = "Y"
        End If

        cbAuth_CheckedChanged(cbAuth, e)
        tbAddr.Select()
    End Sub

    Private Sub cbAuth_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbAuth.CheckedChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        tbUser.Enabled = cbAuth.Checked : tbPasswd.Enabled = cbAuth.Checked
    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bOK.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        If SaveProxy() Then Me.Close()
    End Sub

    ''' <summary>
    ''' Refuses, with its message, a missing server or port, a port that is not a number, and the
    ''' server, port and user of another proxy (QueryProxy finds proxies by those three).
    ''' </summary>
    Public Function CheckProxy() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        If tbAddr.Text.Trim.Length < 1 OrElse tbPort.Text.Trim.Length < 1 Then
            MsgBox(Nosa("need_info"), MsgBoxStyle.Information)
            Return False
        End If

        If tbPort.Text Like "*[!0-9]*" Then
            MsgBox(Nosa("invalid_port"), MsgBoxStyle.Information)
            tbPort.Select()
            Return False
        End If

        Dim xn As XmlNode = QueryProxy(tbAddr.Text.Trim, tbPort.Text, tbUser.Text.Trim)
        If xn IsNot Nothing AndAlso xn IsNot _node Then
            MsgBox(Nosa("item_exist"), MsgBoxStyle.Information)
            tbAddr.Select()
            Return False
        End If

        Return True
    End Function

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Controls without a key (the protocol list) keep their designer text.
        Me.Text = Nosa(Me.AccessibleDescription)
        For Each ctl As Control In Me.Controls
            If ctl.AccessibleDescription IsNot Nothing AndAlso ctl.AccessibleDescription.Length > 0 Then ctl.Text = Nosa(ctl.AccessibleDescription)
        Next ctl
    End Sub
End Class
