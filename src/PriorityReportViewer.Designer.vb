<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriorityReportViewer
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriorityReportViewer))
        Me.PriorityReportDataGridView = New System.Windows.Forms.DataGridView()
        Me.PriorityReportMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainReportViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EngineeringReportViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchasingReportViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShoppingListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportSaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ReportOpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ReportPrintDialog = New System.Windows.Forms.PrintDialog()
        Me.PriorityReportPrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.ReportSetupDialog = New System.Windows.Forms.PageSetupDialog()
        Me.ReportPrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.HelpProvider4 = New System.Windows.Forms.HelpProvider()
        CType(Me.PriorityReportDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PriorityReportMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'PriorityReportDataGridView
        '
        Me.PriorityReportDataGridView.AllowUserToAddRows = False
        Me.PriorityReportDataGridView.AllowUserToDeleteRows = False
        Me.PriorityReportDataGridView.AllowUserToOrderColumns = True
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriorityReportDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PriorityReportDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.PriorityReportDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PriorityReportDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PriorityReportDataGridView.Location = New System.Drawing.Point(0, 24)
        Me.PriorityReportDataGridView.Name = "PriorityReportDataGridView"
        Me.PriorityReportDataGridView.Size = New System.Drawing.Size(1171, 350)
        Me.PriorityReportDataGridView.StandardTab = True
        Me.PriorityReportDataGridView.TabIndex = 0
        '
        'PriorityReportMenuStrip
        '
        Me.PriorityReportMenuStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.PriorityReportMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HideSettingsToolStripMenuItem, Me.SwitchToToolStripMenuItem})
        Me.PriorityReportMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.PriorityReportMenuStrip.Name = "PriorityReportMenuStrip"
        Me.PriorityReportMenuStrip.Size = New System.Drawing.Size(1171, 24)
        Me.PriorityReportMenuStrip.TabIndex = 1
        Me.PriorityReportMenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HideSettingsToolStripMenuItem
        '
        Me.HideSettingsToolStripMenuItem.Name = "HideSettingsToolStripMenuItem"
        Me.HideSettingsToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.HideSettingsToolStripMenuItem.Text = "Hide Settings"
        '
        'SwitchToToolStripMenuItem
        '
        Me.SwitchToToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainReportViewToolStripMenuItem, Me.EngineeringReportViewToolStripMenuItem, Me.PurchasingReportViewToolStripMenuItem, Me.ShoppingListToolStripMenuItem})
        Me.SwitchToToolStripMenuItem.Name = "SwitchToToolStripMenuItem"
        Me.SwitchToToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.SwitchToToolStripMenuItem.Text = "Swich to"
        '
        'MainReportViewToolStripMenuItem
        '
        Me.MainReportViewToolStripMenuItem.Image = CType(resources.GetObject("MainReportViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MainReportViewToolStripMenuItem.Name = "MainReportViewToolStripMenuItem"
        Me.MainReportViewToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.MainReportViewToolStripMenuItem.Text = "Main View Window"
        '
        'EngineeringReportViewToolStripMenuItem
        '
        Me.EngineeringReportViewToolStripMenuItem.Image = CType(resources.GetObject("EngineeringReportViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EngineeringReportViewToolStripMenuItem.Name = "EngineeringReportViewToolStripMenuItem"
        Me.EngineeringReportViewToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.EngineeringReportViewToolStripMenuItem.Text = "Engineering Report"
        '
        'PurchasingReportViewToolStripMenuItem
        '
        Me.PurchasingReportViewToolStripMenuItem.Enabled = False
        Me.PurchasingReportViewToolStripMenuItem.Image = CType(resources.GetObject("PurchasingReportViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PurchasingReportViewToolStripMenuItem.Name = "PurchasingReportViewToolStripMenuItem"
        Me.PurchasingReportViewToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.PurchasingReportViewToolStripMenuItem.Text = "Purchasing Report"
        '
        'ShoppingListToolStripMenuItem
        '
        Me.ShoppingListToolStripMenuItem.Enabled = False
        Me.ShoppingListToolStripMenuItem.Image = CType(resources.GetObject("ShoppingListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShoppingListToolStripMenuItem.Name = "ShoppingListToolStripMenuItem"
        Me.ShoppingListToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ShoppingListToolStripMenuItem.Text = "Shopping List"
        '
        'ReportOpenDialog
        '
        Me.ReportOpenDialog.CheckFileExists = False
        Me.ReportOpenDialog.FileName = "OpenFileDialog1"
        '
        'ReportPrintDialog
        '
        Me.ReportPrintDialog.AllowCurrentPage = True
        Me.ReportPrintDialog.AllowSelection = True
        Me.ReportPrintDialog.AllowSomePages = True
        Me.ReportPrintDialog.UseEXDialog = True
        '
        'PriorityReportPrintDocument
        '
        '
        'ReportSetupDialog
        '
        '
        'ReportPrintPreviewDialog
        '
        Me.ReportPrintPreviewDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ReportPrintPreviewDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ReportPrintPreviewDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.ReportPrintPreviewDialog.Enabled = True
        Me.ReportPrintPreviewDialog.Icon = CType(resources.GetObject("ReportPrintPreviewDialog.Icon"), System.Drawing.Icon)
        Me.ReportPrintPreviewDialog.Name = "PrintPreviewDialog"
        Me.ReportPrintPreviewDialog.Visible = False
        '
        'HelpProvider4
        '
        Me.HelpProvider4.HelpNamespace = "C:\Work\FactoryToolingView\FTO Help\FTO_Help.chm"
        '
        'PriorityReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1171, 374)
        Me.Controls.Add(Me.PriorityReportDataGridView)
        Me.Controls.Add(Me.PriorityReportMenuStrip)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider4.SetHelpKeyword(Me, "230")
        Me.HelpProvider4.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.PriorityReportMenuStrip
        Me.Name = "PriorityReportViewer"
        Me.HelpProvider4.SetShowHelp(Me, True)
        Me.Text = "Priority Report"
        CType(Me.PriorityReportDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PriorityReportMenuStrip.ResumeLayout(False)
        Me.PriorityReportMenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PriorityReportDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents PriorityReportMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportSaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ReportOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ReportPrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PriorityReportPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents ReportSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportPrintPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EngineeringReportViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchasingReportViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainReportViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider4 As System.Windows.Forms.HelpProvider
    Friend WithEvents ShoppingListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
