<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PromptsManager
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
        Me.bAdd = New System.Windows.Forms.Button
        Me.bDel = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.bFind = New System.Windows.Forms.Button
        Me.lb = New System.Windows.Forms.ListBox
        Me.bEdit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'bAdd
        '
        Me.bAdd.AccessibleDescription = "add3"
        Me.bAdd.Location = New System.Drawing.Point(9, 546)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(88, 40)
        Me.bAdd.TabIndex = 2
        Me.bAdd.Text = "&Add..."
        Me.bAdd.UseVisualStyleBackColor = True
        '
        'bDel
        '
        Me.bDel.AccessibleDescription = "del2"
        Me.bDel.Location = New System.Drawing.Point(203, 546)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(88, 40)
        Me.bDel.TabIndex = 4
        Me.bDel.Text = "&Delete"
        Me.bDel.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(305, 4688)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(65, 38)
        Me.bCancel.TabIndex = 6
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = "ipm_tip"
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(379, 140)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "tips"
        '
        'bFind
        '
        Me.bFind.AccessibleDescription = "find3"
        Me.bFind.Location = New System.Drawing.Point(300, 546)
        Me.bFind.Name = "bFind"
        Me.bFind.Size = New System.Drawing.Size(88, 40)
        Me.bFind.TabIndex = 5
        Me.bFind.Text = "&Find..."
        Me.bFind.UseVisualStyleBackColor = True
        '
        'lb
        '
        Me.lb.FormattingEnabled = True
        Me.lb.HorizontalScrollbar = True
        Me.lb.ItemHeight = 15
        Me.lb.Location = New System.Drawing.Point(9, 158)
        Me.lb.Name = "lb"
        Me.lb.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lb.Size = New System.Drawing.Size(379, 379)
        Me.lb.Sorted = True
        Me.lb.TabIndex = 1
        '
        'bEdit
        '
        Me.bEdit.AccessibleDescription = "edit3"
        Me.bEdit.Location = New System.Drawing.Point(106, 546)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(88, 40)
        Me.bEdit.TabIndex = 3
        Me.bEdit.Text = "&Edit..."
        Me.bEdit.UseVisualStyleBackColor = True
        '
        'PromptsManager
        '
        Me.AccessibleDescription = "ipm"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(398, 594)
        Me.Controls.Add(Me.bFind)
        Me.Controls.Add(Me.bDel)
        Me.Controls.Add(Me.bAdd)
        Me.Controls.Add(Me.bEdit)
        Me.Controls.Add(Me.lb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.bCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PromptsManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input prompt manager"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bAdd As System.Windows.Forms.Button
    Friend WithEvents bDel As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bFind As System.Windows.Forms.Button
    Friend WithEvents lb As System.Windows.Forms.ListBox
    Friend WithEvents bEdit As System.Windows.Forms.Button
End Class
