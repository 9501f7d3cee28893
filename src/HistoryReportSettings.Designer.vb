<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoryReportSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoryReportSettings))
        Me.HelpProvider3 = New System.Windows.Forms.HelpProvider
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ShowGroupBox = New System.Windows.Forms.GroupBox
        Me.HDBVCheckBox = New System.Windows.Forms.CheckBox
        Me.HDBPCheckBox = New System.Windows.Forms.CheckBox
        Me.HCNCheckBox = New System.Windows.Forms.CheckBox
        Me.HRCheckBox = New System.Windows.Forms.CheckBox
        Me.HCHTCheckBox = New System.Windows.Forms.CheckBox
        Me.HCHFCheckBox = New System.Windows.Forms.CheckBox
        Me.HFCheckBox = New System.Windows.Forms.CheckBox
        Me.HCIDCheckBox = New System.Windows.Forms.CheckBox
        Me.HONCheckBox = New System.Windows.Forms.CheckBox
        Me.HSIDCheckBox = New System.Windows.Forms.CheckBox
        Me.HMIDCheckBox = New System.Windows.Forms.CheckBox
        Me.HCRCheckBox = New System.Windows.Forms.CheckBox
        Me.HCCheckBox = New System.Windows.Forms.CheckBox
        Me.HRDCheckBox = New System.Windows.Forms.CheckBox
        Me.GenerateReportButton = New System.Windows.Forms.Button
        Me.IncludeGroupBox = New System.Windows.Forms.GroupBox
        Me.OtherEventsCheckBox = New System.Windows.Forms.CheckBox
        Me.ConfigurationEventsCheckBox = New System.Windows.Forms.CheckBox
        Me.ServicingEventsCheckBox = New System.Windows.Forms.CheckBox
        Me.HighlightDataOlderThanGroupBox = New System.Windows.Forms.GroupBox
        Me.DaysLabel2 = New System.Windows.Forms.Label
        Me.HighlightDataOlderThanTextBox = New System.Windows.Forms.TextBox
        Me.IgnoreDataOlderThanGroupBox = New System.Windows.Forms.GroupBox
        Me.DaysLabel = New System.Windows.Forms.Label
        Me.IgnoreDataOlderThanTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.ShowGroupBox.SuspendLayout()
        Me.IncludeGroupBox.SuspendLayout()
        Me.HighlightDataOlderThanGroupBox.SuspendLayout()
        Me.IgnoreDataOlderThanGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'HelpProvider3
        '
        Me.HelpProvider3.HelpNamespace = "C:\Work\FactoryToolingView\FTO Help\FTO_Help.chm"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ShowGroupBox)
        Me.GroupBox1.Controls.Add(Me.GenerateReportButton)
        Me.GroupBox1.Controls.Add(Me.IncludeGroupBox)
        Me.GroupBox1.Controls.Add(Me.HighlightDataOlderThanGroupBox)
        Me.GroupBox1.Controls.Add(Me.IgnoreDataOlderThanGroupBox)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 248)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        '
        'ShowGroupBox
        '
        Me.ShowGroupBox.Controls.Add(Me.HDBVCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HDBPCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HCNCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HRCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HCHTCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HCHFCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HFCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HCIDCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HONCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HSIDCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HMIDCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HCRCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HCCheckBox)
        Me.ShowGroupBox.Controls.Add(Me.HRDCheckBox)
        Me.ShowGroupBox.Location = New System.Drawing.Point(5, 8)
        Me.ShowGroupBox.Name = "ShowGroupBox"
        Me.ShowGroupBox.Size = New System.Drawing.Size(153, 234)
        Me.ShowGroupBox.TabIndex = 0
        Me.ShowGroupBox.TabStop = False
        Me.ShowGroupBox.Text = "Show"
        '
        'HDBVCheckBox
        '
        Me.HDBVCheckBox.AutoEllipsis = True
        Me.HDBVCheckBox.Location = New System.Drawing.Point(5, 212)
        Me.HDBVCheckBox.Name = "HDBVCheckBox"
        Me.HDBVCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HDBVCheckBox.TabIndex = 24
        Me.HDBVCheckBox.Text = "DB Version"
        Me.HDBVCheckBox.UseVisualStyleBackColor = True
        '
        'HDBPCheckBox
        '
        Me.HDBPCheckBox.AutoEllipsis = True
        Me.HDBPCheckBox.Location = New System.Drawing.Point(5, 197)
        Me.HDBPCheckBox.Name = "HDBPCheckBox"
        Me.HDBPCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HDBPCheckBox.TabIndex = 23
        Me.HDBPCheckBox.Text = "DB Path"
        Me.HDBPCheckBox.UseVisualStyleBackColor = True
        '
        'HCNCheckBox
        '
        Me.HCNCheckBox.AutoEllipsis = True
        Me.HCNCheckBox.Location = New System.Drawing.Point(5, 182)
        Me.HCNCheckBox.Name = "HCNCheckBox"
        Me.HCNCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HCNCheckBox.TabIndex = 22
        Me.HCNCheckBox.Text = "Cell Name"
        Me.HCNCheckBox.UseVisualStyleBackColor = True
        '
        'HRCheckBox
        '
        Me.HRCheckBox.AutoEllipsis = True
        Me.HRCheckBox.Location = New System.Drawing.Point(5, 167)
        Me.HRCheckBox.Name = "HRCheckBox"
        Me.HRCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HRCheckBox.TabIndex = 21
        Me.HRCheckBox.Text = "Reason"
        Me.HRCheckBox.UseVisualStyleBackColor = True
        '
        'HCHTCheckBox
        '
        Me.HCHTCheckBox.AutoEllipsis = True
        Me.HCHTCheckBox.Location = New System.Drawing.Point(5, 152)
        Me.HCHTCheckBox.Name = "HCHTCheckBox"
        Me.HCHTCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HCHTCheckBox.TabIndex = 20
        Me.HCHTCheckBox.Text = "Changed to"
        Me.HCHTCheckBox.UseVisualStyleBackColor = True
        '
        'HCHFCheckBox
        '
        Me.HCHFCheckBox.AutoEllipsis = True
        Me.HCHFCheckBox.Location = New System.Drawing.Point(5, 137)
        Me.HCHFCheckBox.Name = "HCHFCheckBox"
        Me.HCHFCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HCHFCheckBox.TabIndex = 19
        Me.HCHFCheckBox.Text = "Changed from"
        Me.HCHFCheckBox.UseVisualStyleBackColor = True
        '
        'HFCheckBox
        '
        Me.HFCheckBox.AutoEllipsis = True
        Me.HFCheckBox.Location = New System.Drawing.Point(5, 122)
        Me.HFCheckBox.Name = "HFCheckBox"
        Me.HFCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HFCheckBox.TabIndex = 18
        Me.HFCheckBox.Text = "Field"
        Me.HFCheckBox.UseVisualStyleBackColor = True
        '
        'HCIDCheckBox
        '
        Me.HCIDCheckBox.AutoEllipsis = True
        Me.HCIDCheckBox.Location = New System.Drawing.Point(5, 107)
        Me.HCIDCheckBox.Name = "HCIDCheckBox"
        Me.HCIDCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HCIDCheckBox.TabIndex = 17
        Me.HCIDCheckBox.Text = "Component ID"
        Me.HCIDCheckBox.UseVisualStyleBackColor = True
        '
        'HONCheckBox
        '
        Me.HONCheckBox.AutoEllipsis = True
        Me.HONCheckBox.Location = New System.Drawing.Point(5, 92)
        Me.HONCheckBox.Name = "HONCheckBox"
        Me.HONCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HONCheckBox.TabIndex = 16
        Me.HONCheckBox.Text = "Operators Name"
        Me.HONCheckBox.UseVisualStyleBackColor = True
        '
        'HSIDCheckBox
        '
        Me.HSIDCheckBox.AutoEllipsis = True
        Me.HSIDCheckBox.Location = New System.Drawing.Point(5, 77)
        Me.HSIDCheckBox.Name = "HSIDCheckBox"
        Me.HSIDCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HSIDCheckBox.TabIndex = 15
        Me.HSIDCheckBox.Text = "SID"
        Me.HSIDCheckBox.UseVisualStyleBackColor = True
        '
        'HMIDCheckBox
        '
        Me.HMIDCheckBox.AutoEllipsis = True
        Me.HMIDCheckBox.Location = New System.Drawing.Point(5, 62)
        Me.HMIDCheckBox.Name = "HMIDCheckBox"
        Me.HMIDCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HMIDCheckBox.TabIndex = 14
        Me.HMIDCheckBox.Text = "Master ID"
        Me.HMIDCheckBox.UseVisualStyleBackColor = True
        '
        'HCRCheckBox
        '
        Me.HCRCheckBox.AutoEllipsis = True
        Me.HCRCheckBox.Location = New System.Drawing.Point(5, 47)
        Me.HCRCheckBox.Name = "HCRCheckBox"
        Me.HCRCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HCRCheckBox.TabIndex = 13
        Me.HCRCheckBox.Text = "Cycle Remaining"
        Me.HCRCheckBox.UseVisualStyleBackColor = True
        '
        'HCCheckBox
        '
        Me.HCCheckBox.AutoEllipsis = True
        Me.HCCheckBox.Location = New System.Drawing.Point(5, 32)
        Me.HCCheckBox.Name = "HCCheckBox"
        Me.HCCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HCCheckBox.TabIndex = 12
        Me.HCCheckBox.Text = "Count"
        Me.HCCheckBox.UseVisualStyleBackColor = True
        '
        'HRDCheckBox
        '
        Me.HRDCheckBox.AutoEllipsis = True
        Me.HRDCheckBox.Location = New System.Drawing.Point(5, 17)
        Me.HRDCheckBox.Name = "HRDCheckBox"
        Me.HRDCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.HRDCheckBox.TabIndex = 11
        Me.HRDCheckBox.Text = "Record Date"
        Me.HRDCheckBox.UseVisualStyleBackColor = True
        '
        'GenerateReportButton
        '
        Me.GenerateReportButton.Location = New System.Drawing.Point(188, 199)
        Me.GenerateReportButton.Name = "GenerateReportButton"
        Me.GenerateReportButton.Size = New System.Drawing.Size(108, 23)
        Me.GenerateReportButton.TabIndex = 10
        Me.GenerateReportButton.Text = "Update"
        Me.GenerateReportButton.UseVisualStyleBackColor = True
        '
        'IncludeGroupBox
        '
        Me.IncludeGroupBox.Controls.Add(Me.OtherEventsCheckBox)
        Me.IncludeGroupBox.Controls.Add(Me.ConfigurationEventsCheckBox)
        Me.IncludeGroupBox.Controls.Add(Me.ServicingEventsCheckBox)
        Me.IncludeGroupBox.Location = New System.Drawing.Point(163, 8)
        Me.IncludeGroupBox.Name = "IncludeGroupBox"
        Me.IncludeGroupBox.Size = New System.Drawing.Size(162, 65)
        Me.IncludeGroupBox.TabIndex = 7
        Me.IncludeGroupBox.TabStop = False
        Me.IncludeGroupBox.Text = "Include"
        '
        'OtherEventsCheckBox
        '
        Me.OtherEventsCheckBox.AutoEllipsis = True
        Me.OtherEventsCheckBox.Checked = True
        Me.OtherEventsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtherEventsCheckBox.Location = New System.Drawing.Point(5, 46)
        Me.OtherEventsCheckBox.Name = "OtherEventsCheckBox"
        Me.OtherEventsCheckBox.Size = New System.Drawing.Size(151, 17)
        Me.OtherEventsCheckBox.TabIndex = 4
        Me.OtherEventsCheckBox.Text = "Other events"
        Me.OtherEventsCheckBox.UseVisualStyleBackColor = True
        '
        'ConfigurationEventsCheckBox
        '
        Me.ConfigurationEventsCheckBox.AutoEllipsis = True
        Me.ConfigurationEventsCheckBox.Checked = True
        Me.ConfigurationEventsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ConfigurationEventsCheckBox.Location = New System.Drawing.Point(5, 14)
        Me.ConfigurationEventsCheckBox.Name = "ConfigurationEventsCheckBox"
        Me.ConfigurationEventsCheckBox.Size = New System.Drawing.Size(151, 17)
        Me.ConfigurationEventsCheckBox.TabIndex = 2
        Me.ConfigurationEventsCheckBox.Text = "Configuration events"
        Me.ConfigurationEventsCheckBox.UseVisualStyleBackColor = True
        '
        'ServicingEventsCheckBox
        '
        Me.ServicingEventsCheckBox.AutoEllipsis = True
        Me.ServicingEventsCheckBox.Checked = True
        Me.ServicingEventsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ServicingEventsCheckBox.Location = New System.Drawing.Point(5, 30)
        Me.ServicingEventsCheckBox.Name = "ServicingEventsCheckBox"
        Me.ServicingEventsCheckBox.Size = New System.Drawing.Size(151, 17)
        Me.ServicingEventsCheckBox.TabIndex = 3
        Me.ServicingEventsCheckBox.Text = "Servicing events"
        Me.ServicingEventsCheckBox.UseVisualStyleBackColor = True
        '
        'HighlightDataOlderThanGroupBox
        '
        Me.HighlightDataOlderThanGroupBox.Controls.Add(Me.DaysLabel2)
        Me.HighlightDataOlderThanGroupBox.Controls.Add(Me.HighlightDataOlderThanTextBox)
        Me.HighlightDataOlderThanGroupBox.Location = New System.Drawing.Point(163, 131)
        Me.HighlightDataOlderThanGroupBox.Name = "HighlightDataOlderThanGroupBox"
        Me.HighlightDataOlderThanGroupBox.Size = New System.Drawing.Size(162, 39)
        Me.HighlightDataOlderThanGroupBox.TabIndex = 9
        Me.HighlightDataOlderThanGroupBox.TabStop = False
        Me.HighlightDataOlderThanGroupBox.Text = "Highlight data older than"
        '
        'DaysLabel2
        '
        Me.DaysLabel2.AutoEllipsis = True
        Me.DaysLabel2.Location = New System.Drawing.Point(95, 19)
        Me.DaysLabel2.Name = "DaysLabel2"
        Me.DaysLabel2.Size = New System.Drawing.Size(61, 13)
        Me.DaysLabel2.TabIndex = 1
        Me.DaysLabel2.Text = "Days"
        Me.DaysLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HighlightDataOlderThanTextBox
        '
        Me.HighlightDataOlderThanTextBox.Location = New System.Drawing.Point(13, 15)
        Me.HighlightDataOlderThanTextBox.Name = "HighlightDataOlderThanTextBox"
        Me.HighlightDataOlderThanTextBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.HighlightDataOlderThanTextBox.Size = New System.Drawing.Size(76, 20)
        Me.HighlightDataOlderThanTextBox.TabIndex = 0
        '
        'IgnoreDataOlderThanGroupBox
        '
        Me.IgnoreDataOlderThanGroupBox.Controls.Add(Me.DaysLabel)
        Me.IgnoreDataOlderThanGroupBox.Controls.Add(Me.IgnoreDataOlderThanTextBox)
        Me.IgnoreDataOlderThanGroupBox.Location = New System.Drawing.Point(163, 82)
        Me.IgnoreDataOlderThanGroupBox.Name = "IgnoreDataOlderThanGroupBox"
        Me.IgnoreDataOlderThanGroupBox.Size = New System.Drawing.Size(162, 40)
        Me.IgnoreDataOlderThanGroupBox.TabIndex = 8
        Me.IgnoreDataOlderThanGroupBox.TabStop = False
        Me.IgnoreDataOlderThanGroupBox.Text = "Ignore data older than"
        '
        'DaysLabel
        '
        Me.DaysLabel.AutoEllipsis = True
        Me.DaysLabel.Location = New System.Drawing.Point(95, 19)
        Me.DaysLabel.Name = "DaysLabel"
        Me.DaysLabel.Size = New System.Drawing.Size(61, 13)
        Me.DaysLabel.TabIndex = 1
        Me.DaysLabel.Text = "Days"
        Me.DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IgnoreDataOlderThanTextBox
        '
        Me.IgnoreDataOlderThanTextBox.Location = New System.Drawing.Point(13, 16)
        Me.IgnoreDataOlderThanTextBox.Name = "IgnoreDataOlderThanTextBox"
        Me.IgnoreDataOlderThanTextBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.IgnoreDataOlderThanTextBox.Size = New System.Drawing.Size(76, 20)
        Me.IgnoreDataOlderThanTextBox.TabIndex = 0
        '
        'HistoryReportSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 256)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HistoryReportSettings"
        Me.Text = "View Settings"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ShowGroupBox.ResumeLayout(False)
        Me.IncludeGroupBox.ResumeLayout(False)
        Me.HighlightDataOlderThanGroupBox.ResumeLayout(False)
        Me.HighlightDataOlderThanGroupBox.PerformLayout()
        Me.IgnoreDataOlderThanGroupBox.ResumeLayout(False)
        Me.IgnoreDataOlderThanGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpProvider3 As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ShowGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents HDBVCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HDBPCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HCNCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HRCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HCHTCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HCHFCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HFCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HCIDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HONCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HSIDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HMIDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HCRCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HCCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HRDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GenerateReportButton As System.Windows.Forms.Button
    Friend WithEvents IncludeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OtherEventsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ConfigurationEventsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ServicingEventsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HighlightDataOlderThanGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DaysLabel2 As System.Windows.Forms.Label
    Friend WithEvents HighlightDataOlderThanTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IgnoreDataOlderThanGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DaysLabel As System.Windows.Forms.Label
    Friend WithEvents IgnoreDataOlderThanTextBox As System.Windows.Forms.TextBox

End Class
