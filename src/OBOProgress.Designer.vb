<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OBOProgress
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlv = New TSSFL.UIControl.TListView
        Me.chNo = New System.Windows.Forms.ColumnHeader
        Me.chRec = New System.Windows.Forms.ColumnHeader
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chAcc = New System.Windows.Forms.ColumnHeader
        Me.chTime = New System.Windows.Forms.ColumnHeader
        Me.chProg = New System.Windows.Forms.ColumnHeader
        Me.chResult = New System.Windows.Forms.ColumnHeader
        Me.chReason = New System.Windows.Forms.ColumnHeader
        Me.lStatus = New System.Windows.Forms.Label
        Me.bCancel = New System.Windows.Forms.Button
        Me.lProgress = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tlv
        '
        Me.tlv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chNo, Me.chRec, Me.chName, Me.chAcc, Me.chTime, Me.chProg, Me.chResult, Me.chReason})
        Me.tlv.FullRowSelect = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(4, 4)
        Me.tlv.Name = "tlv"
        Me.tlv.ShowItemToolTips = True
        Me.tlv.Size = New System.Drawing.Size(892, 340)
        Me.tlv.TabIndex = 1
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chNo
        '
        Me.chNo.Text = "#"
        Me.chNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chNo.Width = 40
        '
        'chRec
        '
        Me.chRec.Tag = "rec"
        Me.chRec.Text = "Recipient"
        Me.chRec.Width = 170
        '
        'chName
        '
        Me.chName.Tag = "rec_name"
        Me.chName.Text = "Name"
        Me.chName.Width = 110
        '
        'chAcc
        '
        Me.chAcc.Tag = "sma"
        Me.chAcc.Text = "SMTP account"
        Me.chAcc.Width = 150
        '
        'chTime
        '
        Me.chTime.Tag = "time2"
        Me.chTime.Text = "Time"
        Me.chTime.Width = 70
        '
        'chProg
        '
        Me.chProg.Tag = "prog"
        Me.chProg.Text = "Progress"
        Me.chProg.Width = 120
        '
        'chResult
        '
        Me.chResult.Tag = "result"
        Me.chResult.Text = "Result"
        Me.chResult.Width = 70
        '
        'chReason
        '
        Me.chReason.Tag = "fail_rea2"
        Me.chReason.Text = "Failure reason"
        Me.chReason.Width = 150
        '
        'lStatus
        '
        Me.lStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lStatus.Location = New System.Drawing.Point(4, 356)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(790, 20)
        Me.lStatus.TabIndex = 2
        Me.lStatus.Text = "-"
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancel.Location = New System.Drawing.Point(806, 350)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(90, 28)
        Me.bCancel.TabIndex = 0
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'lProgress
        '
        Me.lProgress.AutoSize = True
        Me.lProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lProgress.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.lProgress.ForeColor = System.Drawing.Color.Yellow
        Me.lProgress.Location = New System.Drawing.Point(314, 160)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New System.Drawing.Size(271, 37)
        Me.lProgress.TabIndex = 135
        Me.lProgress.Text = "Testing, please wait..."
        Me.lProgress.Visible = False
        '
        'OBOProgress
        '
        Me.AccessibleDescription = "prog_obo"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 384)
        Me.Controls.Add(Me.lProgress)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.lStatus)
        Me.Controls.Add(Me.tlv)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OBOProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sending progress & results (one-by-one mode)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlv As TSSFL.UIControl.TListView
    Friend WithEvents chNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRec As System.Windows.Forms.ColumnHeader
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAcc As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents chProg As System.Windows.Forms.ColumnHeader
    Friend WithEvents chResult As System.Windows.Forms.ColumnHeader
    Friend WithEvents chReason As System.Windows.Forms.ColumnHeader
    Friend WithEvents lStatus As System.Windows.Forms.Label
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents lProgress As System.Windows.Forms.Label
End Class
