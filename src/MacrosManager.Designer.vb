<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacrosManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlv = New TSSFL.UIControl.TListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chText = New System.Windows.Forms.ColumnHeader
        Me.chCate = New System.Windows.Forms.ColumnHeader
        Me.bAdd = New System.Windows.Forms.Button
        Me.bEdit = New System.Windows.Forms.Button
        Me.bDel = New System.Windows.Forms.Button
        Me.bClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tlv
        '
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chText, Me.chCate})
        Me.tlv.FullRowSelect = True
        Me.tlv.GridLines = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 9)
        Me.tlv.Name = "tlv"
        Me.tlv.ShowItemToolTips = True
        Me.tlv.Size = New System.Drawing.Size(560, 380)
        Me.tlv.TabIndex = 0
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Tag = "mac_name"
        Me.chName.Text = "Name"
        Me.chName.Width = 190
        '
        'chText
        '
        Me.chText.Tag = "mac_text"
        Me.chText.Text = "Text"
        Me.chText.Width = 220
        '
        'chCate
        '
        Me.chCate.Tag = "mac_cate"
        Me.chCate.Text = "Category"
        Me.chCate.Width = 130
        '
        'bAdd
        '
        Me.bAdd.AccessibleDescription = "add3"
        Me.bAdd.Location = New System.Drawing.Point(9, 398)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(88, 34)
        Me.bAdd.TabIndex = 1
        Me.bAdd.Text = "&Add..."
        Me.bAdd.UseVisualStyleBackColor = True
        '
        'bEdit
        '
        Me.bEdit.AccessibleDescription = "edit3"
        Me.bEdit.Location = New System.Drawing.Point(106, 398)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(88, 34)
        Me.bEdit.TabIndex = 2
        Me.bEdit.Text = "&Edit..."
        Me.bEdit.UseVisualStyleBackColor = True
        '
        'bDel
        '
        Me.bDel.AccessibleDescription = "del2"
        Me.bDel.Location = New System.Drawing.Point(203, 398)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(88, 34)
        Me.bDel.TabIndex = 3
        Me.bDel.Text = "&Delete"
        Me.bDel.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.AccessibleDescription = "close"
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(481, 398)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(88, 34)
        Me.bClose.TabIndex = 4
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'MacrosManager
        '
        Me.AccessibleDescription = "macros"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(578, 441)
        Me.Controls.Add(Me.tlv)
        Me.Controls.Add(Me.bAdd)
        Me.Controls.Add(Me.bEdit)
        Me.Controls.Add(Me.bDel)
        Me.Controls.Add(Me.bClose)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacrosManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Macros"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlv As TSSFL.UIControl.TListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chText As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCate As System.Windows.Forms.ColumnHeader
    Friend WithEvents bAdd As System.Windows.Forms.Button
    Friend WithEvents bEdit As System.Windows.Forms.Button
    Friend WithEvents bDel As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
End Class
