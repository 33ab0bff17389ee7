<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroEditor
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
        Me.lName = New System.Windows.Forms.Label
        Me.tbName = New System.Windows.Forms.TextBox
        Me.lText = New System.Windows.Forms.Label
        Me.tbText = New System.Windows.Forms.TextBox
        Me.lCate = New System.Windows.Forms.Label
        Me.cbCate = New System.Windows.Forms.ComboBox
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lName
        '
        Me.lName.AccessibleDescription = "mac_name"
        Me.lName.AutoSize = True
        Me.lName.Location = New System.Drawing.Point(9, 15)
        Me.lName.Name = "lName"
        Me.lName.TabIndex = 0
        Me.lName.Text = "Name"
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(100, 12)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(290, 23)
        Me.tbName.TabIndex = 1
        '
        'lText
        '
        Me.lText.AccessibleDescription = "text"
        Me.lText.AutoSize = True
        Me.lText.Location = New System.Drawing.Point(9, 49)
        Me.lText.Name = "lText"
        Me.lText.TabIndex = 2
        Me.lText.Text = "Text"
        '
        'tbText
        '
        Me.tbText.Location = New System.Drawing.Point(100, 46)
        Me.tbText.Name = "tbText"
        Me.tbText.Size = New System.Drawing.Size(290, 23)
        Me.tbText.TabIndex = 3
        '
        'lCate
        '
        Me.lCate.AccessibleDescription = "mac_cate"
        Me.lCate.AutoSize = True
        Me.lCate.Location = New System.Drawing.Point(9, 83)
        Me.lCate.Name = "lCate"
        Me.lCate.TabIndex = 4
        Me.lCate.Text = "Category"
        '
        'cbCate
        '
        Me.cbCate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCate.Location = New System.Drawing.Point(100, 80)
        Me.cbCate.Name = "cbCate"
        Me.cbCate.Size = New System.Drawing.Size(290, 23)
        Me.cbCate.TabIndex = 5
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New System.Drawing.Point(210, 118)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(88, 34)
        Me.bOK.TabIndex = 6
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(302, 118)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(88, 34)
        Me.bCancel.TabIndex = 7
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'MacroEditor
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(399, 161)
        Me.Controls.Add(Me.lName)
        Me.Controls.Add(Me.tbName)
        Me.Controls.Add(Me.lText)
        Me.Controls.Add(Me.tbText)
        Me.Controls.Add(Me.lCate)
        Me.Controls.Add(Me.cbCate)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacroEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Macro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lName As System.Windows.Forms.Label
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents lText As System.Windows.Forms.Label
    Friend WithEvents tbText As System.Windows.Forms.TextBox
    Friend WithEvents lCate As System.Windows.Forms.Label
    Friend WithEvents cbCate As System.Windows.Forms.ComboBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
