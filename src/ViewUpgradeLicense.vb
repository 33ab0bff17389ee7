Public Class ViewUpgradeLicense
    Inherits System.Windows.Forms.Form
End Class
