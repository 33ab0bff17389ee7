' Declares part of the Main Windows Forms form: a component container, a toolbar separator, and
' private Boolean, TextBox and Integer fields shared by the rest of the class.
#Region " Imports "

Imports TSSFL

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Components "
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods of this class handle the separator's events through Handles clauses.
    ''' </summary>
    Friend WithEvents tss2 As System.Windows.Forms.ToolStripSeparator
#End Region

#Region " Global Variables "
    Private _R2PPrompt, _doNothing As Boolean
    Private _activeTB As TextBox
    Private _saving As Boolean
    Private _left, _right, _main As Integer
#End Region

End Class
