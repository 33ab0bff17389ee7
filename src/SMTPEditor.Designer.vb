<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMTPEditor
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
        Me.gbServer = New System.Windows.Forms.GroupBox
        Me.lServer = New System.Windows.Forms.Label
        Me.tbServer = New System.Windows.Forms.TextBox
        Me.lPort = New System.Windows.Forms.Label
        Me.tbPort = New System.Windows.Forms.TextBox
        Me.lSecurity = New System.Windows.Forms.Label
        Me.rbNone = New System.Windows.Forms.RadioButton
        Me.rbSSL = New System.Windows.Forms.RadioButton
        Me.rbTLS = New System.Windows.Forms.RadioButton
        Me.cbAuth = New System.Windows.Forms.CheckBox
        Me.lUser = New System.Windows.Forms.Label
        Me.tbUser = New System.Windows.Forms.TextBox
        Me.lPasswd = New System.Windows.Forms.Label
        Me.tbPasswd = New System.Windows.Forms.TextBox
        Me.gbMe = New System.Windows.Forms.GroupBox
        Me.lDisp = New System.Windows.Forms.Label
        Me.tbDisp = New System.Windows.Forms.TextBox
        Me.lEmail = New System.Windows.Forms.Label
        Me.tbEmail = New System.Windows.Forms.TextBox
        Me.gbS = New System.Windows.Forms.GroupBox
        Me.lSDisp = New System.Windows.Forms.Label
        Me.tbSDisp = New System.Windows.Forms.TextBox
        Me.lSEmail = New System.Windows.Forms.Label
        Me.tbSEmail = New System.Windows.Forms.TextBox
        Me.gbRR = New System.Windows.Forms.GroupBox
        Me.lRRDisp = New System.Windows.Forms.Label
        Me.tbRRDisp = New System.Windows.Forms.TextBox
        Me.lRREmail = New System.Windows.Forms.Label
        Me.tbRREmail = New System.Windows.Forms.TextBox
        Me.gbRRR = New System.Windows.Forms.GroupBox
        Me.lRRRDisp = New System.Windows.Forms.Label
        Me.tbRRRDisp = New System.Windows.Forms.TextBox
        Me.lRRREmail = New System.Windows.Forms.Label
        Me.tbRRREmail = New System.Windows.Forms.TextBox
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.gbServer.SuspendLayout()
        Me.gbMe.SuspendLayout()
        Me.gbS.SuspendLayout()
        Me.gbRR.SuspendLayout()
        Me.gbRRR.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbServer
        '
        Me.gbServer.AccessibleDescription = "smtp_server"
        Me.gbServer.Controls.Add(Me.lServer)
        Me.gbServer.Controls.Add(Me.tbServer)
        Me.gbServer.Controls.Add(Me.lPort)
        Me.gbServer.Controls.Add(Me.tbPort)
        Me.gbServer.Controls.Add(Me.lSecurity)
        Me.gbServer.Controls.Add(Me.rbNone)
        Me.gbServer.Controls.Add(Me.rbSSL)
        Me.gbServer.Controls.Add(Me.rbTLS)
        Me.gbServer.Controls.Add(Me.cbAuth)
        Me.gbServer.Controls.Add(Me.lUser)
        Me.gbServer.Controls.Add(Me.tbUser)
        Me.gbServer.Controls.Add(Me.lPasswd)
        Me.gbServer.Controls.Add(Me.tbPasswd)
        Me.gbServer.Location = New System.Drawing.Point(9, 9)
        Me.gbServer.Name = "gbServer"
        Me.gbServer.Size = New System.Drawing.Size(492, 150)
        Me.gbServer.TabIndex = 0
        Me.gbServer.TabStop = False
        Me.gbServer.Text = "SMTP server"
        '
        'lServer
        '
        Me.lServer.AccessibleDescription = "addr"
        Me.lServer.Location = New System.Drawing.Point(12, 24)
        Me.lServer.Name = "lServer"
        Me.lServer.Size = New System.Drawing.Size(100, 20)
        Me.lServer.TabIndex = 0
        Me.lServer.Text = "Address"
        '
        'tbServer
        '
        Me.tbServer.Location = New System.Drawing.Point(116, 21)
        Me.tbServer.Name = "tbServer"
        Me.tbServer.Size = New System.Drawing.Size(236, 23)
        Me.tbServer.TabIndex = 1
        Me.tbServer.Tag = "server"
        '
        'lPort
        '
        Me.lPort.AccessibleDescription = "port"
        Me.lPort.Location = New System.Drawing.Point(360, 24)
        Me.lPort.Name = "lPort"
        Me.lPort.Size = New System.Drawing.Size(44, 20)
        Me.lPort.TabIndex = 2
        Me.lPort.Text = "Port"
        '
        'tbPort
        '
        Me.tbPort.Location = New System.Drawing.Point(410, 21)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(70, 23)
        Me.tbPort.TabIndex = 3
        Me.tbPort.Tag = "port"
        '
        'lSecurity
        '
        Me.lSecurity.AccessibleDescription = "security"
        Me.lSecurity.Location = New System.Drawing.Point(12, 55)
        Me.lSecurity.Name = "lSecurity"
        Me.lSecurity.Size = New System.Drawing.Size(100, 20)
        Me.lSecurity.TabIndex = 4
        Me.lSecurity.Text = "Security"
        '
        'rbNone
        '
        Me.rbNone.AccessibleDescription = "none"
        Me.rbNone.AutoSize = True
        Me.rbNone.Location = New System.Drawing.Point(116, 53)
        Me.rbNone.Name = "rbNone"
        Me.rbNone.Size = New System.Drawing.Size(56, 19)
        Me.rbNone.TabIndex = 5
        Me.rbNone.TabStop = True
        Me.rbNone.Text = "None"
        Me.rbNone.UseVisualStyleBackColor = True
        '
        'rbSSL
        '
        Me.rbSSL.AutoSize = True
        Me.rbSSL.Location = New System.Drawing.Point(236, 53)
        Me.rbSSL.Name = "rbSSL"
        Me.rbSSL.Size = New System.Drawing.Size(45, 19)
        Me.rbSSL.TabIndex = 6
        Me.rbSSL.Text = "SSL"
        Me.rbSSL.UseVisualStyleBackColor = True
        '
        'rbTLS
        '
        Me.rbTLS.AutoSize = True
        Me.rbTLS.Location = New System.Drawing.Point(316, 53)
        Me.rbTLS.Name = "rbTLS"
        Me.rbTLS.Size = New System.Drawing.Size(45, 19)
        Me.rbTLS.TabIndex = 7
        Me.rbTLS.Text = "TLS"
        Me.rbTLS.UseVisualStyleBackColor = True
        '
        'cbAuth
        '
        Me.cbAuth.AccessibleDescription = "need_auth"
        Me.cbAuth.AutoSize = True
        Me.cbAuth.Location = New System.Drawing.Point(12, 84)
        Me.cbAuth.Name = "cbAuth"
        Me.cbAuth.Size = New System.Drawing.Size(220, 19)
        Me.cbAuth.TabIndex = 8
        Me.cbAuth.Text = "The server requires authentication"
        Me.cbAuth.UseVisualStyleBackColor = True
        '
        'lUser
        '
        Me.lUser.AccessibleDescription = "user"
        Me.lUser.Location = New System.Drawing.Point(12, 116)
        Me.lUser.Name = "lUser"
        Me.lUser.Size = New System.Drawing.Size(100, 20)
        Me.lUser.TabIndex = 9
        Me.lUser.Text = "User"
        '
        'tbUser
        '
        Me.tbUser.Location = New System.Drawing.Point(116, 113)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(130, 23)
        Me.tbUser.TabIndex = 10
        Me.tbUser.Tag = "user"
        '
        'lPasswd
        '
        Me.lPasswd.AccessibleDescription = "passwd"
        Me.lPasswd.Location = New System.Drawing.Point(256, 116)
        Me.lPasswd.Name = "lPasswd"
        Me.lPasswd.Size = New System.Drawing.Size(100, 20)
        Me.lPasswd.TabIndex = 11
        Me.lPasswd.Text = "Password"
        '
        'tbPasswd
        '
        Me.tbPasswd.Location = New System.Drawing.Point(360, 113)
        Me.tbPasswd.Name = "tbPasswd"
        Me.tbPasswd.Size = New System.Drawing.Size(120, 23)
        Me.tbPasswd.TabIndex = 12
        Me.tbPasswd.UseSystemPasswordChar = True
        '
        'gbMe
        '
        Me.gbMe.AccessibleDescription = "my_info"
        Me.gbMe.Controls.Add(Me.lDisp)
        Me.gbMe.Controls.Add(Me.tbDisp)
        Me.gbMe.Controls.Add(Me.lEmail)
        Me.gbMe.Controls.Add(Me.tbEmail)
        Me.gbMe.Location = New System.Drawing.Point(9, 168)
        Me.gbMe.Name = "gbMe"
        Me.gbMe.Size = New System.Drawing.Size(492, 56)
        Me.gbMe.TabIndex = 1
        Me.gbMe.TabStop = False
        Me.gbMe.Text = "My information"
        '
        'lDisp
        '
        Me.lDisp.AccessibleDescription = "disp_name"
        Me.lDisp.Location = New System.Drawing.Point(12, 24)
        Me.lDisp.Name = "lDisp"
        Me.lDisp.Size = New System.Drawing.Size(100, 20)
        Me.lDisp.TabIndex = 0
        Me.lDisp.Text = "Display name"
        '
        'tbDisp
        '
        Me.tbDisp.Location = New System.Drawing.Point(116, 21)
        Me.tbDisp.Name = "tbDisp"
        Me.tbDisp.Size = New System.Drawing.Size(130, 23)
        Me.tbDisp.TabIndex = 1
        Me.tbDisp.Tag = "dname"
        '
        'lEmail
        '
        Me.lEmail.AccessibleDescription = "ead"
        Me.lEmail.Location = New System.Drawing.Point(256, 24)
        Me.lEmail.Name = "lEmail"
        Me.lEmail.Size = New System.Drawing.Size(100, 20)
        Me.lEmail.TabIndex = 2
        Me.lEmail.Text = "eMail address"
        '
        'tbEmail
        '
        Me.tbEmail.Location = New System.Drawing.Point(360, 21)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(120, 23)
        Me.tbEmail.TabIndex = 3
        Me.tbEmail.Tag = "email"
        '
        'gbS
        '
        Me.gbS.AccessibleDescription = "sender_info"
        Me.gbS.Controls.Add(Me.lSDisp)
        Me.gbS.Controls.Add(Me.tbSDisp)
        Me.gbS.Controls.Add(Me.lSEmail)
        Me.gbS.Controls.Add(Me.tbSEmail)
        Me.gbS.Location = New System.Drawing.Point(9, 232)
        Me.gbS.Name = "gbS"
        Me.gbS.Size = New System.Drawing.Size(492, 56)
        Me.gbS.TabIndex = 2
        Me.gbS.TabStop = False
        Me.gbS.Text = "Sender"
        '
        'lSDisp
        '
        Me.lSDisp.AccessibleDescription = "disp_name"
        Me.lSDisp.Location = New System.Drawing.Point(12, 24)
        Me.lSDisp.Name = "lSDisp"
        Me.lSDisp.Size = New System.Drawing.Size(100, 20)
        Me.lSDisp.TabIndex = 0
        Me.lSDisp.Text = "Display name"
        '
        'tbSDisp
        '
        Me.tbSDisp.Location = New System.Drawing.Point(116, 21)
        Me.tbSDisp.Name = "tbSDisp"
        Me.tbSDisp.Size = New System.Drawing.Size(130, 23)
        Me.tbSDisp.TabIndex = 1
        Me.tbSDisp.Tag = "sendername"
        '
        'lSEmail
        '
        Me.lSEmail.AccessibleDescription = "ead"
        Me.lSEmail.Location = New System.Drawing.Point(256, 24)
        Me.lSEmail.Name = "lSEmail"
        Me.lSEmail.Size = New System.Drawing.Size(100, 20)
        Me.lSEmail.TabIndex = 2
        Me.lSEmail.Text = "eMail address"
        '
        'tbSEmail
        '
        Me.tbSEmail.Location = New System.Drawing.Point(360, 21)
        Me.tbSEmail.Name = "tbSEmail"
        Me.tbSEmail.Size = New System.Drawing.Size(120, 23)
        Me.tbSEmail.TabIndex = 3
        Me.tbSEmail.Tag = "senderemail"
        '
        'gbRR
        '
        Me.gbRR.AccessibleDescription = "reply_to"
        Me.gbRR.Controls.Add(Me.lRRDisp)
        Me.gbRR.Controls.Add(Me.tbRRDisp)
        Me.gbRR.Controls.Add(Me.lRREmail)
        Me.gbRR.Controls.Add(Me.tbRREmail)
        Me.gbRR.Location = New System.Drawing.Point(9, 296)
        Me.gbRR.Name = "gbRR"
        Me.gbRR.Size = New System.Drawing.Size(492, 56)
        Me.gbRR.TabIndex = 3
        Me.gbRR.TabStop = False
        Me.gbRR.Text = "Replies to"
        '
        'lRRDisp
        '
        Me.lRRDisp.AccessibleDescription = "disp_name"
        Me.lRRDisp.Location = New System.Drawing.Point(12, 24)
        Me.lRRDisp.Name = "lRRDisp"
        Me.lRRDisp.Size = New System.Drawing.Size(100, 20)
        Me.lRRDisp.TabIndex = 0
        Me.lRRDisp.Text = "Display name"
        '
        'tbRRDisp
        '
        Me.tbRRDisp.Location = New System.Drawing.Point(116, 21)
        Me.tbRRDisp.Name = "tbRRDisp"
        Me.tbRRDisp.Size = New System.Drawing.Size(130, 23)
        Me.tbRRDisp.TabIndex = 1
        Me.tbRRDisp.Tag = "replyname"
        '
        'lRREmail
        '
        Me.lRREmail.AccessibleDescription = "ead"
        Me.lRREmail.Location = New System.Drawing.Point(256, 24)
        Me.lRREmail.Name = "lRREmail"
        Me.lRREmail.Size = New System.Drawing.Size(100, 20)
        Me.lRREmail.TabIndex = 2
        Me.lRREmail.Text = "eMail address"
        '
        'tbRREmail
        '
        Me.tbRREmail.Location = New System.Drawing.Point(360, 21)
        Me.tbRREmail.Name = "tbRREmail"
        Me.tbRREmail.Size = New System.Drawing.Size(120, 23)
        Me.tbRREmail.TabIndex = 3
        Me.tbRREmail.Tag = "replyemail"
        '
        'gbRRR
        '
        Me.gbRRR.AccessibleDescription = "receipt_to"
        Me.gbRRR.Controls.Add(Me.lRRRDisp)
        Me.gbRRR.Controls.Add(Me.tbRRRDisp)
        Me.gbRRR.Controls.Add(Me.lRRREmail)
        Me.gbRRR.Controls.Add(Me.tbRRREmail)
        Me.gbRRR.Location = New System.Drawing.Point(9, 360)
        Me.gbRRR.Name = "gbRRR"
        Me.gbRRR.Size = New System.Drawing.Size(492, 56)
        Me.gbRRR.TabIndex = 4
        Me.gbRRR.TabStop = False
        Me.gbRRR.Text = "Read receipts to"
        '
        'lRRRDisp
        '
        Me.lRRRDisp.AccessibleDescription = "disp_name"
        Me.lRRRDisp.Location = New System.Drawing.Point(12, 24)
        Me.lRRRDisp.Name = "lRRRDisp"
        Me.lRRRDisp.Size = New System.Drawing.Size(100, 20)
        Me.lRRRDisp.TabIndex = 0
        Me.lRRRDisp.Text = "Display name"
        '
        'tbRRRDisp
        '
        Me.tbRRRDisp.Location = New System.Drawing.Point(116, 21)
        Me.tbRRRDisp.Name = "tbRRRDisp"
        Me.tbRRRDisp.Size = New System.Drawing.Size(130, 23)
        Me.tbRRRDisp.TabIndex = 1
        Me.tbRRRDisp.Tag = "receiptname"
        '
        'lRRREmail
        '
        Me.lRRREmail.AccessibleDescription = "ead"
        Me.lRRREmail.Location = New System.Drawing.Point(256, 24)
        Me.lRRREmail.Name = "lRRREmail"
        Me.lRRREmail.Size = New System.Drawing.Size(100, 20)
        Me.lRRREmail.TabIndex = 2
        Me.lRRREmail.Text = "eMail address"
        '
        'tbRRREmail
        '
        Me.tbRRREmail.Location = New System.Drawing.Point(360, 21)
        Me.tbRRREmail.Name = "tbRRREmail"
        Me.tbRRREmail.Size = New System.Drawing.Size(120, 23)
        Me.tbRRREmail.TabIndex = 3
        Me.tbRRREmail.Tag = "receiptemail"
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New System.Drawing.Point(332, 426)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(80, 30)
        Me.bOK.TabIndex = 5
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(421, 426)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(80, 30)
        Me.bCancel.TabIndex = 6
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'SMTPEditor
        '
        Me.AcceptButton = Me.bOK
        Me.AccessibleDescription = "add_smtp"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(510, 465)
        Me.Controls.Add(Me.gbServer)
        Me.Controls.Add(Me.gbMe)
        Me.Controls.Add(Me.gbS)
        Me.Controls.Add(Me.gbRR)
        Me.Controls.Add(Me.gbRRR)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SMTPEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add SMTP account"
        Me.gbServer.ResumeLayout(False)
        Me.gbServer.PerformLayout()
        Me.gbMe.ResumeLayout(False)
        Me.gbMe.PerformLayout()
        Me.gbS.ResumeLayout(False)
        Me.gbS.PerformLayout()
        Me.gbRR.ResumeLayout(False)
        Me.gbRR.PerformLayout()
        Me.gbRRR.ResumeLayout(False)
        Me.gbRRR.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbServer As System.Windows.Forms.GroupBox
    Friend WithEvents lServer As System.Windows.Forms.Label
    Friend WithEvents tbServer As System.Windows.Forms.TextBox
    Friend WithEvents lPort As System.Windows.Forms.Label
    Friend WithEvents tbPort As System.Windows.Forms.TextBox
    Friend WithEvents lSecurity As System.Windows.Forms.Label
    Friend WithEvents rbNone As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSL As System.Windows.Forms.RadioButton
    Friend WithEvents rbTLS As System.Windows.Forms.RadioButton
    Friend WithEvents cbAuth As System.Windows.Forms.CheckBox
    Friend WithEvents lUser As System.Windows.Forms.Label
    Friend WithEvents tbUser As System.Windows.Forms.TextBox
    Friend WithEvents lPasswd As System.Windows.Forms.Label
    Friend WithEvents tbPasswd As System.Windows.Forms.TextBox
    Friend WithEvents gbMe As System.Windows.Forms.GroupBox
    Friend WithEvents lDisp As System.Windows.Forms.Label
    Friend WithEvents tbDisp As System.Windows.Forms.TextBox
    Friend WithEvents lEmail As System.Windows.Forms.Label
    Friend WithEvents tbEmail As System.Windows.Forms.TextBox
    Friend WithEvents gbS As System.Windows.Forms.GroupBox
    Friend WithEvents lSDisp As System.Windows.Forms.Label
    Friend WithEvents tbSDisp As System.Windows.Forms.TextBox
    Friend WithEvents lSEmail As System.Windows.Forms.Label
    Friend WithEvents tbSEmail As System.Windows.Forms.TextBox
    Friend WithEvents gbRR As System.Windows.Forms.GroupBox
    Friend WithEvents lRRDisp As System.Windows.Forms.Label
    Friend WithEvents tbRRDisp As System.Windows.Forms.TextBox
    Friend WithEvents lRREmail As System.Windows.Forms.Label
    Friend WithEvents tbRREmail As System.Windows.Forms.TextBox
    Friend WithEvents gbRRR As System.Windows.Forms.GroupBox
    Friend WithEvents lRRRDisp As System.Windows.Forms.Label
    Friend WithEvents tbRRRDisp As System.Windows.Forms.TextBox
    Friend WithEvents lRRREmail As System.Windows.Forms.Label
    Friend WithEvents tbRRREmail As System.Windows.Forms.TextBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
