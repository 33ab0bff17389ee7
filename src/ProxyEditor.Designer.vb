<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyEditor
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
        Me.lAddr = New System.Windows.Forms.Label
        Me.tbAddr = New System.Windows.Forms.TextBox
        Me.lPort = New System.Windows.Forms.Label
        Me.tbPort = New System.Windows.Forms.TextBox
        Me.lProtocol = New System.Windows.Forms.Label
        Me.cbProtocol = New System.Windows.Forms.ComboBox
        Me.cbAuth = New System.Windows.Forms.CheckBox
        Me.lUser = New System.Windows.Forms.Label
        Me.tbUser = New System.Windows.Forms.TextBox
        Me.lPasswd = New System.Windows.Forms.Label
        Me.tbPasswd = New System.Windows.Forms.TextBox
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lAddr
        '
        Me.lAddr.AccessibleDescription = "addr"
        Me.lAddr.Location = New System.Drawing.Point(12, 15)
        Me.lAddr.Name = "lAddr"
        Me.lAddr.Size = New System.Drawing.Size(100, 20)
        Me.lAddr.TabIndex = 0
        Me.lAddr.Text = "Address"
        '
        'tbAddr
        '
        Me.tbAddr.Location = New System.Drawing.Point(116, 12)
        Me.tbAddr.Name = "tbAddr"
        Me.tbAddr.Size = New System.Drawing.Size(200, 23)
        Me.tbAddr.TabIndex = 1
        Me.tbAddr.Tag = "server"
        '
        'lPort
        '
        Me.lPort.AccessibleDescription = "port"
        Me.lPort.Location = New System.Drawing.Point(326, 15)
        Me.lPort.Name = "lPort"
        Me.lPort.Size = New System.Drawing.Size(44, 20)
        Me.lPort.TabIndex = 2
        Me.lPort.Text = "Port"
        '
        'tbPort
        '
        Me.tbPort.Location = New System.Drawing.Point(370, 12)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(70, 23)
        Me.tbPort.TabIndex = 3
        Me.tbPort.Tag = "port"
        '
        'lProtocol
        '
        Me.lProtocol.AccessibleDescription = "protocol"
        Me.lProtocol.Location = New System.Drawing.Point(12, 47)
        Me.lProtocol.Name = "lProtocol"
        Me.lProtocol.Size = New System.Drawing.Size(100, 20)
        Me.lProtocol.TabIndex = 4
        Me.lProtocol.Text = "Protocol"
        '
        'cbProtocol
        '
        Me.cbProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProtocol.Items.AddRange(New Object() {"Socks5", "HTTP"})
        Me.cbProtocol.Location = New System.Drawing.Point(116, 44)
        Me.cbProtocol.Name = "cbProtocol"
        Me.cbProtocol.Size = New System.Drawing.Size(120, 23)
        Me.cbProtocol.TabIndex = 5
        '
        'cbAuth
        '
        Me.cbAuth.AccessibleDescription = "need_auth"
        Me.cbAuth.AutoSize = True
        Me.cbAuth.Location = New System.Drawing.Point(12, 78)
        Me.cbAuth.Name = "cbAuth"
        Me.cbAuth.Size = New System.Drawing.Size(220, 19)
        Me.cbAuth.TabIndex = 6
        Me.cbAuth.Text = "The server requires authentication"
        Me.cbAuth.UseVisualStyleBackColor = True
        '
        'lUser
        '
        Me.lUser.AccessibleDescription = "user"
        Me.lUser.Location = New System.Drawing.Point(12, 109)
        Me.lUser.Name = "lUser"
        Me.lUser.Size = New System.Drawing.Size(100, 20)
        Me.lUser.TabIndex = 7
        Me.lUser.Text = "User"
        '
        'tbUser
        '
        Me.tbUser.Location = New System.Drawing.Point(116, 106)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(120, 23)
        Me.tbUser.TabIndex = 8
        Me.tbUser.Tag = "user"
        '
        'lPasswd
        '
        Me.lPasswd.AccessibleDescription = "passwd"
        Me.lPasswd.Location = New System.Drawing.Point(246, 109)
        Me.lPasswd.Name = "lPasswd"
        Me.lPasswd.Size = New System.Drawing.Size(70, 20)
        Me.lPasswd.TabIndex = 9
        Me.lPasswd.Text = "Password"
        '
        'tbPasswd
        '
        Me.tbPasswd.Location = New System.Drawing.Point(320, 106)
        Me.tbPasswd.Name = "tbPasswd"
        Me.tbPasswd.Size = New System.Drawing.Size(120, 23)
        Me.tbPasswd.TabIndex = 10
        Me.tbPasswd.UseSystemPasswordChar = True
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New System.Drawing.Point(271, 145)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(80, 30)
        Me.bOK.TabIndex = 11
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(360, 145)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(80, 30)
        Me.bCancel.TabIndex = 12
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'ProxyEditor
        '
        Me.AcceptButton = Me.bOK
        Me.AccessibleDescription = "add_proxy"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(452, 184)
        Me.Controls.Add(Me.lAddr)
        Me.Controls.Add(Me.tbAddr)
        Me.Controls.Add(Me.lPort)
        Me.Controls.Add(Me.tbPort)
        Me.Controls.Add(Me.lProtocol)
        Me.Controls.Add(Me.cbProtocol)
        Me.Controls.Add(Me.cbAuth)
        Me.Controls.Add(Me.lUser)
        Me.Controls.Add(Me.tbUser)
        Me.Controls.Add(Me.lPasswd)
        Me.Controls.Add(Me.tbPasswd)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProxyEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add proxy server"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lAddr As System.Windows.Forms.Label
    Friend WithEvents tbAddr As System.Windows.Forms.TextBox
    Friend WithEvents lPort As System.Windows.Forms.Label
    Friend WithEvents tbPort As System.Windows.Forms.TextBox
    Friend WithEvents lProtocol As System.Windows.Forms.Label
    Friend WithEvents cbProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents cbAuth As System.Windows.Forms.CheckBox
    Friend WithEvents lUser As System.Windows.Forms.Label
    Friend WithEvents tbUser As System.Windows.Forms.TextBox
    Friend WithEvents lPasswd As System.Windows.Forms.Label
    Friend WithEvents tbPasswd As System.Windows.Forms.TextBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
