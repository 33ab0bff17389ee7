Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    ' Disposing the form disposes its components, so its timers and tray icon stop with it.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
