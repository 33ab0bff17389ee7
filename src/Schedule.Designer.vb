<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Schedule
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Schedule))
        Me.bClose = New System.Windows.Forms.Button()
        Me.rbYearly = New System.Windows.Forms.RadioButton()
        Me.dtpYD = New System.Windows.Forms.DateTimePicker()
        Me.dtpYT = New System.Windows.Forms.DateTimePicker()
        Me.rbMonthly = New System.Windows.Forms.RadioButton()
        Me.cbMonthly = New System.Windows.Forms.ComboBox()
        Me.dtpMT = New System.Windows.Forms.DateTimePicker()
        Me.rbMonthly2 = New System.Windows.Forms.RadioButton()
        Me.cbM = New System.Windows.Forms.ComboBox()
        Me.dtpMT2 = New System.Windows.Forms.DateTimePicker()
        Me.cbM2 = New System.Windows.Forms.ComboBox()
        Me.rbWeekly = New System.Windows.Forms.RadioButton()
        Me.cbWeekday = New System.Windows.Forms.ComboBox()
        Me.dtpW = New System.Windows.Forms.DateTimePicker()
        Me.rbDaily = New System.Windows.Forms.RadioButton()
        Me.dtpD = New System.Windows.Forms.DateTimePicker()
        Me.rbSpec = New System.Windows.Forms.RadioButton()
        Me.dtpS = New System.Windows.Forms.DateTimePicker()
        Me.cbRepeat = New System.Windows.Forms.CheckBox()
        Me.lInter = New System.Windows.Forms.Label()
        Me.nudInter = New System.Windows.Forms.NumericUpDown()
        Me.lTimes = New System.Windows.Forms.Label()
        Me.nudTimes = New System.Windows.Forms.NumericUpDown()
        Me.bSet = New System.Windows.Forms.Button()
        Me.bAdd = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbHourly = New System.Windows.Forms.RadioButton()
        Me.nudHourly = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudInter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHourly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bClose
        '
        resources.ApplyResources(Me.bClose, "bClose")
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Name = "bClose"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'rbYearly
        '
        resources.ApplyResources(Me.rbYearly, "rbYearly")
        Me.rbYearly.Name = "rbYearly"
        Me.rbYearly.UseVisualStyleBackColor = True
        '
        'dtpYD
        '
        resources.ApplyResources(Me.dtpYD, "dtpYD")
        Me.dtpYD.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYD.Name = "dtpYD"
        Me.dtpYD.ShowUpDown = True
        '
        'dtpYT
        '
        resources.ApplyResources(Me.dtpYT, "dtpYT")
        Me.dtpYT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYT.Name = "dtpYT"
        Me.dtpYT.ShowUpDown = True
        '
        'rbMonthly
        '
        resources.ApplyResources(Me.rbMonthly, "rbMonthly")
        Me.rbMonthly.Checked = True
        Me.rbMonthly.Name = "rbMonthly"
        Me.rbMonthly.TabStop = True
        Me.rbMonthly.UseVisualStyleBackColor = True
        '
        'cbMonthly
        '
        Me.cbMonthly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMonthly.FormattingEnabled = True
        resources.ApplyResources(Me.cbMonthly, "cbMonthly")
        Me.cbMonthly.Name = "cbMonthly"
        '
        'dtpMT
        '
        resources.ApplyResources(Me.dtpMT, "dtpMT")
        Me.dtpMT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMT.Name = "dtpMT"
        Me.dtpMT.ShowUpDown = True
        '
        'rbMonthly2
        '
        resources.ApplyResources(Me.rbMonthly2, "rbMonthly2")
        Me.rbMonthly2.Name = "rbMonthly2"
        Me.rbMonthly2.UseVisualStyleBackColor = True
        '
        'cbM
        '
        Me.cbM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbM, "cbM")
        Me.cbM.FormattingEnabled = True
        Me.cbM.Name = "cbM"
        '
        'dtpMT2
        '
        resources.ApplyResources(Me.dtpMT2, "dtpMT2")
        Me.dtpMT2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMT2.Name = "dtpMT2"
        Me.dtpMT2.ShowUpDown = True
        '
        'cbM2
        '
        Me.cbM2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbM2, "cbM2")
        Me.cbM2.FormattingEnabled = True
        Me.cbM2.Name = "cbM2"
        '
        'rbWeekly
        '
        resources.ApplyResources(Me.rbWeekly, "rbWeekly")
        Me.rbWeekly.Name = "rbWeekly"
        Me.rbWeekly.UseVisualStyleBackColor = True
        '
        'cbWeekday
        '
        Me.cbWeekday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbWeekday, "cbWeekday")
        Me.cbWeekday.FormattingEnabled = True
        Me.cbWeekday.Name = "cbWeekday"
        '
        'dtpW
        '
        resources.ApplyResources(Me.dtpW, "dtpW")
        Me.dtpW.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpW.Name = "dtpW"
        Me.dtpW.ShowUpDown = True
        '
        'rbDaily
        '
        resources.ApplyResources(Me.rbDaily, "rbDaily")
        Me.rbDaily.Name = "rbDaily"
        Me.rbDaily.UseVisualStyleBackColor = True
        '
        'dtpD
        '
        resources.ApplyResources(Me.dtpD, "dtpD")
        Me.dtpD.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpD.Name = "dtpD"
        Me.dtpD.ShowUpDown = True
        '
        'rbSpec
        '
        resources.ApplyResources(Me.rbSpec, "rbSpec")
        Me.rbSpec.Name = "rbSpec"
        Me.rbSpec.UseVisualStyleBackColor = True
        '
        'dtpS
        '
        resources.ApplyResources(Me.dtpS, "dtpS")
        Me.dtpS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpS.Name = "dtpS"
        Me.dtpS.ShowUpDown = True
        '
        'cbRepeat
        '
        resources.ApplyResources(Me.cbRepeat, "cbRepeat")
        Me.cbRepeat.Name = "cbRepeat"
        Me.cbRepeat.UseVisualStyleBackColor = True
        '
        'lInter
        '
        resources.ApplyResources(Me.lInter, "lInter")
        Me.lInter.Name = "lInter"
        '
        'nudInter
        '
        resources.ApplyResources(Me.nudInter, "nudInter")
        Me.nudInter.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudInter.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudInter.Name = "nudInter"
        Me.nudInter.Value = New Decimal(New Integer() {26, 0, 0, 0})
        '
        'lTimes
        '
        resources.ApplyResources(Me.lTimes, "lTimes")
        Me.lTimes.Name = "lTimes"
        '
        'nudTimes
        '
        resources.ApplyResources(Me.nudTimes, "nudTimes")
        Me.nudTimes.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudTimes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTimes.Name = "nudTimes"
        Me.nudTimes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'bSet
        '
        resources.ApplyResources(Me.bSet, "bSet")
        Me.bSet.FlatAppearance.BorderSize = 0
        Me.bSet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSet.Image = Global.My.Resources.Resources.options16
        Me.bSet.Name = "bSet"
        Me.tt.SetToolTip(Me.bSet, resources.GetString("bSet.ToolTip"))
        Me.bSet.UseVisualStyleBackColor = True
        '
        'bAdd
        '
        resources.ApplyResources(Me.bAdd, "bAdd")
        Me.bAdd.Name = "bAdd"
        Me.bAdd.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'rbHourly
        '
        resources.ApplyResources(Me.rbHourly, "rbHourly")
        Me.rbHourly.Name = "rbHourly"
        Me.rbHourly.UseVisualStyleBackColor = True
        '
        'nudHourly
        '
        resources.ApplyResources(Me.nudHourly, "nudHourly")
        Me.nudHourly.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudHourly.Name = "nudHourly"
        '
        'Schedule
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bClose
        Me.Controls.Add(Me.nudHourly)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bAdd)
        Me.Controls.Add(Me.bSet)
        Me.Controls.Add(Me.nudTimes)
        Me.Controls.Add(Me.nudInter)
        Me.Controls.Add(Me.lTimes)
        Me.Controls.Add(Me.lInter)
        Me.Controls.Add(Me.cbRepeat)
        Me.Controls.Add(Me.cbWeekday)
        Me.Controls.Add(Me.cbM2)
        Me.Controls.Add(Me.cbM)
        Me.Controls.Add(Me.dtpS)
        Me.Controls.Add(Me.dtpD)
        Me.Controls.Add(Me.dtpW)
        Me.Controls.Add(Me.cbMonthly)
        Me.Controls.Add(Me.dtpMT2)
        Me.Controls.Add(Me.dtpMT)
        Me.Controls.Add(Me.dtpYT)
        Me.Controls.Add(Me.dtpYD)
        Me.Controls.Add(Me.rbSpec)
        Me.Controls.Add(Me.rbHourly)
        Me.Controls.Add(Me.rbDaily)
        Me.Controls.Add(Me.rbWeekly)
        Me.Controls.Add(Me.rbMonthly2)
        Me.Controls.Add(Me.rbMonthly)
        Me.Controls.Add(Me.rbYearly)
        Me.Controls.Add(Me.bClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Schedule"
        Me.ShowInTaskbar = False
        CType(Me.nudInter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTimes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHourly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents rbYearly As System.Windows.Forms.RadioButton
    Friend WithEvents dtpYD As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpYT As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents cbMonthly As System.Windows.Forms.ComboBox
    Friend WithEvents dtpMT As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbMonthly2 As System.Windows.Forms.RadioButton
    Friend WithEvents cbM As System.Windows.Forms.ComboBox
    Friend WithEvents dtpMT2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbM2 As System.Windows.Forms.ComboBox
    Friend WithEvents rbWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents cbWeekday As System.Windows.Forms.ComboBox
    Friend WithEvents dtpW As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbDaily As System.Windows.Forms.RadioButton
    Friend WithEvents dtpD As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbSpec As System.Windows.Forms.RadioButton
    Friend WithEvents dtpS As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents lInter As System.Windows.Forms.Label
    Friend WithEvents nudInter As System.Windows.Forms.NumericUpDown
    Friend WithEvents lTimes As System.Windows.Forms.Label
    Friend WithEvents nudTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents bSet As System.Windows.Forms.Button
    Friend WithEvents bAdd As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents rbHourly As System.Windows.Forms.RadioButton
    Friend WithEvents nudHourly As System.Windows.Forms.NumericUpDown
End Class
