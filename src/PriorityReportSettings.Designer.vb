<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriorityReportSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriorityReportSettings))
        Me.HelpProvider2 = New System.Windows.Forms.HelpProvider()
        Me.ShowGroupBox = New System.Windows.Forms.GroupBox()
        Me.GroupComponentsCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBoxEW = New System.Windows.Forms.GroupBox()
        Me.UsersEarlyWarningCyclesBox = New System.Windows.Forms.TextBox()
        Me.UsersEarlyWarningDaysBox = New System.Windows.Forms.TextBox()
        Me.CheckBoxEW1 = New System.Windows.Forms.CheckBox()
        Me.DaysLabel3 = New System.Windows.Forms.Label()
        Me.CyclesLabel = New System.Windows.Forms.Label()
        Me.CheckBoxEW0 = New System.Windows.Forms.CheckBox()
        Me.ShowBlankADMsCheckBox = New System.Windows.Forms.CheckBox()
        Me.CheckCyclesRem = New System.Windows.Forms.CheckBox()
        Me.GroupBoxCR = New System.Windows.Forms.GroupBox()
        Me.CheckBoxCyclesTillRequalification = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCyclesTillInspection = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCyclesTillReplacement = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ShowSubCyclesCheckBox2 = New System.Windows.Forms.Label()
        Me.ShowSubCyclesCheckBox = New System.Windows.Forms.CheckBox()
        Me.HighlightDataOlderThanGroupBox = New System.Windows.Forms.GroupBox()
        Me.DaysLabel4 = New System.Windows.Forms.Label()
        Me.HighlightDaysBox = New System.Windows.Forms.TextBox()
        Me.CheckEarlyWarning = New System.Windows.Forms.CheckBox()
        Me.Update_Btn = New System.Windows.Forms.Button()
        Me.CheckAppID = New System.Windows.Forms.CheckBox()
        Me.CheckCompID = New System.Windows.Forms.CheckBox()
        Me.GroupBoxDR = New System.Windows.Forms.GroupBox()
        Me.CheckBoxCycleLimitedRequ = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTimeLimitedRequ = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDaysTillReplacement = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDaysTillInspection = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ShowSubDaysCheckBox2 = New System.Windows.Forms.Label()
        Me.ShowSubDaysCheckBox = New System.Windows.Forms.CheckBox()
        Me.CheckLocation = New System.Windows.Forms.CheckBox()
        Me.CheckDaysRem = New System.Windows.Forms.CheckBox()
        Me.MultiRadioUsageGB = New System.Windows.Forms.GroupBox()
        Me.RadioWeightedMovAve = New System.Windows.Forms.RadioButton()
        Me.IgnoreDataOlderThanGroupBox = New System.Windows.Forms.GroupBox()
        Me.CheckBoxTillFirstMIDChanged = New System.Windows.Forms.CheckBox()
        Me.DaysLabel5 = New System.Windows.Forms.Label()
        Me.CutOffDaysBox = New System.Windows.Forms.TextBox()
        Me.RadioHarmonic_mean = New System.Windows.Forms.RadioButton()
        Me.RadioCutOffCycles = New System.Windows.Forms.GroupBox()
        Me.CyclesLabel2 = New System.Windows.Forms.Label()
        Me.CutOffCyclesBox = New System.Windows.Forms.TextBox()
        Me.RadioMean = New System.Windows.Forms.RadioButton()
        Me.RadioExpMovAve = New System.Windows.Forms.RadioButton()
        Me.RadioMin = New System.Windows.Forms.RadioButton()
        Me.RadioMax = New System.Windows.Forms.RadioButton()
        Me.RadioMedian = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ShowSubRatesCheckBox = New System.Windows.Forms.CheckBox()
        Me.CheckRecordDate = New System.Windows.Forms.CheckBox()
        Me.ShowGroupBox.SuspendLayout()
        Me.GroupBoxEW.SuspendLayout()
        Me.GroupBoxCR.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.HighlightDataOlderThanGroupBox.SuspendLayout()
        Me.GroupBoxDR.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MultiRadioUsageGB.SuspendLayout()
        Me.IgnoreDataOlderThanGroupBox.SuspendLayout()
        Me.RadioCutOffCycles.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'HelpProvider2
        '
        Me.HelpProvider2.HelpNamespace = "C:\Work\FactoryToolingView\FTO Help\FTO_Help.chm"
        '
        'ShowGroupBox
        '
        Me.ShowGroupBox.Controls.Add(Me.GroupComponentsCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.GroupBoxEW)
        Me.ShowGroupBox.Controls.Add(Me.ShowBlankADMsCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.CheckCyclesRem)
        Me.ShowGroupBox.Controls.Add(Me.GroupBoxCR)
        Me.ShowGroupBox.Controls.Add(Me.HighlightDataOlderThanGroupBox)
        Me.ShowGroupBox.Controls.Add(Me.CheckEarlyWarning)
        Me.ShowGroupBox.Controls.Add(Me.Update_Btn)
        Me.ShowGroupBox.Controls.Add(Me.CheckAppID)
        Me.ShowGroupBox.Controls.Add(Me.CheckCompID)
        Me.ShowGroupBox.Controls.Add(Me.GroupBoxDR)
        Me.ShowGroupBox.Controls.Add(Me.CheckLocation)
        Me.ShowGroupBox.Controls.Add(Me.CheckDaysRem)
        Me.ShowGroupBox.Controls.Add(Me.MultiRadioUsageGB)
        Me.ShowGroupBox.Controls.Add(Me.CheckRecordDate)
        Me.ShowGroupBox.Location = New System.Drawing.Point(8, 5)
        Me.ShowGroupBox.Name = "ShowGroupBox"
        Me.ShowGroupBox.Size = New System.Drawing.Size(420, 516)
        Me.ShowGroupBox.TabIndex = 107
        Me.ShowGroupBox.TabStop = False
        Me.ShowGroupBox.Text = "Show"
        '
        'GroupComponentsCheckBox
        '
        Me.GroupComponentsCheckBox.AutoSize = True
        Me.GroupComponentsCheckBox.Location = New System.Drawing.Point(7, 495)
        Me.GroupComponentsCheckBox.Name = "GroupComponentsCheckBox"
        Me.GroupComponentsCheckBox.Size = New System.Drawing.Size(117, 17)
        Me.GroupComponentsCheckBox.TabIndex = 115
        Me.GroupComponentsCheckBox.Text = "Group Components"
        Me.GroupComponentsCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBoxEW
        '
        Me.GroupBoxEW.Controls.Add(Me.UsersEarlyWarningCyclesBox)
        Me.GroupBoxEW.Controls.Add(Me.UsersEarlyWarningDaysBox)
        Me.GroupBoxEW.Controls.Add(Me.CheckBoxEW1)
        Me.GroupBoxEW.Controls.Add(Me.DaysLabel3)
        Me.GroupBoxEW.Controls.Add(Me.CyclesLabel)
        Me.GroupBoxEW.Controls.Add(Me.CheckBoxEW0)
        Me.GroupBoxEW.Location = New System.Drawing.Point(7, 409)
        Me.GroupBoxEW.Name = "GroupBoxEW"
        Me.GroupBoxEW.Size = New System.Drawing.Size(327, 63)
        Me.GroupBoxEW.TabIndex = 111
        Me.GroupBoxEW.TabStop = False
        Me.GroupBoxEW.Text = "Early Warning Threshold"
        '
        'UsersEarlyWarningCyclesBox
        '
        Me.UsersEarlyWarningCyclesBox.Enabled = False
        Me.UsersEarlyWarningCyclesBox.Location = New System.Drawing.Point(170, 15)
        Me.UsersEarlyWarningCyclesBox.MaxLength = 6
        Me.UsersEarlyWarningCyclesBox.Name = "UsersEarlyWarningCyclesBox"
        Me.UsersEarlyWarningCyclesBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UsersEarlyWarningCyclesBox.Size = New System.Drawing.Size(75, 20)
        Me.UsersEarlyWarningCyclesBox.TabIndex = 1
        '
        'UsersEarlyWarningDaysBox
        '
        Me.UsersEarlyWarningDaysBox.Enabled = False
        Me.UsersEarlyWarningDaysBox.Location = New System.Drawing.Point(170, 38)
        Me.UsersEarlyWarningDaysBox.MaxLength = 6
        Me.UsersEarlyWarningDaysBox.Name = "UsersEarlyWarningDaysBox"
        Me.UsersEarlyWarningDaysBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UsersEarlyWarningDaysBox.Size = New System.Drawing.Size(75, 20)
        Me.UsersEarlyWarningDaysBox.TabIndex = 91
        '
        'CheckBoxEW1
        '
        Me.CheckBoxEW1.AutoEllipsis = True
        Me.CheckBoxEW1.Location = New System.Drawing.Point(11, 39)
        Me.CheckBoxEW1.Name = "CheckBoxEW1"
        Me.CheckBoxEW1.Size = New System.Drawing.Size(162, 17)
        Me.CheckBoxEW1.TabIndex = 93
        Me.CheckBoxEW1.Text = "Use global threshold"
        Me.CheckBoxEW1.UseVisualStyleBackColor = True
        '
        'DaysLabel3
        '
        Me.DaysLabel3.AutoEllipsis = True
        Me.DaysLabel3.Enabled = False
        Me.DaysLabel3.Location = New System.Drawing.Point(246, 40)
        Me.DaysLabel3.Name = "DaysLabel3"
        Me.DaysLabel3.Size = New System.Drawing.Size(74, 13)
        Me.DaysLabel3.TabIndex = 92
        Me.DaysLabel3.Text = "Days"
        '
        'CyclesLabel
        '
        Me.CyclesLabel.AllowDrop = True
        Me.CyclesLabel.AutoEllipsis = True
        Me.CyclesLabel.Enabled = False
        Me.CyclesLabel.Location = New System.Drawing.Point(245, 19)
        Me.CyclesLabel.Name = "CyclesLabel"
        Me.CyclesLabel.Size = New System.Drawing.Size(75, 13)
        Me.CyclesLabel.TabIndex = 5
        Me.CyclesLabel.Text = "Cycles"
        '
        'CheckBoxEW0
        '
        Me.CheckBoxEW0.AutoEllipsis = True
        Me.CheckBoxEW0.Location = New System.Drawing.Point(11, 19)
        Me.CheckBoxEW0.Name = "CheckBoxEW0"
        Me.CheckBoxEW0.Size = New System.Drawing.Size(162, 17)
        Me.CheckBoxEW0.TabIndex = 90
        Me.CheckBoxEW0.Text = "Use global threshold"
        Me.CheckBoxEW0.UseVisualStyleBackColor = True
        '
        'ShowBlankADMsCheckBox
        '
        Me.ShowBlankADMsCheckBox.AutoEllipsis = True
        Me.ShowBlankADMsCheckBox.Location = New System.Drawing.Point(7, 478)
        Me.ShowBlankADMsCheckBox.Name = "ShowBlankADMsCheckBox"
        Me.ShowBlankADMsCheckBox.Size = New System.Drawing.Size(268, 17)
        Me.ShowBlankADMsCheckBox.TabIndex = 114
        Me.ShowBlankADMsCheckBox.Text = "Include blank ADMs"
        Me.ShowBlankADMsCheckBox.UseVisualStyleBackColor = True
        '
        'CheckCyclesRem
        '
        Me.CheckCyclesRem.AutoEllipsis = True
        Me.CheckCyclesRem.Location = New System.Drawing.Point(7, 217)
        Me.CheckCyclesRem.Name = "CheckCyclesRem"
        Me.CheckCyclesRem.Size = New System.Drawing.Size(156, 17)
        Me.CheckCyclesRem.TabIndex = 97
        Me.CheckCyclesRem.Text = "Number of cycles remaining"
        Me.CheckCyclesRem.UseVisualStyleBackColor = True
        '
        'GroupBoxCR
        '
        Me.GroupBoxCR.Controls.Add(Me.CheckBoxCyclesTillRequalification)
        Me.GroupBoxCR.Controls.Add(Me.CheckBoxCyclesTillInspection)
        Me.GroupBoxCR.Controls.Add(Me.CheckBoxCyclesTillReplacement)
        Me.GroupBoxCR.Controls.Add(Me.GroupBox3)
        Me.GroupBoxCR.Location = New System.Drawing.Point(7, 236)
        Me.GroupBoxCR.Name = "GroupBoxCR"
        Me.GroupBoxCR.Size = New System.Drawing.Size(202, 111)
        Me.GroupBoxCR.TabIndex = 108
        Me.GroupBoxCR.TabStop = False
        Me.GroupBoxCR.Text = "Until"
        '
        'CheckBoxCyclesTillRequalification
        '
        Me.CheckBoxCyclesTillRequalification.AutoEllipsis = True
        Me.CheckBoxCyclesTillRequalification.Location = New System.Drawing.Point(11, 50)
        Me.CheckBoxCyclesTillRequalification.Name = "CheckBoxCyclesTillRequalification"
        Me.CheckBoxCyclesTillRequalification.Size = New System.Drawing.Size(184, 17)
        Me.CheckBoxCyclesTillRequalification.TabIndex = 106
        Me.CheckBoxCyclesTillRequalification.Text = "Requalification"
        Me.CheckBoxCyclesTillRequalification.UseVisualStyleBackColor = True
        '
        'CheckBoxCyclesTillInspection
        '
        Me.CheckBoxCyclesTillInspection.AutoEllipsis = True
        Me.CheckBoxCyclesTillInspection.Location = New System.Drawing.Point(11, 18)
        Me.CheckBoxCyclesTillInspection.Name = "CheckBoxCyclesTillInspection"
        Me.CheckBoxCyclesTillInspection.Size = New System.Drawing.Size(96, 17)
        Me.CheckBoxCyclesTillInspection.TabIndex = 103
        Me.CheckBoxCyclesTillInspection.Text = "Inspection"
        Me.CheckBoxCyclesTillInspection.UseVisualStyleBackColor = True
        '
        'CheckBoxCyclesTillReplacement
        '
        Me.CheckBoxCyclesTillReplacement.AutoEllipsis = True
        Me.CheckBoxCyclesTillReplacement.Location = New System.Drawing.Point(11, 34)
        Me.CheckBoxCyclesTillReplacement.Name = "CheckBoxCyclesTillReplacement"
        Me.CheckBoxCyclesTillReplacement.Size = New System.Drawing.Size(184, 17)
        Me.CheckBoxCyclesTillReplacement.TabIndex = 104
        Me.CheckBoxCyclesTillReplacement.Text = "Replacement"
        Me.CheckBoxCyclesTillReplacement.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ShowSubCyclesCheckBox2)
        Me.GroupBox3.Controls.Add(Me.ShowSubCyclesCheckBox)
        Me.GroupBox3.Location = New System.Drawing.Point(27, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(169, 88)
        Me.GroupBox3.TabIndex = 94
        Me.GroupBox3.TabStop = False
        '
        'ShowSubCyclesCheckBox2
        '
        Me.ShowSubCyclesCheckBox2.AutoEllipsis = True
        Me.ShowSubCyclesCheckBox2.Location = New System.Drawing.Point(25, 72)
        Me.ShowSubCyclesCheckBox2.Name = "ShowSubCyclesCheckBox2"
        Me.ShowSubCyclesCheckBox2.Size = New System.Drawing.Size(143, 13)
        Me.ShowSubCyclesCheckBox2.TabIndex = 116
        Me.ShowSubCyclesCheckBox2.Text = "items individually"
        '
        'ShowSubCyclesCheckBox
        '
        Me.ShowSubCyclesCheckBox.AutoEllipsis = True
        Me.ShowSubCyclesCheckBox.Location = New System.Drawing.Point(7, 57)
        Me.ShowSubCyclesCheckBox.Name = "ShowSubCyclesCheckBox"
        Me.ShowSubCyclesCheckBox.Size = New System.Drawing.Size(161, 17)
        Me.ShowSubCyclesCheckBox.TabIndex = 116
        Me.ShowSubCyclesCheckBox.Text = "Display checked"
        Me.ShowSubCyclesCheckBox.UseVisualStyleBackColor = True
        '
        'HighlightDataOlderThanGroupBox
        '
        Me.HighlightDataOlderThanGroupBox.Controls.Add(Me.DaysLabel4)
        Me.HighlightDataOlderThanGroupBox.Controls.Add(Me.HighlightDaysBox)
        Me.HighlightDataOlderThanGroupBox.Location = New System.Drawing.Point(215, 18)
        Me.HighlightDataOlderThanGroupBox.Name = "HighlightDataOlderThanGroupBox"
        Me.HighlightDataOlderThanGroupBox.Size = New System.Drawing.Size(196, 52)
        Me.HighlightDataOlderThanGroupBox.TabIndex = 113
        Me.HighlightDataOlderThanGroupBox.TabStop = False
        Me.HighlightDataOlderThanGroupBox.Text = "Highlight data older than"
        '
        'DaysLabel4
        '
        Me.DaysLabel4.AutoEllipsis = True
        Me.DaysLabel4.Location = New System.Drawing.Point(127, 27)
        Me.DaysLabel4.Name = "DaysLabel4"
        Me.DaysLabel4.Size = New System.Drawing.Size(63, 13)
        Me.DaysLabel4.TabIndex = 3
        Me.DaysLabel4.Text = "Days"
        '
        'HighlightDaysBox
        '
        Me.HighlightDaysBox.Location = New System.Drawing.Point(45, 23)
        Me.HighlightDaysBox.MaxLength = 5
        Me.HighlightDaysBox.Name = "HighlightDaysBox"
        Me.HighlightDaysBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.HighlightDaysBox.Size = New System.Drawing.Size(74, 20)
        Me.HighlightDaysBox.TabIndex = 1
        '
        'CheckEarlyWarning
        '
        Me.CheckEarlyWarning.AutoEllipsis = True
        Me.CheckEarlyWarning.Location = New System.Drawing.Point(7, 389)
        Me.CheckEarlyWarning.Name = "CheckEarlyWarning"
        Me.CheckEarlyWarning.Size = New System.Drawing.Size(372, 17)
        Me.CheckEarlyWarning.TabIndex = 98
        Me.CheckEarlyWarning.Text = "Early Warning"
        Me.CheckEarlyWarning.UseVisualStyleBackColor = True
        '
        'Update_Btn
        '
        Me.Update_Btn.Location = New System.Drawing.Point(300, 483)
        Me.Update_Btn.Name = "Update_Btn"
        Me.Update_Btn.Size = New System.Drawing.Size(91, 23)
        Me.Update_Btn.TabIndex = 1
        Me.Update_Btn.Text = "Update"
        Me.Update_Btn.UseVisualStyleBackColor = True
        '
        'CheckAppID
        '
        Me.CheckAppID.AutoEllipsis = True
        Me.CheckAppID.Checked = True
        Me.CheckAppID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckAppID.Enabled = False
        Me.CheckAppID.Location = New System.Drawing.Point(7, 18)
        Me.CheckAppID.Name = "CheckAppID"
        Me.CheckAppID.Size = New System.Drawing.Size(188, 17)
        Me.CheckAppID.TabIndex = 94
        Me.CheckAppID.Text = "Applicator Name"
        Me.CheckAppID.UseVisualStyleBackColor = True
        '
        'CheckCompID
        '
        Me.CheckCompID.AutoEllipsis = True
        Me.CheckCompID.Enabled = False
        Me.CheckCompID.Location = New System.Drawing.Point(7, 41)
        Me.CheckCompID.Name = "CheckCompID"
        Me.CheckCompID.Size = New System.Drawing.Size(188, 17)
        Me.CheckCompID.TabIndex = 95
        Me.CheckCompID.Text = "Component Name"
        Me.CheckCompID.UseVisualStyleBackColor = True
        '
        'GroupBoxDR
        '
        Me.GroupBoxDR.Controls.Add(Me.CheckBoxCycleLimitedRequ)
        Me.GroupBoxDR.Controls.Add(Me.CheckBoxTimeLimitedRequ)
        Me.GroupBoxDR.Controls.Add(Me.CheckBoxDaysTillReplacement)
        Me.GroupBoxDR.Controls.Add(Me.CheckBoxDaysTillInspection)
        Me.GroupBoxDR.Controls.Add(Me.GroupBox2)
        Me.GroupBoxDR.Location = New System.Drawing.Point(7, 81)
        Me.GroupBoxDR.Name = "GroupBoxDR"
        Me.GroupBoxDR.Size = New System.Drawing.Size(202, 126)
        Me.GroupBoxDR.TabIndex = 17
        Me.GroupBoxDR.TabStop = False
        Me.GroupBoxDR.Text = "Until"
        '
        'CheckBoxCycleLimitedRequ
        '
        Me.CheckBoxCycleLimitedRequ.AutoEllipsis = True
        Me.CheckBoxCycleLimitedRequ.Location = New System.Drawing.Point(11, 49)
        Me.CheckBoxCycleLimitedRequ.Name = "CheckBoxCycleLimitedRequ"
        Me.CheckBoxCycleLimitedRequ.Size = New System.Drawing.Size(179, 17)
        Me.CheckBoxCycleLimitedRequ.TabIndex = 3
        Me.CheckBoxCycleLimitedRequ.Text = "Cycle Limited Requalification"
        Me.CheckBoxCycleLimitedRequ.UseVisualStyleBackColor = True
        '
        'CheckBoxTimeLimitedRequ
        '
        Me.CheckBoxTimeLimitedRequ.AutoEllipsis = True
        Me.CheckBoxTimeLimitedRequ.Location = New System.Drawing.Point(11, 65)
        Me.CheckBoxTimeLimitedRequ.Name = "CheckBoxTimeLimitedRequ"
        Me.CheckBoxTimeLimitedRequ.Size = New System.Drawing.Size(184, 17)
        Me.CheckBoxTimeLimitedRequ.TabIndex = 2
        Me.CheckBoxTimeLimitedRequ.Text = "Time Limited Requalification"
        Me.CheckBoxTimeLimitedRequ.UseVisualStyleBackColor = True
        '
        'CheckBoxDaysTillReplacement
        '
        Me.CheckBoxDaysTillReplacement.AutoEllipsis = True
        Me.CheckBoxDaysTillReplacement.Location = New System.Drawing.Point(11, 33)
        Me.CheckBoxDaysTillReplacement.Name = "CheckBoxDaysTillReplacement"
        Me.CheckBoxDaysTillReplacement.Size = New System.Drawing.Size(184, 17)
        Me.CheckBoxDaysTillReplacement.TabIndex = 1
        Me.CheckBoxDaysTillReplacement.Text = "Replacement"
        Me.CheckBoxDaysTillReplacement.UseVisualStyleBackColor = True
        '
        'CheckBoxDaysTillInspection
        '
        Me.CheckBoxDaysTillInspection.AutoEllipsis = True
        Me.CheckBoxDaysTillInspection.Location = New System.Drawing.Point(11, 17)
        Me.CheckBoxDaysTillInspection.Name = "CheckBoxDaysTillInspection"
        Me.CheckBoxDaysTillInspection.Size = New System.Drawing.Size(96, 17)
        Me.CheckBoxDaysTillInspection.TabIndex = 0
        Me.CheckBoxDaysTillInspection.Text = "Inspection"
        Me.CheckBoxDaysTillInspection.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ShowSubDaysCheckBox2)
        Me.GroupBox2.Controls.Add(Me.ShowSubDaysCheckBox)
        Me.GroupBox2.Location = New System.Drawing.Point(32, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(164, 103)
        Me.GroupBox2.TabIndex = 117
        Me.GroupBox2.TabStop = False
        '
        'ShowSubDaysCheckBox2
        '
        Me.ShowSubDaysCheckBox2.AutoEllipsis = True
        Me.ShowSubDaysCheckBox2.Location = New System.Drawing.Point(25, 87)
        Me.ShowSubDaysCheckBox2.Name = "ShowSubDaysCheckBox2"
        Me.ShowSubDaysCheckBox2.Size = New System.Drawing.Size(138, 13)
        Me.ShowSubDaysCheckBox2.TabIndex = 115
        Me.ShowSubDaysCheckBox2.Text = "items individually"
        '
        'ShowSubDaysCheckBox
        '
        Me.ShowSubDaysCheckBox.AutoEllipsis = True
        Me.ShowSubDaysCheckBox.Enabled = False
        Me.ShowSubDaysCheckBox.Location = New System.Drawing.Point(8, 70)
        Me.ShowSubDaysCheckBox.Name = "ShowSubDaysCheckBox"
        Me.ShowSubDaysCheckBox.Size = New System.Drawing.Size(155, 17)
        Me.ShowSubDaysCheckBox.TabIndex = 115
        Me.ShowSubDaysCheckBox.Text = "Display checked"
        Me.ShowSubDaysCheckBox.UseVisualStyleBackColor = True
        '
        'CheckLocation
        '
        Me.CheckLocation.AutoEllipsis = True
        Me.CheckLocation.Location = New System.Drawing.Point(7, 353)
        Me.CheckLocation.Name = "CheckLocation"
        Me.CheckLocation.Size = New System.Drawing.Size(378, 17)
        Me.CheckLocation.TabIndex = 99
        Me.CheckLocation.Text = "Location"
        Me.CheckLocation.UseVisualStyleBackColor = True
        '
        'CheckDaysRem
        '
        Me.CheckDaysRem.AutoEllipsis = True
        Me.CheckDaysRem.Location = New System.Drawing.Point(7, 64)
        Me.CheckDaysRem.Name = "CheckDaysRem"
        Me.CheckDaysRem.Size = New System.Drawing.Size(188, 17)
        Me.CheckDaysRem.TabIndex = 96
        Me.CheckDaysRem.Text = "Number of days remaining"
        Me.CheckDaysRem.UseVisualStyleBackColor = True
        '
        'MultiRadioUsageGB
        '
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioWeightedMovAve)
        Me.MultiRadioUsageGB.Controls.Add(Me.IgnoreDataOlderThanGroupBox)
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioHarmonic_mean)
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioCutOffCycles)
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioMean)
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioExpMovAve)
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioMin)
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioMax)
        Me.MultiRadioUsageGB.Controls.Add(Me.RadioMedian)
        Me.MultiRadioUsageGB.Controls.Add(Me.GroupBox4)
        Me.MultiRadioUsageGB.Location = New System.Drawing.Point(215, 78)
        Me.MultiRadioUsageGB.Name = "MultiRadioUsageGB"
        Me.MultiRadioUsageGB.Size = New System.Drawing.Size(199, 269)
        Me.MultiRadioUsageGB.TabIndex = 107
        Me.MultiRadioUsageGB.TabStop = False
        Me.MultiRadioUsageGB.Text = "Rate calculation:"
        '
        'RadioWeightedMovAve
        '
        Me.RadioWeightedMovAve.AutoEllipsis = True
        Me.RadioWeightedMovAve.Location = New System.Drawing.Point(10, 96)
        Me.RadioWeightedMovAve.Name = "RadioWeightedMovAve"
        Me.RadioWeightedMovAve.Size = New System.Drawing.Size(180, 17)
        Me.RadioWeightedMovAve.TabIndex = 111
        Me.RadioWeightedMovAve.Text = "Weighted moving average"
        Me.RadioWeightedMovAve.UseVisualStyleBackColor = True
        '
        'IgnoreDataOlderThanGroupBox
        '
        Me.IgnoreDataOlderThanGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.IgnoreDataOlderThanGroupBox.Controls.Add(Me.CheckBoxTillFirstMIDChanged)
        Me.IgnoreDataOlderThanGroupBox.Controls.Add(Me.DaysLabel5)
        Me.IgnoreDataOlderThanGroupBox.Controls.Add(Me.CutOffDaysBox)
        Me.IgnoreDataOlderThanGroupBox.Location = New System.Drawing.Point(6, 200)
        Me.IgnoreDataOlderThanGroupBox.Name = "IgnoreDataOlderThanGroupBox"
        Me.IgnoreDataOlderThanGroupBox.Size = New System.Drawing.Size(189, 64)
        Me.IgnoreDataOlderThanGroupBox.TabIndex = 110
        Me.IgnoreDataOlderThanGroupBox.TabStop = False
        Me.IgnoreDataOlderThanGroupBox.Text = "Ignore data older than"
        '
        'CheckBoxTillFirstMIDChanged
        '
        Me.CheckBoxTillFirstMIDChanged.AutoEllipsis = True
        Me.CheckBoxTillFirstMIDChanged.Location = New System.Drawing.Point(6, 43)
        Me.CheckBoxTillFirstMIDChanged.Name = "CheckBoxTillFirstMIDChanged"
        Me.CheckBoxTillFirstMIDChanged.Size = New System.Drawing.Size(178, 17)
        Me.CheckBoxTillFirstMIDChanged.TabIndex = 98
        Me.CheckBoxTillFirstMIDChanged.Text = "Last Master ID change"
        Me.CheckBoxTillFirstMIDChanged.UseVisualStyleBackColor = True
        '
        'DaysLabel5
        '
        Me.DaysLabel5.AutoEllipsis = True
        Me.DaysLabel5.Location = New System.Drawing.Point(121, 27)
        Me.DaysLabel5.Name = "DaysLabel5"
        Me.DaysLabel5.Size = New System.Drawing.Size(63, 13)
        Me.DaysLabel5.TabIndex = 2
        Me.DaysLabel5.Text = "Days"
        '
        'CutOffDaysBox
        '
        Me.CutOffDaysBox.Location = New System.Drawing.Point(38, 19)
        Me.CutOffDaysBox.MaxLength = 4
        Me.CutOffDaysBox.Name = "CutOffDaysBox"
        Me.CutOffDaysBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CutOffDaysBox.Size = New System.Drawing.Size(75, 20)
        Me.CutOffDaysBox.TabIndex = 1
        '
        'RadioHarmonic_mean
        '
        Me.RadioHarmonic_mean.AutoEllipsis = True
        Me.RadioHarmonic_mean.Location = New System.Drawing.Point(10, 36)
        Me.RadioHarmonic_mean.Name = "RadioHarmonic_mean"
        Me.RadioHarmonic_mean.Size = New System.Drawing.Size(180, 17)
        Me.RadioHarmonic_mean.TabIndex = 16
        Me.RadioHarmonic_mean.Text = "Harmonic mean"
        Me.RadioHarmonic_mean.UseVisualStyleBackColor = True
        '
        'RadioCutOffCycles
        '
        Me.RadioCutOffCycles.Controls.Add(Me.CyclesLabel2)
        Me.RadioCutOffCycles.Controls.Add(Me.CutOffCyclesBox)
        Me.RadioCutOffCycles.Location = New System.Drawing.Point(6, 155)
        Me.RadioCutOffCycles.Name = "RadioCutOffCycles"
        Me.RadioCutOffCycles.Size = New System.Drawing.Size(190, 42)
        Me.RadioCutOffCycles.TabIndex = 109
        Me.RadioCutOffCycles.TabStop = False
        Me.RadioCutOffCycles.Text = "Ignore uses below"
        '
        'CyclesLabel2
        '
        Me.CyclesLabel2.AutoEllipsis = True
        Me.CyclesLabel2.Location = New System.Drawing.Point(120, 20)
        Me.CyclesLabel2.Name = "CyclesLabel2"
        Me.CyclesLabel2.Size = New System.Drawing.Size(64, 13)
        Me.CyclesLabel2.TabIndex = 2
        Me.CyclesLabel2.Text = "Cycles"
        '
        'CutOffCyclesBox
        '
        Me.CutOffCyclesBox.Location = New System.Drawing.Point(38, 16)
        Me.CutOffCyclesBox.MaxLength = 5
        Me.CutOffCyclesBox.Name = "CutOffCyclesBox"
        Me.CutOffCyclesBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CutOffCyclesBox.Size = New System.Drawing.Size(75, 20)
        Me.CutOffCyclesBox.TabIndex = 1
        '
        'RadioMean
        '
        Me.RadioMean.AutoEllipsis = True
        Me.RadioMean.Checked = True
        Me.RadioMean.Location = New System.Drawing.Point(10, 21)
        Me.RadioMean.Name = "RadioMean"
        Me.RadioMean.Size = New System.Drawing.Size(180, 17)
        Me.RadioMean.TabIndex = 9
        Me.RadioMean.TabStop = True
        Me.RadioMean.Text = "Arithmetic mean "
        Me.RadioMean.UseVisualStyleBackColor = True
        '
        'RadioExpMovAve
        '
        Me.RadioExpMovAve.AutoEllipsis = True
        Me.RadioExpMovAve.Location = New System.Drawing.Point(10, 111)
        Me.RadioExpMovAve.Name = "RadioExpMovAve"
        Me.RadioExpMovAve.Size = New System.Drawing.Size(180, 17)
        Me.RadioExpMovAve.TabIndex = 15
        Me.RadioExpMovAve.Text = "Exponential moving average"
        Me.RadioExpMovAve.UseVisualStyleBackColor = True
        '
        'RadioMin
        '
        Me.RadioMin.AutoEllipsis = True
        Me.RadioMin.Location = New System.Drawing.Point(10, 81)
        Me.RadioMin.Name = "RadioMin"
        Me.RadioMin.Size = New System.Drawing.Size(180, 17)
        Me.RadioMin.TabIndex = 12
        Me.RadioMin.Text = "Minimum"
        Me.RadioMin.UseVisualStyleBackColor = True
        '
        'RadioMax
        '
        Me.RadioMax.AutoEllipsis = True
        Me.RadioMax.Location = New System.Drawing.Point(10, 66)
        Me.RadioMax.Name = "RadioMax"
        Me.RadioMax.Size = New System.Drawing.Size(180, 17)
        Me.RadioMax.TabIndex = 11
        Me.RadioMax.Text = "Maximum"
        Me.RadioMax.UseVisualStyleBackColor = True
        '
        'RadioMedian
        '
        Me.RadioMedian.AutoEllipsis = True
        Me.RadioMedian.Location = New System.Drawing.Point(10, 51)
        Me.RadioMedian.Name = "RadioMedian"
        Me.RadioMedian.Size = New System.Drawing.Size(180, 17)
        Me.RadioMedian.TabIndex = 10
        Me.RadioMedian.Text = "Median"
        Me.RadioMedian.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ShowSubRatesCheckBox)
        Me.GroupBox4.Location = New System.Drawing.Point(29, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(167, 142)
        Me.GroupBox4.TabIndex = 112
        Me.GroupBox4.TabStop = False
        '
        'ShowSubRatesCheckBox
        '
        Me.ShowSubRatesCheckBox.AutoEllipsis = True
        Me.ShowSubRatesCheckBox.Enabled = False
        Me.ShowSubRatesCheckBox.Location = New System.Drawing.Point(6, 121)
        Me.ShowSubRatesCheckBox.Name = "ShowSubRatesCheckBox"
        Me.ShowSubRatesCheckBox.Size = New System.Drawing.Size(155, 17)
        Me.ShowSubRatesCheckBox.TabIndex = 112
        Me.ShowSubRatesCheckBox.Text = "Display all individually"
        Me.ShowSubRatesCheckBox.UseVisualStyleBackColor = True
        '
        'CheckRecordDate
        '
        Me.CheckRecordDate.AutoEllipsis = True
        Me.CheckRecordDate.Location = New System.Drawing.Point(7, 371)
        Me.CheckRecordDate.Name = "CheckRecordDate"
        Me.CheckRecordDate.Size = New System.Drawing.Size(378, 17)
        Me.CheckRecordDate.TabIndex = 100
        Me.CheckRecordDate.Text = "Record Date"
        Me.CheckRecordDate.UseVisualStyleBackColor = True
        '
        'PriorityReportSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 529)
        Me.Controls.Add(Me.ShowGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PriorityReportSettings"
        Me.Text = "Applicator Level Report Settings"
        Me.TopMost = True
        Me.ShowGroupBox.ResumeLayout(False)
        Me.ShowGroupBox.PerformLayout()
        Me.GroupBoxEW.ResumeLayout(False)
        Me.GroupBoxEW.PerformLayout()
        Me.GroupBoxCR.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.HighlightDataOlderThanGroupBox.ResumeLayout(False)
        Me.HighlightDataOlderThanGroupBox.PerformLayout()
        Me.GroupBoxDR.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.MultiRadioUsageGB.ResumeLayout(False)
        Me.IgnoreDataOlderThanGroupBox.ResumeLayout(False)
        Me.IgnoreDataOlderThanGroupBox.PerformLayout()
        Me.RadioCutOffCycles.ResumeLayout(False)
        Me.RadioCutOffCycles.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpProvider2 As System.Windows.Forms.HelpProvider
    Friend WithEvents ShowGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxEW As System.Windows.Forms.GroupBox
    Friend WithEvents UsersEarlyWarningCyclesBox As System.Windows.Forms.TextBox
    Friend WithEvents UsersEarlyWarningDaysBox As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxEW1 As System.Windows.Forms.CheckBox
    Friend WithEvents DaysLabel3 As System.Windows.Forms.Label
    Friend WithEvents CyclesLabel As System.Windows.Forms.Label
    Friend WithEvents CheckBoxEW0 As System.Windows.Forms.CheckBox
    Friend WithEvents ShowBlankADMsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCyclesRem As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxCR As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxCyclesTillRequalification As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCyclesTillInspection As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCyclesTillReplacement As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ShowSubCyclesCheckBox2 As System.Windows.Forms.Label
    Friend WithEvents ShowSubCyclesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HighlightDataOlderThanGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DaysLabel4 As System.Windows.Forms.Label
    Friend WithEvents HighlightDaysBox As System.Windows.Forms.TextBox
    Friend WithEvents CheckEarlyWarning As System.Windows.Forms.CheckBox
    Friend WithEvents Update_Btn As System.Windows.Forms.Button
    Friend WithEvents CheckAppID As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCompID As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxDR As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxCycleLimitedRequ As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTimeLimitedRequ As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDaysTillReplacement As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDaysTillInspection As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ShowSubDaysCheckBox2 As System.Windows.Forms.Label
    Friend WithEvents ShowSubDaysCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLocation As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDaysRem As System.Windows.Forms.CheckBox
    Friend WithEvents MultiRadioUsageGB As System.Windows.Forms.GroupBox
    Friend WithEvents RadioWeightedMovAve As System.Windows.Forms.RadioButton
    Friend WithEvents IgnoreDataOlderThanGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxTillFirstMIDChanged As System.Windows.Forms.CheckBox
    Friend WithEvents DaysLabel5 As System.Windows.Forms.Label
    Friend WithEvents CutOffDaysBox As System.Windows.Forms.TextBox
    Friend WithEvents RadioHarmonic_mean As System.Windows.Forms.RadioButton
    Friend WithEvents RadioCutOffCycles As System.Windows.Forms.GroupBox
    Friend WithEvents CyclesLabel2 As System.Windows.Forms.Label
    Friend WithEvents CutOffCyclesBox As System.Windows.Forms.TextBox
    Friend WithEvents RadioMean As System.Windows.Forms.RadioButton
    Friend WithEvents RadioExpMovAve As System.Windows.Forms.RadioButton
    Friend WithEvents RadioMin As System.Windows.Forms.RadioButton
    Friend WithEvents RadioMax As System.Windows.Forms.RadioButton
    Friend WithEvents RadioMedian As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ShowSubRatesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRecordDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupComponentsCheckBox As System.Windows.Forms.CheckBox
End Class
