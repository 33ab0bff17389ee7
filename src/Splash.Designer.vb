<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splash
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
        Me.lName = New System.Windows.Forms.Label
        Me.lVer = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lName
        '
        Me.lName.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.lName.Location = New System.Drawing.Point(12, 40)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(456, 30)
        Me.lName.TabIndex = 0
        Me.lName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lVer
        '
        Me.lVer.Location = New System.Drawing.Point(12, 80)
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(456, 20)
        Me.lVer.TabIndex = 1
        Me.lVer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(480, 140)
        Me.Controls.Add(Me.lVer)
        Me.Controls.Add(Me.lName)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Splash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lName As System.Windows.Forms.Label
    Friend WithEvents lVer As System.Windows.Forms.Label
End Class
