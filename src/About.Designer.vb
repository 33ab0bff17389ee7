<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.bOK = New System.Windows.Forms.Button
        Me.lCUName = New System.Windows.Forms.Label
        Me.lLicensed = New System.Windows.Forms.Label
        Me.lCopyright = New System.Windows.Forms.Label
        Me.lVer = New System.Windows.Forms.Label
        Me.lMember = New System.Windows.Forms.Label
        Me.lLicenseType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbCompLogo = New System.Windows.Forms.PictureBox
        Me.pbProdLogo = New System.Windows.Forms.PictureBox
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.pbCompLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.bOK)
        Me.Panel1.Controls.Add(Me.lCUName)
        Me.Panel1.Controls.Add(Me.lLicensed)
        Me.Panel1.Controls.Add(Me.lCopyright)
        Me.Panel1.Controls.Add(Me.lVer)
        Me.Panel1.Controls.Add(Me.lMember)
        Me.Panel1.Controls.Add(Me.lLicenseType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pbCompLogo)
        Me.Panel1.Controls.Add(Me.pbProdLogo)
        Me.Panel1.Location = New System.Drawing.Point(9, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(528, 188)
        Me.Panel1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(-1, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1000, 1)
        Me.Label2.TabIndex = 10
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bOK.Location = New System.Drawing.Point(453, 145)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(66, 27)
        Me.bOK.TabIndex = 8
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'lCUName
        '
        Me.lCUName.AutoSize = True
        Me.lCUName.ForeColor = System.Drawing.Color.Blue
        Me.lCUName.Location = New System.Drawing.Point(9, 163)
        Me.lCUName.Name = "lCUName"
        Me.lCUName.Size = New System.Drawing.Size(76, 15)
        Me.lCUName.TabIndex = 7
        Me.lCUName.Text = "Licensed to..."
        '
        'lLicensed
        '
        Me.lLicensed.AutoSize = True
        Me.lLicensed.Location = New System.Drawing.Point(9, 139)
        Me.lLicensed.Name = "lLicensed"
        Me.lLicensed.Size = New System.Drawing.Size(145, 15)
        Me.lLicensed.TabIndex = 4
        Me.lLicensed.Text = "This product is licensed to"
        '
        'lCopyright
        '
        Me.lCopyright.AutoSize = True
        Me.lCopyright.Location = New System.Drawing.Point(137, 105)
        Me.lCopyright.Name = "lCopyright"
        Me.lCopyright.Size = New System.Drawing.Size(74, 15)
        Me.lCopyright.TabIndex = 5
        Me.lCopyright.Text = "Copyright @"
        '
        'lVer
        '
        Me.lVer.AutoSize = True
        Me.lVer.Location = New System.Drawing.Point(137, 81)
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(60, 15)
        Me.lVer.TabIndex = 4
        Me.lVer.Text = "Version @"
        '
        'lMember
        '
        Me.lMember.AutoSize = True
        Me.lMember.Location = New System.Drawing.Point(137, 57)
        Me.lMember.Name = "lMember"
        Me.lMember.Size = New System.Drawing.Size(224, 15)
        Me.lMember.TabIndex = 4
        Me.lMember.Text = "Member of ZaldaNor Software Mail solution"
        '
        'lLicenseType
        '
        Me.lLicenseType.AutoSize = True
        Me.lLicenseType.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.lLicenseType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.lLicenseType.Location = New System.Drawing.Point(137, 33)
        Me.lLicenseType.Name = "lLicenseType"
        Me.lLicenseType.Size = New System.Drawing.Size(73, 15)
        Me.lLicenseType.TabIndex = 3
        Me.lLicenseType.Text = "Free license" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.Label1.Location = New System.Drawing.Point(137, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Auto Mail Sender™ Standard Edition"
        '
        'pbCompLogo
        '
        Me.pbCompLogo.BackColor = System.Drawing.SystemColors.Control
        Me.pbCompLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCompLogo.Image = Global.My.Resources.Resources.tsslogo
        Me.pbCompLogo.Location = New System.Drawing.Point(392, 2)
        Me.pbCompLogo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbCompLogo.Name = "pbCompLogo"
        Me.pbCompLogo.Size = New System.Drawing.Size(132, 60)
        Me.pbCompLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbCompLogo.TabIndex = 1
        Me.pbCompLogo.TabStop = False
        Me.tt.SetToolTip(Me.pbCompLogo, "Company homepage")
        '
        'pbProdLogo
        '
        Me.pbProdLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbProdLogo.Image = Global.My.Resources.Resources.logo128
        Me.pbProdLogo.Location = New System.Drawing.Point(0, 0)
        Me.pbProdLogo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbProdLogo.Name = "pbProdLogo"
        Me.pbProdLogo.Size = New System.Drawing.Size(128, 128)
        Me.pbProdLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbProdLogo.TabIndex = 0
        Me.pbProdLogo.TabStop = False
        Me.tt.SetToolTip(Me.pbProdLogo, "Product homepage")
        '
        'About
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bOK
        Me.ClientSize = New System.Drawing.Size(547, 207)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Auto Mail Sender™ Standard Edition"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbCompLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbProdLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pbCompLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lLicenseType As System.Windows.Forms.Label
    Friend WithEvents lVer As System.Windows.Forms.Label
    Friend WithEvents lMember As System.Windows.Forms.Label
    Friend WithEvents lCopyright As System.Windows.Forms.Label
    Friend WithEvents lCUName As System.Windows.Forms.Label
    Friend WithEvents lLicensed As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
