Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRepeat As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTemp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
