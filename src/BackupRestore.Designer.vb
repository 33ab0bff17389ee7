<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupRestore
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.bRestore = New System.Windows.Forms.Button
        Me.bBack = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.clbOpts = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'bRestore
        '
        Me.bRestore.AccessibleDescription = "restore_data"
        Me.bRestore.Location = New System.Drawing.Point(161, 128)
        Me.bRestore.Name = "bRestore"
        Me.bRestore.Size = New System.Drawing.Size(114, 27)
        Me.bRestore.TabIndex = 4
        Me.bRestore.Text = "Wiede&rherstellen..."
        Me.bRestore.UseVisualStyleBackColor = True
        '
        'bBack
        '
        Me.bBack.AccessibleDescription = "backup"
        Me.bBack.AutoSize = True
        Me.bBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bBack.Location = New System.Drawing.Point(9, 128)
        Me.bBack.Name = "bBack"
        Me.bBack.Size = New System.Drawing.Size(143, 27)
        Me.bBack.TabIndex = 3
        Me.bBack.Text = "Copia de seguridad(&B)..."
        Me.bBack.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(284, 128)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(79, 27)
        Me.bCancel.TabIndex = 5
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'clbOpts
        '
        Me.clbOpts.CheckOnClick = True
        Me.clbOpts.FormattingEnabled = True
        Me.clbOpts.Items.AddRange(New Object() {"Basic data (e.g. SMTP accounts)", "Settings (contains license)", "Templates", "Input prompts", "Sending logs"})
        Me.clbOpts.Location = New System.Drawing.Point(9, 25)
        Me.clbOpts.Name = "clbOpts"
        Me.clbOpts.Size = New System.Drawing.Size(354, 94)
        Me.clbOpts.TabIndex = 1
        Me.clbOpts.ThreeDCheckBoxes = True
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = "back_restore_opts"
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(354, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Check backing up/restoring options"
        '
        'BackupRestore
        '
        Me.AccessibleDescription = "back_restore"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(372, 163)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.clbOpts)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bRestore)
        Me.Controls.Add(Me.bBack)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BackupRestore"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Back up / restore data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bRestore As System.Windows.Forms.Button
    Friend WithEvents bBack As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents clbOpts As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
