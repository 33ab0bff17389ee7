<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecFileExamples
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
        Me.bContinue = New System.Windows.Forms.Button()
        Me.bExample = New System.Windows.Forms.Button()
        Me.cbNotShow = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bCancel = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bContinue
        '
        Me.bContinue.AccessibleDescription = "cont"
        Me.bContinue.Location = New System.Drawing.Point(575, 567)
        Me.bContinue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bContinue.Name = "bContinue"
        Me.bContinue.Size = New System.Drawing.Size(76, 27)
        Me.bContinue.TabIndex = 2
        Me.bContinue.Text = "Continue"
        '
        'bExample
        '
        Me.bExample.AccessibleDescription = "exmp"
        Me.bExample.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bExample.Location = New System.Drawing.Point(490, 567)
        Me.bExample.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bExample.Name = "bExample"
        Me.bExample.Size = New System.Drawing.Size(76, 27)
        Me.bExample.TabIndex = 1
        Me.bExample.Text = "&Examples"
        '
        'cbNotShow
        '
        Me.cbNotShow.AccessibleDescription = "not_show"
        Me.cbNotShow.AutoSize = True
        Me.cbNotShow.Location = New System.Drawing.Point(9, 571)
        Me.cbNotShow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbNotShow.Name = "cbNotShow"
        Me.cbNotShow.Size = New System.Drawing.Size(176, 19)
        Me.cbNotShow.TabIndex = 0
        Me.cbNotShow.Text = "&Do not prompt in the future."
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = Global.My.Resources.Resources.examples
        Me.PictureBox1.Location = New System.Drawing.Point(9, 72)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(727, 486)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = "screen_tip"
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(727, 54)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "tip"
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bCancel.Location = New System.Drawing.Point(660, 567)
        Me.bCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(76, 27)
        Me.bCancel.TabIndex = 3
        Me.bCancel.Text = "Cancel"
        '
        'RecFileExamples
        '
        Me.AcceptButton = Me.bContinue
        Me.AccessibleDescription = "screen"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(745, 602)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cbNotShow)
        Me.Controls.Add(Me.bExample)
        Me.Controls.Add(Me.bContinue)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RecFileExamples"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Screenshots of sample recipients files"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bContinue As System.Windows.Forms.Button
    Friend WithEvents bExample As System.Windows.Forms.Button
    Friend WithEvents cbNotShow As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents bCancel As Button
End Class
