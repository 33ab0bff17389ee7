Public Class OBOProgress
    Inherits System.Windows.Forms.Form
End Class
