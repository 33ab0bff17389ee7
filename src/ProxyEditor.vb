Public Class ProxyEditor
    Inherits System.Windows.Forms.Form
    Friend WithEvents tbAddr, tbPort, tbUser, tbPasswd As New TextBox
    Friend WithEvents cbProtocol As New ComboBox
    Friend WithEvents cbAuth As New CheckBox
    Public Function CheckProxy() As Boolean
        Return False
    End Function
End Class
