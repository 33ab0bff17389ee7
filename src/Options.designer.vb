<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpSMTP = New System.Windows.Forms.TabPage
        Me.bSADefault = New System.Windows.Forms.Button
        Me.bSADel = New System.Windows.Forms.Button
        Me.bSACopy = New System.Windows.Forms.Button
        Me.bSAEdit = New System.Windows.Forms.Button
        Me.bSAAdd = New System.Windows.Forms.Button
        Me.lvSMTPs = New TSSFL.UIControl.TListView
        Me.chServer = New System.Windows.Forms.ColumnHeader
        Me.chPort = New System.Windows.Forms.ColumnHeader
        Me.chEmail = New System.Windows.Forms.ColumnHeader
        Me.tpProxy = New System.Windows.Forms.TabPage
        Me.cbProxy = New System.Windows.Forms.CheckBox
        Me.bPSDefault = New System.Windows.Forms.Button
        Me.bPSDel = New System.Windows.Forms.Button
        Me.bPSCopy = New System.Windows.Forms.Button
        Me.bPSEdit = New System.Windows.Forms.Button
        Me.bPSAdd = New System.Windows.Forms.Button
        Me.lvProxies = New TSSFL.UIControl.TListView
        Me.chAddr = New System.Windows.Forms.ColumnHeader
        Me.chPSPort = New System.Windows.Forms.ColumnHeader
        Me.chUser = New System.Windows.Forms.ColumnHeader
        Me.tpSign = New System.Windows.Forms.TabPage
        Me.lvSigns = New TSSFL.UIControl.TListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.cbSign = New System.Windows.Forms.CheckBox
        Me.bSView = New System.Windows.Forms.Button
        Me.bSOpen = New System.Windows.Forms.Button
        Me.tbFile = New System.Windows.Forms.TextBox
        Me.rbFile = New System.Windows.Forms.RadioButton
        Me.rbText = New System.Windows.Forms.RadioButton
        Me.tbSign = New System.Windows.Forms.TextBox
        Me.bSDefault = New System.Windows.Forms.Button
        Me.bSDel = New System.Windows.Forms.Button
        Me.bSRename = New System.Windows.Forms.Button
        Me.bSAdd = New System.Windows.Forms.Button
        Me.bSMacro = New System.Windows.Forms.Button
        Me.tpPrefer = New System.Windows.Forms.TabPage
        Me.rbTray = New System.Windows.Forms.RadioButton
        Me.rbMax = New System.Windows.Forms.RadioButton
        Me.lStart = New System.Windows.Forms.Label
        Me.gbOther = New System.Windows.Forms.GroupBox
        Me.cbExamples = New System.Windows.Forms.CheckBox
        Me.gbSend = New System.Windows.Forms.GroupBox
        Me.lFailedTimes = New System.Windows.Forms.Label
        Me.nudFailedInter = New System.Windows.Forms.NumericUpDown
        Me.lResendInter = New System.Windows.Forms.Label
        Me.nudFailedTimes = New System.Windows.Forms.NumericUpDown
        Me.nudThreads = New System.Windows.Forms.NumericUpDown
        Me.lThreads = New System.Windows.Forms.Label
        Me.nudTimes = New System.Windows.Forms.NumericUpDown
        Me.nudReInter = New System.Windows.Forms.NumericUpDown
        Me.nudSendInterval = New System.Windows.Forms.NumericUpDown
        Me.tbGetCopy = New System.Windows.Forms.TextBox
        Me.lTimes = New System.Windows.Forms.Label
        Me.cbEmpty = New System.Windows.Forms.CheckBox
        Me.cbGetCopy = New System.Windows.Forms.CheckBox
        Me.lReInter = New System.Windows.Forms.Label
        Me.lRepeat = New System.Windows.Forms.Label
        Me.lResend = New System.Windows.Forms.Label
        Me.lSendInterval = New System.Windows.Forms.Label
        Me.gbContent = New System.Windows.Forms.GroupBox
        Me.lPreview = New System.Windows.Forms.Label
        Me.cbSize = New System.Windows.Forms.ComboBox
        Me.cbFontName = New System.Windows.Forms.ComboBox
        Me.lSize = New System.Windows.Forms.Label
        Me.rbRich = New System.Windows.Forms.RadioButton
        Me.lName = New System.Windows.Forms.Label
        Me.rbPlain = New System.Windows.Forms.RadioButton
        Me.lType = New System.Windows.Forms.Label
        Me.ilTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.bTest = New System.Windows.Forms.Button
        Me.bSave = New System.Windows.Forms.Button
        Me.bRestore = New System.Windows.Forms.Button
        Me.bClose = New System.Windows.Forms.Button
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsSA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiN = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiG = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiH = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsMacros = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiRec = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSend = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOth = New System.Windows.Forms.ToolStripMenuItem
        Me.lProgress = New System.Windows.Forms.Label
        Me.tc.SuspendLayout()
        Me.tpSMTP.SuspendLayout()
        Me.tpProxy.SuspendLayout()
        Me.tpSign.SuspendLayout()
        Me.tpPrefer.SuspendLayout()
        Me.gbOther.SuspendLayout()
        Me.gbSend.SuspendLayout()
        CType(Me.nudFailedInter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFailedTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudThreads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudReInter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbContent.SuspendLayout()
        Me.cmsSA.SuspendLayout()
        Me.cmsMacros.SuspendLayout()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpSMTP)
        Me.tc.Controls.Add(Me.tpProxy)
        Me.tc.Controls.Add(Me.tpSign)
        Me.tc.Controls.Add(Me.tpPrefer)
        Me.tc.ImageList = Me.ilTabs
        Me.tc.ItemSize = New System.Drawing.Size(115, 35)
        Me.tc.Location = New System.Drawing.Point(9, 8)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(699, 512)
        Me.tc.TabIndex = 5
        '
        'tpSMTP
        '
        Me.tpSMTP.AccessibleDescription = "sa"
        Me.tpSMTP.Controls.Add(Me.bSADefault)
        Me.tpSMTP.Controls.Add(Me.bSADel)
        Me.tpSMTP.Controls.Add(Me.bSACopy)
        Me.tpSMTP.Controls.Add(Me.bSAEdit)
        Me.tpSMTP.Controls.Add(Me.bSAAdd)
        Me.tpSMTP.Controls.Add(Me.lvSMTPs)
        Me.tpSMTP.ImageIndex = 1
        Me.tpSMTP.Location = New System.Drawing.Point(4, 39)
        Me.tpSMTP.Name = "tpSMTP"
        Me.tpSMTP.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSMTP.Size = New System.Drawing.Size(691, 469)
        Me.tpSMTP.TabIndex = 1
        Me.tpSMTP.Text = "SMTP accounts"
        Me.tpSMTP.UseVisualStyleBackColor = True
        '
        'bSADefault
        '
        Me.bSADefault.AccessibleDescription = "default"
        Me.bSADefault.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.bSADefault.Location = New System.Drawing.Point(454, 151)
        Me.bSADefault.Name = "bSADefault"
        Me.bSADefault.Size = New System.Drawing.Size(114, 27)
        Me.bSADefault.TabIndex = 5
        Me.bSADefault.Text = "De&fault"
        Me.bSADefault.UseVisualStyleBackColor = True
        '
        'bSADel
        '
        Me.bSADel.AccessibleDescription = "del2"
        Me.bSADel.Location = New System.Drawing.Point(454, 117)
        Me.bSADel.Name = "bSADel"
        Me.bSADel.Size = New System.Drawing.Size(114, 27)
        Me.bSADel.TabIndex = 4
        Me.bSADel.Text = "&Delete"
        Me.bSADel.UseVisualStyleBackColor = True
        '
        'bSACopy
        '
        Me.bSACopy.AccessibleDescription = "copy3"
        Me.bSACopy.Location = New System.Drawing.Point(454, 81)
        Me.bSACopy.Name = "bSACopy"
        Me.bSACopy.Size = New System.Drawing.Size(114, 27)
        Me.bSACopy.TabIndex = 3
        Me.bSACopy.Text = "&Copy..."
        Me.bSACopy.UseVisualStyleBackColor = True
        '
        'bSAEdit
        '
        Me.bSAEdit.AccessibleDescription = "edit3"
        Me.bSAEdit.Location = New System.Drawing.Point(454, 45)
        Me.bSAEdit.Name = "bSAEdit"
        Me.bSAEdit.Size = New System.Drawing.Size(114, 27)
        Me.bSAEdit.TabIndex = 2
        Me.bSAEdit.Text = "&Edit..."
        Me.bSAEdit.UseVisualStyleBackColor = True
        '
        'bSAAdd
        '
        Me.bSAAdd.AccessibleDescription = "add1"
        Me.bSAAdd.Location = New System.Drawing.Point(454, 9)
        Me.bSAAdd.Name = "bSAAdd"
        Me.bSAAdd.Size = New System.Drawing.Size(114, 27)
        Me.bSAAdd.TabIndex = 1
        Me.bSAAdd.Text = "&Add ->"
        Me.bSAAdd.UseVisualStyleBackColor = True
        '
        'lvSMTPs
        '
        Me.lvSMTPs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chServer, Me.chPort, Me.chEmail})
        Me.lvSMTPs.FullRowSelect = True
        Me.lvSMTPs.GridLines = True
        Me.lvSMTPs.HideSelection = False
        Me.lvSMTPs.Location = New System.Drawing.Point(9, 9)
        Me.lvSMTPs.Name = "lvSMTPs"
        Me.lvSMTPs.ShowItemToolTips = True
        Me.lvSMTPs.Size = New System.Drawing.Size(436, 169)
        Me.lvSMTPs.TabIndex = 0
        Me.lvSMTPs.UseCompatibleStateImageBehavior = False
        Me.lvSMTPs.View = System.Windows.Forms.View.Details
        '
        'chServer
        '
        Me.chServer.Tag = "smtp_server"
        Me.chServer.Text = "SMTP server"
        Me.chServer.Width = 150
        '
        'chPort
        '
        Me.chPort.Tag = "port"
        Me.chPort.Text = "Port"
        Me.chPort.Width = 100
        '
        'chEmail
        '
        Me.chEmail.Tag = "ead"
        Me.chEmail.Text = "eMail address"
        Me.chEmail.Width = 180
        '
        'tpProxy
        '
        Me.tpProxy.AccessibleDescription = "ps"
        Me.tpProxy.Controls.Add(Me.cbProxy)
        Me.tpProxy.Controls.Add(Me.bPSDefault)
        Me.tpProxy.Controls.Add(Me.bPSDel)
        Me.tpProxy.Controls.Add(Me.bPSCopy)
        Me.tpProxy.Controls.Add(Me.bPSEdit)
        Me.tpProxy.Controls.Add(Me.bPSAdd)
        Me.tpProxy.Controls.Add(Me.lvProxies)
        Me.tpProxy.ImageIndex = 0
        Me.tpProxy.Location = New System.Drawing.Point(4, 39)
        Me.tpProxy.Name = "tpProxy"
        Me.tpProxy.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProxy.Size = New System.Drawing.Size(691, 469)
        Me.tpProxy.TabIndex = 2
        Me.tpProxy.Text = "Proxy servers"
        Me.tpProxy.UseVisualStyleBackColor = True
        '
        'cbProxy
        '
        Me.cbProxy.AccessibleDescription = "use_proxy"
        Me.cbProxy.AutoSize = True
        Me.cbProxy.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cbProxy.Location = New System.Drawing.Point(9, 9)
        Me.cbProxy.Name = "cbProxy"
        Me.cbProxy.Size = New System.Drawing.Size(466, 17)
        Me.cbProxy.TabIndex = 10
        Me.cbProxy.Text = "Erstellen Sie eine Verbindung zu Ihrem SMTP-Servern über den Standard-Proxy-Serve" & _
            "r."
        Me.cbProxy.UseVisualStyleBackColor = True
        '
        'bPSDefault
        '
        Me.bPSDefault.AccessibleDescription = "default"
        Me.bPSDefault.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.bPSDefault.Location = New System.Drawing.Point(474, 151)
        Me.bPSDefault.Name = "bPSDefault"
        Me.bPSDefault.Size = New System.Drawing.Size(114, 27)
        Me.bPSDefault.TabIndex = 16
        Me.bPSDefault.Text = "De&fault"
        Me.bPSDefault.UseVisualStyleBackColor = True
        '
        'bPSDel
        '
        Me.bPSDel.AccessibleDescription = "del2"
        Me.bPSDel.Location = New System.Drawing.Point(474, 117)
        Me.bPSDel.Name = "bPSDel"
        Me.bPSDel.Size = New System.Drawing.Size(114, 27)
        Me.bPSDel.TabIndex = 15
        Me.bPSDel.Text = "&Delete"
        Me.bPSDel.UseVisualStyleBackColor = True
        '
        'bPSCopy
        '
        Me.bPSCopy.AccessibleDescription = "copy3"
        Me.bPSCopy.Location = New System.Drawing.Point(474, 81)
        Me.bPSCopy.Name = "bPSCopy"
        Me.bPSCopy.Size = New System.Drawing.Size(114, 27)
        Me.bPSCopy.TabIndex = 14
        Me.bPSCopy.Text = "&Copy..."
        Me.bPSCopy.UseVisualStyleBackColor = True
        '
        'bPSEdit
        '
        Me.bPSEdit.AccessibleDescription = "edit3"
        Me.bPSEdit.Location = New System.Drawing.Point(474, 45)
        Me.bPSEdit.Name = "bPSEdit"
        Me.bPSEdit.Size = New System.Drawing.Size(114, 27)
        Me.bPSEdit.TabIndex = 13
        Me.bPSEdit.Text = "&Edit..."
        Me.bPSEdit.UseVisualStyleBackColor = True
        '
        'bPSAdd
        '
        Me.bPSAdd.AccessibleDescription = "add3"
        Me.bPSAdd.Location = New System.Drawing.Point(474, 9)
        Me.bPSAdd.Name = "bPSAdd"
        Me.bPSAdd.Size = New System.Drawing.Size(114, 27)
        Me.bPSAdd.TabIndex = 12
        Me.bPSAdd.Text = "&Add..."
        Me.bPSAdd.UseVisualStyleBackColor = True
        '
        'lvProxies
        '
        Me.lvProxies.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chAddr, Me.chPSPort, Me.chUser})
        Me.lvProxies.FullRowSelect = True
        Me.lvProxies.GridLines = True
        Me.lvProxies.HideSelection = False
        Me.lvProxies.Location = New System.Drawing.Point(9, 35)
        Me.lvProxies.Name = "lvProxies"
        Me.lvProxies.ShowItemToolTips = True
        Me.lvProxies.Size = New System.Drawing.Size(456, 143)
        Me.lvProxies.TabIndex = 11
        Me.lvProxies.UseCompatibleStateImageBehavior = False
        Me.lvProxies.View = System.Windows.Forms.View.Details
        '
        'chAddr
        '
        Me.chAddr.Tag = "addr"
        Me.chAddr.Text = "Address"
        Me.chAddr.Width = 200
        '
        'chPSPort
        '
        Me.chPSPort.Tag = "port"
        Me.chPSPort.Text = "Port"
        Me.chPSPort.Width = 100
        '
        'chUser
        '
        Me.chUser.Tag = "user"
        Me.chUser.Text = "User"
        Me.chUser.Width = 150
        '
        'tpSign
        '
        Me.tpSign.AccessibleDescription = "sign"
        Me.tpSign.Controls.Add(Me.lvSigns)
        Me.tpSign.Controls.Add(Me.cbSign)
        Me.tpSign.Controls.Add(Me.bSView)
        Me.tpSign.Controls.Add(Me.bSOpen)
        Me.tpSign.Controls.Add(Me.tbFile)
        Me.tpSign.Controls.Add(Me.rbFile)
        Me.tpSign.Controls.Add(Me.rbText)
        Me.tpSign.Controls.Add(Me.tbSign)
        Me.tpSign.Controls.Add(Me.bSDefault)
        Me.tpSign.Controls.Add(Me.bSDel)
        Me.tpSign.Controls.Add(Me.bSRename)
        Me.tpSign.Controls.Add(Me.bSAdd)
        Me.tpSign.Controls.Add(Me.bSMacro)
        Me.tpSign.ImageIndex = 2
        Me.tpSign.Location = New System.Drawing.Point(4, 39)
        Me.tpSign.Name = "tpSign"
        Me.tpSign.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSign.Size = New System.Drawing.Size(691, 469)
        Me.tpSign.TabIndex = 3
        Me.tpSign.Text = "Signatures"
        Me.tpSign.UseVisualStyleBackColor = True
        '
        'lvSigns
        '
        Me.lvSigns.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvSigns.FullRowSelect = True
        Me.lvSigns.GridLines = True
        Me.lvSigns.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvSigns.HideSelection = False
        Me.lvSigns.Location = New System.Drawing.Point(9, 9)
        Me.lvSigns.MultiSelect = False
        Me.lvSigns.Name = "lvSigns"
        Me.lvSigns.ShowItemToolTips = True
        Me.lvSigns.Size = New System.Drawing.Size(130, 169)
        Me.lvSigns.TabIndex = 100
        Me.lvSigns.UseCompatibleStateImageBehavior = False
        Me.lvSigns.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 103
        '
        'cbSign
        '
        Me.cbSign.AccessibleDescription = "add_sign"
        Me.cbSign.AutoSize = True
        Me.cbSign.Location = New System.Drawing.Point(271, 9)
        Me.cbSign.Name = "cbSign"
        Me.cbSign.Size = New System.Drawing.Size(372, 19)
        Me.cbSign.TabIndex = 106
        Me.cbSign.Text = "Agregar una firma predeterminada a todos los mensajes salientes."
        Me.cbSign.UseVisualStyleBackColor = True
        '
        'bSView
        '
        Me.bSView.AccessibleName = "view_sign"
        Me.bSView.AutoSize = True
        Me.bSView.FlatAppearance.BorderSize = 0
        Me.bSView.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSView.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSView.Image = Global.My.Resources.Resources.view16
        Me.bSView.Location = New System.Drawing.Point(615, 155)
        Me.bSView.Name = "bSView"
        Me.bSView.Size = New System.Drawing.Size(22, 22)
        Me.bSView.TabIndex = 112
        Me.tt.SetToolTip(Me.bSView, "Views this signature file.")
        Me.bSView.UseVisualStyleBackColor = True
        '
        'bSOpen
        '
        Me.bSOpen.AccessibleName = "sel_sign"
        Me.bSOpen.AutoSize = True
        Me.bSOpen.FlatAppearance.BorderSize = 0
        Me.bSOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSOpen.Image = Global.My.Resources.Resources.select16
        Me.bSOpen.Location = New System.Drawing.Point(593, 155)
        Me.bSOpen.Name = "bSOpen"
        Me.bSOpen.Size = New System.Drawing.Size(22, 22)
        Me.bSOpen.TabIndex = 111
        Me.tt.SetToolTip(Me.bSOpen, "Selects a signature file.")
        Me.bSOpen.UseVisualStyleBackColor = True
        '
        'tbFile
        '
        Me.tbFile.Location = New System.Drawing.Point(386, 155)
        Me.tbFile.Name = "tbFile"
        Me.tbFile.ReadOnly = True
        Me.tbFile.Size = New System.Drawing.Size(145, 23)
        Me.tbFile.TabIndex = 110
        '
        'rbFile
        '
        Me.rbFile.AccessibleDescription = "file"
        Me.rbFile.AutoSize = True
        Me.rbFile.Location = New System.Drawing.Point(331, 157)
        Me.rbFile.Name = "rbFile"
        Me.rbFile.Size = New System.Drawing.Size(43, 19)
        Me.rbFile.TabIndex = 109
        Me.rbFile.Text = "F&ile"
        Me.rbFile.UseVisualStyleBackColor = True
        '
        'rbText
        '
        Me.rbText.AccessibleDescription = "text"
        Me.rbText.AutoSize = True
        Me.rbText.Checked = True
        Me.rbText.Location = New System.Drawing.Point(271, 157)
        Me.rbText.Name = "rbText"
        Me.rbText.Size = New System.Drawing.Size(47, 19)
        Me.rbText.TabIndex = 108
        Me.rbText.TabStop = True
        Me.rbText.Text = "T&ext"
        Me.rbText.UseVisualStyleBackColor = True
        '
        'tbSign
        '
        Me.tbSign.Location = New System.Drawing.Point(271, 37)
        Me.tbSign.Multiline = True
        Me.tbSign.Name = "tbSign"
        Me.tbSign.Size = New System.Drawing.Size(366, 109)
        Me.tbSign.TabIndex = 107
        '
        'bSDefault
        '
        Me.bSDefault.AccessibleDescription = "default"
        Me.bSDefault.AutoSize = True
        Me.bSDefault.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.bSDefault.Location = New System.Drawing.Point(148, 151)
        Me.bSDefault.Name = "bSDefault"
        Me.bSDefault.Size = New System.Drawing.Size(114, 27)
        Me.bSDefault.TabIndex = 105
        Me.bSDefault.Text = "De&fault"
        Me.bSDefault.UseVisualStyleBackColor = True
        '
        'bSDel
        '
        Me.bSDel.AccessibleDescription = "del2"
        Me.bSDel.Location = New System.Drawing.Point(148, 117)
        Me.bSDel.Name = "bSDel"
        Me.bSDel.Size = New System.Drawing.Size(114, 27)
        Me.bSDel.TabIndex = 104
        Me.bSDel.Text = "&Delete"
        Me.bSDel.UseVisualStyleBackColor = True
        '
        'bSRename
        '
        Me.bSRename.AccessibleDescription = "rename1"
        Me.bSRename.Location = New System.Drawing.Point(148, 81)
        Me.bSRename.Name = "bSRename"
        Me.bSRename.Size = New System.Drawing.Size(114, 27)
        Me.bSRename.TabIndex = 103
        Me.bSRename.Text = "重命名(&N)..."
        Me.bSRename.UseVisualStyleBackColor = True
        '
        'bSAdd
        '
        Me.bSAdd.AccessibleDescription = "add3"
        Me.bSAdd.Location = New System.Drawing.Point(148, 45)
        Me.bSAdd.Name = "bSAdd"
        Me.bSAdd.Size = New System.Drawing.Size(114, 27)
        Me.bSAdd.TabIndex = 102
        Me.bSAdd.Text = "&Add..."
        Me.bSAdd.UseVisualStyleBackColor = True
        '
        'bSMacro
        '
        Me.bSMacro.AccessibleDescription = "macro"
        Me.bSMacro.Location = New System.Drawing.Point(148, 9)
        Me.bSMacro.Name = "bSMacro"
        Me.bSMacro.Size = New System.Drawing.Size(114, 27)
        Me.bSMacro.TabIndex = 101
        Me.bSMacro.Text = "&Macro ->"
        Me.bSMacro.UseVisualStyleBackColor = True
        '
        'tpPrefer
        '
        Me.tpPrefer.AccessibleDescription = "pref"
        Me.tpPrefer.Controls.Add(Me.rbTray)
        Me.tpPrefer.Controls.Add(Me.rbMax)
        Me.tpPrefer.Controls.Add(Me.lStart)
        Me.tpPrefer.Controls.Add(Me.gbOther)
        Me.tpPrefer.Controls.Add(Me.gbSend)
        Me.tpPrefer.Controls.Add(Me.gbContent)
        Me.tpPrefer.ImageIndex = 3
        Me.tpPrefer.Location = New System.Drawing.Point(4, 39)
        Me.tpPrefer.Name = "tpPrefer"
        Me.tpPrefer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPrefer.Size = New System.Drawing.Size(691, 469)
        Me.tpPrefer.TabIndex = 4
        Me.tpPrefer.Text = "Preferences"
        Me.tpPrefer.UseVisualStyleBackColor = True
        '
        'rbTray
        '
        Me.rbTray.AccessibleDescription = "sys_tray"
        Me.rbTray.AutoSize = True
        Me.rbTray.Location = New System.Drawing.Point(226, 9)
        Me.rbTray.Name = "rbTray"
        Me.rbTray.Size = New System.Drawing.Size(86, 19)
        Me.rbTray.TabIndex = 62
        Me.rbTray.Text = "S&ystem tray"
        Me.rbTray.UseVisualStyleBackColor = True
        '
        'rbMax
        '
        Me.rbMax.AccessibleDescription = "max"
        Me.rbMax.AutoSize = True
        Me.rbMax.Checked = True
        Me.rbMax.Location = New System.Drawing.Point(131, 9)
        Me.rbMax.Name = "rbMax"
        Me.rbMax.Size = New System.Drawing.Size(82, 19)
        Me.rbMax.TabIndex = 61
        Me.rbMax.TabStop = True
        Me.rbMax.Text = "M&aximized"
        Me.rbMax.UseVisualStyleBackColor = True
        '
        'lStart
        '
        Me.lStart.AccessibleDescription = "sta_pos"
        Me.lStart.AutoSize = True
        Me.lStart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lStart.Location = New System.Drawing.Point(9, 11)
        Me.lStart.Name = "lStart"
        Me.lStart.Size = New System.Drawing.Size(91, 15)
        Me.lStart.TabIndex = 60
        Me.lStart.Text = "Startup position"
        Me.lStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbOther
        '
        Me.gbOther.AccessibleDescription = "other_set"
        Me.gbOther.Controls.Add(Me.cbExamples)
        Me.gbOther.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gbOther.Location = New System.Drawing.Point(9, 410)
        Me.gbOther.Name = "gbOther"
        Me.gbOther.Size = New System.Drawing.Size(673, 49)
        Me.gbOther.TabIndex = 89
        Me.gbOther.TabStop = False
        Me.gbOther.Text = "Other settings"
        '
        'cbExamples
        '
        Me.cbExamples.AccessibleDescription = "show_screen"
        Me.cbExamples.AutoSize = True
        Me.cbExamples.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbExamples.Location = New System.Drawing.Point(9, 20)
        Me.cbExamples.Name = "cbExamples"
        Me.cbExamples.Size = New System.Drawing.Size(415, 19)
        Me.cbExamples.TabIndex = 90
        Me.cbExamples.Text = "Show s&creenshots of sample recipients files when selecting or using them."
        Me.cbExamples.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbExamples.UseVisualStyleBackColor = True
        '
        'gbSend
        '
        Me.gbSend.AccessibleDescription = "send_set"
        Me.gbSend.Controls.Add(Me.lFailedTimes)
        Me.gbSend.Controls.Add(Me.nudFailedInter)
        Me.gbSend.Controls.Add(Me.lResendInter)
        Me.gbSend.Controls.Add(Me.nudFailedTimes)
        Me.gbSend.Controls.Add(Me.nudThreads)
        Me.gbSend.Controls.Add(Me.lThreads)
        Me.gbSend.Controls.Add(Me.nudTimes)
        Me.gbSend.Controls.Add(Me.nudReInter)
        Me.gbSend.Controls.Add(Me.nudSendInterval)
        Me.gbSend.Controls.Add(Me.tbGetCopy)
        Me.gbSend.Controls.Add(Me.lTimes)
        Me.gbSend.Controls.Add(Me.cbEmpty)
        Me.gbSend.Controls.Add(Me.cbGetCopy)
        Me.gbSend.Controls.Add(Me.lReInter)
        Me.gbSend.Controls.Add(Me.lRepeat)
        Me.gbSend.Controls.Add(Me.lResend)
        Me.gbSend.Controls.Add(Me.lSendInterval)
        Me.gbSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gbSend.Location = New System.Drawing.Point(9, 192)
        Me.gbSend.Name = "gbSend"
        Me.gbSend.Size = New System.Drawing.Size(673, 209)
        Me.gbSend.TabIndex = 71
        Me.gbSend.TabStop = False
        Me.gbSend.Text = "Sending settings"
        '
        'lFailedTimes
        '
        Me.lFailedTimes.AccessibleDescription = "times"
        Me.lFailedTimes.AutoSize = True
        Me.lFailedTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lFailedTimes.Location = New System.Drawing.Point(452, 152)
        Me.lFailedTimes.Name = "lFailedTimes"
        Me.lFailedTimes.Size = New System.Drawing.Size(39, 15)
        Me.lFailedTimes.TabIndex = 86
        Me.lFailedTimes.Text = "T&imes"
        Me.lFailedTimes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFailedInter
        '
        Me.nudFailedInter.Location = New System.Drawing.Point(399, 148)
        Me.nudFailedInter.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudFailedInter.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudFailedInter.Name = "nudFailedInter"
        Me.nudFailedInter.Size = New System.Drawing.Size(44, 23)
        Me.nudFailedInter.TabIndex = 85
        Me.nudFailedInter.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lResendInter
        '
        Me.lResendInter.AccessibleDescription = "rep_int"
        Me.lResendInter.AutoSize = True
        Me.lResendInter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lResendInter.Location = New System.Drawing.Point(280, 152)
        Me.lResendInter.Name = "lResendInter"
        Me.lResendInter.Size = New System.Drawing.Size(100, 15)
        Me.lResendInter.TabIndex = 84
        Me.lResendInter.Text = "Inter&val (minutes)"
        Me.lResendInter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFailedTimes
        '
        Me.nudFailedTimes.Location = New System.Drawing.Point(519, 148)
        Me.nudFailedTimes.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudFailedTimes.Name = "nudFailedTimes"
        Me.nudFailedTimes.Size = New System.Drawing.Size(44, 23)
        Me.nudFailedTimes.TabIndex = 87
        Me.nudFailedTimes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudThreads
        '
        Me.nudThreads.Location = New System.Drawing.Point(519, 52)
        Me.nudThreads.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudThreads.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudThreads.Name = "nudThreads"
        Me.nudThreads.Size = New System.Drawing.Size(44, 23)
        Me.nudThreads.TabIndex = 75
        Me.nudThreads.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lThreads
        '
        Me.lThreads.AccessibleDescription = "max_threads"
        Me.lThreads.AutoSize = True
        Me.lThreads.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lThreads.Location = New System.Drawing.Point(9, 56)
        Me.lThreads.Name = "lThreads"
        Me.lThreads.Size = New System.Drawing.Size(280, 15)
        Me.lThreads.TabIndex = 74
        Me.lThreads.Text = "&Maximum number of threads for one-by-one mode"
        Me.lThreads.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTimes
        '
        Me.nudTimes.Location = New System.Drawing.Point(519, 116)
        Me.nudTimes.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudTimes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTimes.Name = "nudTimes"
        Me.nudTimes.Size = New System.Drawing.Size(44, 23)
        Me.nudTimes.TabIndex = 82
        Me.nudTimes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudReInter
        '
        Me.nudReInter.Location = New System.Drawing.Point(399, 116)
        Me.nudReInter.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudReInter.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudReInter.Name = "nudReInter"
        Me.nudReInter.Size = New System.Drawing.Size(44, 23)
        Me.nudReInter.TabIndex = 80
        Me.nudReInter.Value = New Decimal(New Integer() {26, 0, 0, 0})
        '
        'nudSendInterval
        '
        Me.nudSendInterval.Location = New System.Drawing.Point(519, 84)
        Me.nudSendInterval.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudSendInterval.Name = "nudSendInterval"
        Me.nudSendInterval.Size = New System.Drawing.Size(44, 23)
        Me.nudSendInterval.TabIndex = 77
        '
        'tbGetCopy
        '
        Me.tbGetCopy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbGetCopy.Location = New System.Drawing.Point(137, 20)
        Me.tbGetCopy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbGetCopy.Name = "tbGetCopy"
        Me.tbGetCopy.Size = New System.Drawing.Size(333, 23)
        Me.tbGetCopy.TabIndex = 73
        '
        'lTimes
        '
        Me.lTimes.AccessibleDescription = "times"
        Me.lTimes.AutoSize = True
        Me.lTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTimes.Location = New System.Drawing.Point(452, 120)
        Me.lTimes.Name = "lTimes"
        Me.lTimes.Size = New System.Drawing.Size(39, 15)
        Me.lTimes.TabIndex = 81
        Me.lTimes.Text = "&Times"
        Me.lTimes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbEmpty
        '
        Me.cbEmpty.AccessibleDescription = "empty_folder"
        Me.cbEmpty.AutoSize = True
        Me.cbEmpty.Checked = True
        Me.cbEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbEmpty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbEmpty.Location = New System.Drawing.Point(9, 180)
        Me.cbEmpty.Name = "cbEmpty"
        Me.cbEmpty.Size = New System.Drawing.Size(426, 19)
        Me.cbEmpty.TabIndex = 88
        Me.cbEmpty.Text = "Empty fol&der after sent folder attachment successfully (only for auto mode)."
        Me.cbEmpty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbEmpty.UseVisualStyleBackColor = True
        '
        'cbGetCopy
        '
        Me.cbGetCopy.AccessibleDescription = "cc_me"
        Me.cbGetCopy.AutoSize = True
        Me.cbGetCopy.Checked = True
        Me.cbGetCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbGetCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbGetCopy.Location = New System.Drawing.Point(9, 22)
        Me.cbGetCopy.Name = "cbGetCopy"
        Me.cbGetCopy.Size = New System.Drawing.Size(96, 19)
        Me.cbGetCopy.TabIndex = 72
        Me.cbGetCopy.Text = "&Get a copy @"
        Me.cbGetCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbGetCopy.UseVisualStyleBackColor = True
        '
        'lReInter
        '
        Me.lReInter.AccessibleDescription = "rep_int"
        Me.lReInter.AutoSize = True
        Me.lReInter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lReInter.Location = New System.Drawing.Point(280, 120)
        Me.lReInter.Name = "lReInter"
        Me.lReInter.Size = New System.Drawing.Size(100, 15)
        Me.lReInter.TabIndex = 79
        Me.lReInter.Text = "I&nterval (minutes)"
        Me.lReInter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lRepeat
        '
        Me.lRepeat.AccessibleDescription = "rep_def"
        Me.lRepeat.AutoSize = True
        Me.lRepeat.Location = New System.Drawing.Point(9, 120)
        Me.lRepeat.Name = "lRepeat"
        Me.lRepeat.Size = New System.Drawing.Size(190, 15)
        Me.lRepeat.TabIndex = 78
        Me.lRepeat.Text = "Default of repeat sending schedule"
        Me.lRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lResend
        '
        Me.lResend.AccessibleDescription = "re_fai"
        Me.lResend.AutoSize = True
        Me.lResend.Location = New System.Drawing.Point(9, 152)
        Me.lResend.Name = "lResend"
        Me.lResend.Size = New System.Drawing.Size(189, 15)
        Me.lResend.TabIndex = 83
        Me.lResend.Text = "Resending (if failed) of auto-mode"
        Me.lResend.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lSendInterval
        '
        Me.lSendInterval.AccessibleDescription = "obo_inter"
        Me.lSendInterval.AutoSize = True
        Me.lSendInterval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSendInterval.Location = New System.Drawing.Point(9, 88)
        Me.lSendInterval.Name = "lSendInterval"
        Me.lSendInterval.Size = New System.Drawing.Size(264, 15)
        Me.lSendInterval.TabIndex = 76
        Me.lSendInterval.Text = "S&ending interval (seconds) for one-by-one mode"
        Me.lSendInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbContent
        '
        Me.gbContent.AccessibleDescription = "editor_set"
        Me.gbContent.Controls.Add(Me.lPreview)
        Me.gbContent.Controls.Add(Me.cbSize)
        Me.gbContent.Controls.Add(Me.cbFontName)
        Me.gbContent.Controls.Add(Me.lSize)
        Me.gbContent.Controls.Add(Me.rbRich)
        Me.gbContent.Controls.Add(Me.lName)
        Me.gbContent.Controls.Add(Me.rbPlain)
        Me.gbContent.Controls.Add(Me.lType)
        Me.gbContent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gbContent.Location = New System.Drawing.Point(9, 37)
        Me.gbContent.Name = "gbContent"
        Me.gbContent.Size = New System.Drawing.Size(673, 146)
        Me.gbContent.TabIndex = 63
        Me.gbContent.TabStop = False
        Me.gbContent.Text = "Default settings for eMail content/editor"
        '
        'lPreview
        '
        Me.lPreview.AccessibleDescription = "preview_font"
        Me.lPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPreview.ForeColor = System.Drawing.Color.Green
        Me.lPreview.Location = New System.Drawing.Point(9, 80)
        Me.lPreview.Name = "lPreview"
        Me.lPreview.Size = New System.Drawing.Size(655, 56)
        Me.lPreview.TabIndex = 45
        Me.lPreview.Text = "Preview - Hello, friend!"
        Me.lPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbSize
        '
        Me.cbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSize.FormattingEnabled = True
        Me.cbSize.Items.AddRange(New Object() {"8", "10", "12", "14", "18", "24", "36"})
        Me.cbSize.Location = New System.Drawing.Point(450, 48)
        Me.cbSize.Name = "cbSize"
        Me.cbSize.Size = New System.Drawing.Size(40, 23)
        Me.cbSize.TabIndex = 70
        Me.cbSize.Tag = "40"
        '
        'cbFontName
        '
        Me.cbFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontName.FormattingEnabled = True
        Me.cbFontName.Location = New System.Drawing.Point(87, 48)
        Me.cbFontName.Name = "cbFontName"
        Me.cbFontName.Size = New System.Drawing.Size(216, 23)
        Me.cbFontName.TabIndex = 68
        '
        'lSize
        '
        Me.lSize.AccessibleDescription = "font_size"
        Me.lSize.AutoSize = True
        Me.lSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSize.Location = New System.Drawing.Point(382, 52)
        Me.lSize.Name = "lSize"
        Me.lSize.Size = New System.Drawing.Size(53, 15)
        Me.lSize.TabIndex = 69
        Me.lSize.Text = "F&ont size"
        Me.lSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbRich
        '
        Me.rbRich.AccessibleDescription = "rtext"
        Me.rbRich.AutoSize = True
        Me.rbRich.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbRich.Location = New System.Drawing.Point(174, 20)
        Me.rbRich.Name = "rbRich"
        Me.rbRich.Size = New System.Drawing.Size(114, 19)
        Me.rbRich.TabIndex = 66
        Me.rbRich.Text = "Rich text (&HTML)"
        Me.rbRich.UseVisualStyleBackColor = True
        '
        'lName
        '
        Me.lName.AccessibleDescription = "font_name"
        Me.lName.AutoSize = True
        Me.lName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lName.Location = New System.Drawing.Point(9, 52)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(64, 15)
        Me.lName.TabIndex = 67
        Me.lName.Text = "&Font name"
        Me.lName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbPlain
        '
        Me.rbPlain.AccessibleDescription = "ptext"
        Me.rbPlain.AutoSize = True
        Me.rbPlain.Checked = True
        Me.rbPlain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPlain.Location = New System.Drawing.Point(87, 20)
        Me.rbPlain.Name = "rbPlain"
        Me.rbPlain.Size = New System.Drawing.Size(73, 19)
        Me.rbPlain.TabIndex = 65
        Me.rbPlain.TabStop = True
        Me.rbPlain.Text = "&Plain text"
        Me.rbPlain.UseVisualStyleBackColor = True
        '
        'lType
        '
        Me.lType.AccessibleDescription = "etype"
        Me.lType.AutoSize = True
        Me.lType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lType.Location = New System.Drawing.Point(9, 22)
        Me.lType.Name = "lType"
        Me.lType.Size = New System.Drawing.Size(62, 15)
        Me.lType.TabIndex = 64
        Me.lType.Text = "eMail type"
        Me.lType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ilTabs
        '
        Me.ilTabs.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTabs.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilTabs.TransparentColor = System.Drawing.Color.Transparent
        '
        'bTest
        '
        Me.bTest.AccessibleDescription = "test"
        Me.bTest.Location = New System.Drawing.Point(211, 523)
        Me.bTest.Name = "bTest"
        Me.bTest.Size = New System.Drawing.Size(105, 27)
        Me.bTest.TabIndex = 200
        Me.bTest.Text = "&Test"
        Me.bTest.UseVisualStyleBackColor = True
        '
        'bSave
        '
        Me.bSave.AccessibleDescription = "save_s"
        Me.bSave.AutoSize = True
        Me.bSave.Location = New System.Drawing.Point(325, 523)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(105, 27)
        Me.bSave.TabIndex = 201
        Me.bSave.Text = "&Save"
        Me.bSave.UseVisualStyleBackColor = True
        '
        'bRestore
        '
        Me.bRestore.AccessibleDescription = "restore_s"
        Me.bRestore.Location = New System.Drawing.Point(439, 523)
        Me.bRestore.Name = "bRestore"
        Me.bRestore.Size = New System.Drawing.Size(105, 27)
        Me.bRestore.TabIndex = 202
        Me.bRestore.Text = "Wiederherstellen"
        Me.bRestore.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.AccessibleDescription = "cancel"
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(553, 523)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(105, 27)
        Me.bClose.TabIndex = 203
        Me.bClose.Text = "Cancel"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'cmsSA
        '
        Me.cmsSA.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cmsSA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiN, Me.tsmiG, Me.tsmiH})
        Me.cmsSA.Name = "cmsSA"
        Me.cmsSA.Size = New System.Drawing.Size(173, 70)
        '
        'tsmiN
        '
        Me.tsmiN.AccessibleDescription = "nor_acc"
        Me.tsmiN.Name = "tsmiN"
        Me.tsmiN.Size = New System.Drawing.Size(172, 22)
        Me.tsmiN.Text = "&Normal account..."
        '
        'tsmiG
        '
        Me.tsmiG.AccessibleDescription = "gmail"
        Me.tsmiG.Name = "tsmiG"
        Me.tsmiG.Size = New System.Drawing.Size(172, 22)
        Me.tsmiG.Text = "&Gmail account..."
        '
        'tsmiH
        '
        Me.tsmiH.AccessibleDescription = "hotmail"
        Me.tsmiH.Name = "tsmiH"
        Me.tsmiH.Size = New System.Drawing.Size(172, 22)
        Me.tsmiH.Text = "&Hotmail account..."
        '
        'cmsMacros
        '
        Me.cmsMacros.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cmsMacros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRec, Me.tsmiSend, Me.tsmiMy, Me.tsmiOth})
        Me.cmsMacros.Name = "cmsMacros"
        Me.cmsMacros.Size = New System.Drawing.Size(190, 92)
        '
        'tsmiRec
        '
        Me.tsmiRec.AccessibleDescription = "rec_info"
        Me.tsmiRec.Name = "tsmiRec"
        Me.tsmiRec.Size = New System.Drawing.Size(189, 22)
        Me.tsmiRec.Text = "Recipient information"
        '
        'tsmiSend
        '
        Me.tsmiSend.AccessibleDescription = "send_dt"
        Me.tsmiSend.Name = "tsmiSend"
        Me.tsmiSend.Size = New System.Drawing.Size(189, 22)
        Me.tsmiSend.Text = "Sending date time"
        '
        'tsmiMy
        '
        Me.tsmiMy.AccessibleDescription = "my_info"
        Me.tsmiMy.Name = "tsmiMy"
        Me.tsmiMy.Size = New System.Drawing.Size(189, 22)
        Me.tsmiMy.Text = "My information"
        '
        'tsmiOth
        '
        Me.tsmiOth.AccessibleDescription = "other_info"
        Me.tsmiOth.Name = "tsmiOth"
        Me.tsmiOth.Size = New System.Drawing.Size(189, 22)
        Me.tsmiOth.Text = "Other information"
        '
        'lProgress
        '
        Me.lProgress.AutoSize = True
        Me.lProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lProgress.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.lProgress.ForeColor = System.Drawing.Color.Yellow
        Me.lProgress.Location = New System.Drawing.Point(-100, -94)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New System.Drawing.Size(271, 37)
        Me.lProgress.TabIndex = 204
        Me.lProgress.Text = "Testing, please wait..."
        Me.lProgress.Visible = False
        '
        'Options
        '
        Me.AccessibleDescription = "options"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(714, 572)
        Me.Controls.Add(Me.lProgress)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bRestore)
        Me.Controls.Add(Me.bSave)
        Me.Controls.Add(Me.bTest)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.tc.ResumeLayout(False)
        Me.tpSMTP.ResumeLayout(False)
        Me.tpProxy.ResumeLayout(False)
        Me.tpProxy.PerformLayout()
        Me.tpSign.ResumeLayout(False)
        Me.tpSign.PerformLayout()
        Me.tpPrefer.ResumeLayout(False)
        Me.tpPrefer.PerformLayout()
        Me.gbOther.ResumeLayout(False)
        Me.gbOther.PerformLayout()
        Me.gbSend.ResumeLayout(False)
        Me.gbSend.PerformLayout()
        CType(Me.nudFailedInter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFailedTimes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudThreads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTimes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudReInter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbContent.ResumeLayout(False)
        Me.gbContent.PerformLayout()
        Me.cmsSA.ResumeLayout(False)
        Me.cmsMacros.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpSMTP As System.Windows.Forms.TabPage
    Friend WithEvents lvSMTPs As TSSFL.UIControl.TListView
    Friend WithEvents chServer As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents chEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents ilTabs As System.Windows.Forms.ImageList
    Friend WithEvents bTest As System.Windows.Forms.Button
    Friend WithEvents bSave As System.Windows.Forms.Button
    Friend WithEvents bRestore As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bSAAdd As System.Windows.Forms.Button
    Friend WithEvents bSAEdit As System.Windows.Forms.Button
    Friend WithEvents bSACopy As System.Windows.Forms.Button
    Friend WithEvents bSADel As System.Windows.Forms.Button
    Friend WithEvents bSADefault As System.Windows.Forms.Button
    Friend WithEvents tpProxy As System.Windows.Forms.TabPage
    Friend WithEvents bPSDefault As System.Windows.Forms.Button
    Friend WithEvents bPSDel As System.Windows.Forms.Button
    Friend WithEvents bPSCopy As System.Windows.Forms.Button
    Friend WithEvents bPSEdit As System.Windows.Forms.Button
    Friend WithEvents bPSAdd As System.Windows.Forms.Button
    Friend WithEvents lvProxies As TSSFL.UIControl.TListView
    Friend WithEvents chAddr As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPSPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUser As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpSign As System.Windows.Forms.TabPage
    Friend WithEvents bSDefault As System.Windows.Forms.Button
    Friend WithEvents bSDel As System.Windows.Forms.Button
    Friend WithEvents bSRename As System.Windows.Forms.Button
    Friend WithEvents bSAdd As System.Windows.Forms.Button
    Friend WithEvents bSMacro As System.Windows.Forms.Button
    Friend WithEvents tbSign As System.Windows.Forms.TextBox
    Friend WithEvents rbFile As System.Windows.Forms.RadioButton
    Friend WithEvents rbText As System.Windows.Forms.RadioButton
    Friend WithEvents tbFile As System.Windows.Forms.TextBox
    Friend WithEvents bSOpen As System.Windows.Forms.Button
    Friend WithEvents bSView As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents cmsSA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbProxy As System.Windows.Forms.CheckBox
    Friend WithEvents cbSign As System.Windows.Forms.CheckBox
    Friend WithEvents lvSigns As TSSFL.UIControl.TListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpPrefer As System.Windows.Forms.TabPage
    Friend WithEvents gbContent As System.Windows.Forms.GroupBox
    Friend WithEvents lType As System.Windows.Forms.Label
    Friend WithEvents rbRich As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlain As System.Windows.Forms.RadioButton
    Friend WithEvents cbSize As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontName As System.Windows.Forms.ComboBox
    Friend WithEvents lSize As System.Windows.Forms.Label
    Friend WithEvents lName As System.Windows.Forms.Label
    Friend WithEvents gbSend As System.Windows.Forms.GroupBox
    Friend WithEvents lSendInterval As System.Windows.Forms.Label
    Friend WithEvents cmsMacros As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiRec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbGetCopy As System.Windows.Forms.CheckBox
    Friend WithEvents tbGetCopy As System.Windows.Forms.TextBox
    Friend WithEvents nudSendInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbOther As System.Windows.Forms.GroupBox
    Friend WithEvents cbExamples As System.Windows.Forms.CheckBox
    Friend WithEvents lThreads As System.Windows.Forms.Label
    Friend WithEvents nudThreads As System.Windows.Forms.NumericUpDown
    Friend WithEvents lPreview As System.Windows.Forms.Label
    Friend WithEvents rbTray As System.Windows.Forms.RadioButton
    Friend WithEvents rbMax As System.Windows.Forms.RadioButton
    Friend WithEvents lStart As System.Windows.Forms.Label
    Friend WithEvents nudTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudReInter As System.Windows.Forms.NumericUpDown
    Friend WithEvents lTimes As System.Windows.Forms.Label
    Friend WithEvents cbEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents lReInter As System.Windows.Forms.Label
    Friend WithEvents lRepeat As System.Windows.Forms.Label
    Friend WithEvents lResend As System.Windows.Forms.Label
    Friend WithEvents nudFailedTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFailedInter As System.Windows.Forms.NumericUpDown
    Friend WithEvents lResendInter As System.Windows.Forms.Label
    Friend WithEvents lFailedTimes As System.Windows.Forms.Label
    Friend WithEvents lProgress As System.Windows.Forms.Label
End Class
