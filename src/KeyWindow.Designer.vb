<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeyWindow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KeyWindow))
        Me.HelpProvider6 = New System.Windows.Forms.HelpProvider()
        Me.UpgradeInfoLabel3 = New System.Windows.Forms.Label()
        Me.UpgradeInfoLabel2 = New System.Windows.Forms.Label()
        Me.UpgradeInfoLabel1 = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.Save_Button = New System.Windows.Forms.Button()
        Me.UnlockKeyTextBox = New System.Windows.Forms.TextBox()
        Me.RequestTextBox = New System.Windows.Forms.TextBox()
        Me.UnlockKeyLabel = New System.Windows.Forms.Label()
        Me.RequestCodeLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'HelpProvider6
        '
        Me.HelpProvider6.HelpNamespace = "C:\Work\FactoryToolingView\FTO Help\FTO_Help.chm"
        '
        'UpgradeInfoLabel3
        '
        Me.UpgradeInfoLabel3.AutoEllipsis = True
        Me.UpgradeInfoLabel3.Location = New System.Drawing.Point(16, 60)
        Me.UpgradeInfoLabel3.Name = "UpgradeInfoLabel3"
        Me.UpgradeInfoLabel3.Size = New System.Drawing.Size(604, 14)
        Me.UpgradeInfoLabel3.TabIndex = 17
        Me.UpgradeInfoLabel3.Text = "You will be given an Unlock Key to enter below."
        '
        'UpgradeInfoLabel2
        '
        Me.UpgradeInfoLabel2.AutoEllipsis = True
        Me.UpgradeInfoLabel2.Location = New System.Drawing.Point(16, 32)
        Me.UpgradeInfoLabel2.Name = "UpgradeInfoLabel2"
        Me.UpgradeInfoLabel2.Size = New System.Drawing.Size(604, 13)
        Me.UpgradeInfoLabel2.TabIndex = 16
        Me.UpgradeInfoLabel2.Text = "please quote the Request Code."
        '
        'UpgradeInfoLabel1
        '
        Me.UpgradeInfoLabel1.AutoEllipsis = True
        Me.UpgradeInfoLabel1.Location = New System.Drawing.Point(16, 18)
        Me.UpgradeInfoLabel1.Name = "UpgradeInfoLabel1"
        Me.UpgradeInfoLabel1.Size = New System.Drawing.Size(604, 13)
        Me.UpgradeInfoLabel1.TabIndex = 15
        Me.UpgradeInfoLabel1.Text = "To upgrade from ADM Lite to ADM Pro"
        '
        'ExitButton
        '
        Me.ExitButton.AutoEllipsis = True
        Me.ExitButton.Location = New System.Drawing.Point(217, 157)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(76, 23)
        Me.ExitButton.TabIndex = 14
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'Save_Button
        '
        Me.Save_Button.AutoEllipsis = True
        Me.Save_Button.Location = New System.Drawing.Point(136, 157)
        Me.Save_Button.Name = "Save_Button"
        Me.Save_Button.Size = New System.Drawing.Size(76, 23)
        Me.Save_Button.TabIndex = 13
        Me.Save_Button.Text = "Save"
        Me.Save_Button.UseVisualStyleBackColor = True
        '
        'UnlockKeyTextBox
        '
        Me.UnlockKeyTextBox.AllowDrop = True
        Me.UnlockKeyTextBox.Location = New System.Drawing.Point(119, 124)
        Me.UnlockKeyTextBox.Name = "UnlockKeyTextBox"
        Me.UnlockKeyTextBox.Size = New System.Drawing.Size(174, 20)
        Me.UnlockKeyTextBox.TabIndex = 12
        '
        'RequestTextBox
        '
        Me.RequestTextBox.Location = New System.Drawing.Point(119, 93)
        Me.RequestTextBox.Name = "RequestTextBox"
        Me.RequestTextBox.ReadOnly = True
        Me.RequestTextBox.Size = New System.Drawing.Size(74, 20)
        Me.RequestTextBox.TabIndex = 11
        '
        'UnlockKeyLabel
        '
        Me.UnlockKeyLabel.AutoEllipsis = True
        Me.UnlockKeyLabel.Location = New System.Drawing.Point(16, 127)
        Me.UnlockKeyLabel.Name = "UnlockKeyLabel"
        Me.UnlockKeyLabel.Size = New System.Drawing.Size(97, 13)
        Me.UnlockKeyLabel.TabIndex = 10
        Me.UnlockKeyLabel.Text = "Unlock key"
        Me.UnlockKeyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RequestCodeLabel
        '
        Me.RequestCodeLabel.AutoEllipsis = True
        Me.RequestCodeLabel.Location = New System.Drawing.Point(16, 97)
        Me.RequestCodeLabel.Name = "RequestCodeLabel"
        Me.RequestCodeLabel.Size = New System.Drawing.Size(97, 13)
        Me.RequestCodeLabel.TabIndex = 9
        Me.RequestCodeLabel.Text = "Request code"
        Me.RequestCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KeyWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 202)
        Me.Controls.Add(Me.UpgradeInfoLabel3)
        Me.Controls.Add(Me.UpgradeInfoLabel2)
        Me.Controls.Add(Me.UpgradeInfoLabel1)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.Save_Button)
        Me.Controls.Add(Me.UnlockKeyTextBox)
        Me.Controls.Add(Me.RequestTextBox)
        Me.Controls.Add(Me.UnlockKeyLabel)
        Me.Controls.Add(Me.RequestCodeLabel)
        Me.HelpProvider6.SetHelpKeyword(Me, "330")
        Me.HelpProvider6.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "KeyWindow"
        Me.HelpProvider6.SetShowHelp(Me, True)
        Me.Text = "FTO Upgrade"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpProvider6 As System.Windows.Forms.HelpProvider
    Friend WithEvents UpgradeInfoLabel3 As System.Windows.Forms.Label
    Friend WithEvents UpgradeInfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents UpgradeInfoLabel1 As System.Windows.Forms.Label
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents Save_Button As System.Windows.Forms.Button
    Friend WithEvents UnlockKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RequestTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UnlockKeyLabel As System.Windows.Forms.Label
    Friend WithEvents RequestCodeLabel As System.Windows.Forms.Label
End Class
