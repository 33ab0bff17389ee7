Public Class MacrosManager
    Inherits System.Windows.Forms.Form
    Friend WithEvents tlv As New TSSFL.UIControl.TListView
End Class
