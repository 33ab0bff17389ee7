Public Class SMTPEditor
    Inherits System.Windows.Forms.Form
    Friend WithEvents tbServer, tbPort, tbUser, tbPasswd, tbDisp, tbEmail, tbRRRDisp, tbRRREmail, tbSDisp, tbSEmail, tbRRDisp, tbRREmail As New TextBox
    Friend WithEvents rbNone, rbSSL, rbTLS As New RadioButton
    Friend WithEvents cbAuth As New CheckBox
    Public Function CheckSMTP() As Boolean
        Return False
    End Function
End Class
