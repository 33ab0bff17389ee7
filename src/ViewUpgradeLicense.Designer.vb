<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewUpgradeLicense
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
        Me.lLicenseType = New System.Windows.Forms.Label()
        Me.lExpire = New System.Windows.Forms.Label()
        Me.lLicensed = New System.Windows.Forms.Label()
        Me.lCUName = New System.Windows.Forms.Label()
        Me.lOffer = New System.Windows.Forms.Label()
        Me.lKey = New System.Windows.Forms.Label()
        Me.tbKey = New System.Windows.Forms.TextBox()
        Me.bUpgrade = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bBuy = New System.Windows.Forms.Button()
        Me.bRetrieve = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lLicenseType
        '
        Me.lLicenseType.AutoSize = True
        Me.lLicenseType.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.lLicenseType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.lLicenseType.Location = New System.Drawing.Point(12, 12)
        Me.lLicenseType.Name = "lLicenseType"
        Me.lLicenseType.Size = New System.Drawing.Size(73, 15)
        Me.lLicenseType.TabIndex = 0
        Me.lLicenseType.Text = "Free license"
        '
        'lExpire
        '
        Me.lExpire.AutoSize = True
        Me.lExpire.Location = New System.Drawing.Point(12, 36)
        Me.lExpire.Name = "lExpire"
        Me.lExpire.Size = New System.Drawing.Size(60, 15)
        Me.lExpire.TabIndex = 1
        Me.lExpire.Text = "Expires on "
        '
        'lLicensed
        '
        Me.lLicensed.AccessibleDescription = "licensed_to"
        Me.lLicensed.AutoSize = True
        Me.lLicensed.Location = New System.Drawing.Point(12, 60)
        Me.lLicensed.Name = "lLicensed"
        Me.lLicensed.Size = New System.Drawing.Size(145, 15)
        Me.lLicensed.TabIndex = 2
        Me.lLicensed.Text = "This product is licensed to"
        '
        'lCUName
        '
        Me.lCUName.AutoSize = True
        Me.lCUName.ForeColor = System.Drawing.Color.Blue
        Me.lCUName.Location = New System.Drawing.Point(12, 80)
        Me.lCUName.Name = "lCUName"
        Me.lCUName.Size = New System.Drawing.Size(76, 15)
        Me.lCUName.TabIndex = 3
        Me.lCUName.Text = "Licensed to..."
        '
        'lOffer
        '
        Me.lOffer.Location = New System.Drawing.Point(12, 108)
        Me.lOffer.Name = "lOffer"
        Me.lOffer.Size = New System.Drawing.Size(476, 48)
        Me.lOffer.TabIndex = 4
        Me.lOffer.Text = "Offer"
        '
        'lKey
        '
        Me.lKey.AccessibleDescription = "lic_key"
        Me.lKey.AutoSize = True
        Me.lKey.Location = New System.Drawing.Point(12, 164)
        Me.lKey.Name = "lKey"
        Me.lKey.Size = New System.Drawing.Size(74, 15)
        Me.lKey.TabIndex = 5
        Me.lKey.Text = "License &key:"
        '
        'tbKey
        '
        Me.tbKey.Location = New System.Drawing.Point(12, 184)
        Me.tbKey.Name = "tbKey"
        Me.tbKey.Size = New System.Drawing.Size(390, 23)
        Me.tbKey.TabIndex = 6
        '
        'bUpgrade
        '
        Me.bUpgrade.AccessibleDescription = "upgrade"
        Me.bUpgrade.Location = New System.Drawing.Point(408, 182)
        Me.bUpgrade.Name = "bUpgrade"
        Me.bUpgrade.Size = New System.Drawing.Size(80, 27)
        Me.bUpgrade.TabIndex = 7
        Me.bUpgrade.Text = "&Upgrade"
        Me.bUpgrade.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(0, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1000, 1)
        Me.Label1.TabIndex = 8
        '
        'bBuy
        '
        Me.bBuy.AccessibleDescription = "renew"
        Me.bBuy.Location = New System.Drawing.Point(12, 230)
        Me.bBuy.Name = "bBuy"
        Me.bBuy.Size = New System.Drawing.Size(180, 27)
        Me.bBuy.TabIndex = 9
        Me.bBuy.Text = "Purchase/renew license"
        Me.bBuy.UseVisualStyleBackColor = True
        '
        'bRetrieve
        '
        Me.bRetrieve.AccessibleDescription = "retrieve_key"
        Me.bRetrieve.Location = New System.Drawing.Point(198, 230)
        Me.bRetrieve.Name = "bRetrieve"
        Me.bRetrieve.Size = New System.Drawing.Size(210, 27)
        Me.bRetrieve.TabIndex = 10
        Me.bRetrieve.Text = "Get/retrieve your license (free)"
        Me.bRetrieve.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.AccessibleDescription = "close"
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(420, 230)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(68, 27)
        Me.bClose.TabIndex = 11
        Me.bClose.Text = "&Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'ViewUpgradeLicense
        '
        Me.AcceptButton = Me.bUpgrade
        Me.AccessibleDescription = "license"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(500, 269)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bRetrieve)
        Me.Controls.Add(Me.bBuy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bUpgrade)
        Me.Controls.Add(Me.tbKey)
        Me.Controls.Add(Me.lKey)
        Me.Controls.Add(Me.lOffer)
        Me.Controls.Add(Me.lCUName)
        Me.Controls.Add(Me.lLicensed)
        Me.Controls.Add(Me.lExpire)
        Me.Controls.Add(Me.lLicenseType)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ViewUpgradeLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lLicenseType As System.Windows.Forms.Label
    Friend WithEvents lExpire As System.Windows.Forms.Label
    Friend WithEvents lLicensed As System.Windows.Forms.Label
    Friend WithEvents lCUName As System.Windows.Forms.Label
    Friend WithEvents lOffer As System.Windows.Forms.Label
    Friend WithEvents lKey As System.Windows.Forms.Label
    Friend WithEvents tbKey As System.Windows.Forms.TextBox
    Friend WithEvents bUpgrade As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bBuy As System.Windows.Forms.Button
    Friend WithEvents bRetrieve As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
End Class
