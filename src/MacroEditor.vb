Public Class MacroEditor
    Inherits System.Windows.Forms.Form
    Friend WithEvents tbName, tbText As New TextBox
    Friend WithEvents cbCate As New ComboBox
    Public Function CheckMacro() As Boolean
        Return False
    End Function
End Class
