Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReconnectDataSourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocationPicturesFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishLanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLanguage9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicatorLocatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderByToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADMasterIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADMasterCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADTimestampToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADLastKnownLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADCellNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADDatabasePathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoryReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectionLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RequalificationJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchasingOverviewComponentLevelInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShoppingListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpgradeToFullVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADMsListPanel = New System.Windows.Forms.Panel()
        Me.ADMsViewListBox = New System.Windows.Forms.ListBox()
        Me.ADMListLabel = New System.Windows.Forms.Label()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.ReportTitleLabel = New System.Windows.Forms.Label()
        Me.TextBoxMenuPanel = New System.Windows.Forms.Panel()
        Me.ADMDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.MIDLabel = New System.Windows.Forms.Label()
        Me.MasterIDTextBox = New System.Windows.Forms.TextBox()
        Me.MCLabel = New System.Windows.Forms.Label()
        Me.MasterCountTextBox = New System.Windows.Forms.TextBox()
        Me.LastLocLabel = New System.Windows.Forms.Label()
        Me.LastLocationTextBox = New System.Windows.Forms.TextBox()
        Me.CellNameLabel = New System.Windows.Forms.Label()
        Me.ReportCellNameTextBox = New System.Windows.Forms.TextBox()
        Me.DBLabel = New System.Windows.Forms.Label()
        Me.DBPathTextBox = New System.Windows.Forms.TextBox()
        Me.DBVerLabel = New System.Windows.Forms.Label()
        Me.DBVersionTextBox = New System.Windows.Forms.TextBox()
        Me.TimeStampLabel = New System.Windows.Forms.Label()
        Me.TimeStampTextBox = New System.Windows.Forms.TextBox()
        Me.OffsetLabel2 = New System.Windows.Forms.Label()
        Me.ViewOffSetTextBox = New System.Windows.Forms.TextBox()
        Me.NextRequalLabel = New System.Windows.Forms.Label()
        Me.NextRequalificationDateTextBox = New System.Windows.Forms.TextBox()
        Me.IPLabel = New System.Windows.Forms.Label()
        Me.IPAddressTextBox = New System.Windows.Forms.TextBox()
        Me.ForceLmtLabel = New System.Windows.Forms.Label()
        Me.ViewForceLimitTextBox = New System.Windows.Forms.TextBox()
        Me.LastForceAlarmLabel = New System.Windows.Forms.Label()
        Me.LastForceAlarmTextBox = New System.Windows.Forms.TextBox()
        Me.CyclesToRequalLabel = New System.Windows.Forms.Label()
        Me.CyclesToRequalificationTextBox = New System.Windows.Forms.TextBox()
        Me.DaysToRequalLabel = New System.Windows.Forms.Label()
        Me.DaysToRequalificationTextBox = New System.Windows.Forms.TextBox()
        Me.EarlyWarningCycLabel = New System.Windows.Forms.Label()
        Me.EarlyWarningCyclesTextBox = New System.Windows.Forms.TextBox()
        Me.EarlyWarningDaysLabel = New System.Windows.Forms.Label()
        Me.EarlyWarningDaysTextBox = New System.Windows.Forms.TextBox()
        Me.AddID1Label = New System.Windows.Forms.Label()
        Me.AdditionalIDTextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.AdditionalIDTextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AdditionalIDTextBox3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AdditionalIDTextBox4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AdditionalIDTextBox5 = New System.Windows.Forms.TextBox()
        Me.OperatorDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.MaintenanceEngineerLabel = New System.Windows.Forms.Label()
        Me.MainOperatorNameTextBox = New System.Windows.Forms.TextBox()
        Me.MainOpLabel = New System.Windows.Forms.Label()
        Me.OperatorOneNameTextBox = New System.Windows.Forms.TextBox()
        Me.SecondOpLabel = New System.Windows.Forms.Label()
        Me.OperatorTwoNameTextBox = New System.Windows.Forms.TextBox()
        Me.ATLabel = New System.Windows.Forms.Label()
        Me.MainEngineerTimeStampTextBox = New System.Windows.Forms.TextBox()
        Me.ATprimLabel = New System.Windows.Forms.Label()
        Me.OperatorTimeStampTextBox = New System.Windows.Forms.TextBox()
        Me.LogoPanel = New System.Windows.Forms.Panel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.PictureSourceLabel = New System.Windows.Forms.Label()
        Me.ElementPanel = New System.Windows.Forms.Panel()
        Me.ElementPictureBox = New System.Windows.Forms.PictureBox()
        Me.TextAndDataGridGroupPanel = New System.Windows.Forms.Panel()
        Me.DataGridViewPanel = New System.Windows.Forms.Panel()
        Me.OtherReportDataGridView = New System.Windows.Forms.DataGridView()
        Me.ComponentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InspectionInterval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InspectionOKFor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReplacementInterval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReplacementOKFor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtherReportMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OtherReportPrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.LocationVisualizationFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.FTOToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.MainMenu.SuspendLayout()
        Me.ADMsListPanel.SuspendLayout()
        Me.BackgroundPanel.SuspendLayout()
        Me.TextBoxMenuPanel.SuspendLayout()
        Me.ADMDetailsGroupBox.SuspendLayout()
        Me.OperatorDetailsGroupBox.SuspendLayout()
        Me.LogoPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ElementPanel.SuspendLayout()
        CType(Me.ElementPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextAndDataGridGroupPanel.SuspendLayout()
        Me.DataGridViewPanel.SuspendLayout()
        CType(Me.OtherReportDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OtherReportMenuStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HideSettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(1100, 24)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "MenuStrip1"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToToolStripMenuItem, Me.ReconnectDataSourcesToolStripMenuItem, Me.LocationPicturesFolderToolStripMenuItem, Me.LanguageToolStripMenuItem})
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.SetupToolStripMenuItem.Text = "Setup"
        '
        'ConnectToToolStripMenuItem
        '
        Me.ConnectToToolStripMenuItem.Name = "ConnectToToolStripMenuItem"
        Me.ConnectToToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ConnectToToolStripMenuItem.Text = "Data Sources..."
        '
        'ReconnectDataSourcesToolStripMenuItem
        '
        Me.ReconnectDataSourcesToolStripMenuItem.Name = "ReconnectDataSourcesToolStripMenuItem"
        Me.ReconnectDataSourcesToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ReconnectDataSourcesToolStripMenuItem.Text = "Reconnect Data Sources"
        '
        'LocationPicturesFolderToolStripMenuItem
        '
        Me.LocationPicturesFolderToolStripMenuItem.Name = "LocationPicturesFolderToolStripMenuItem"
        Me.LocationPicturesFolderToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.LocationPicturesFolderToolStripMenuItem.Text = "Location Pictures Folder..."
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishLanguageToolStripMenuItem, Me.OtherLanguage1ToolStripMenuItem, Me.OtherLanguage2ToolStripMenuItem, Me.OtherLanguage3ToolStripMenuItem, Me.OtherLanguage4ToolStripMenuItem, Me.OtherLanguage5ToolStripMenuItem, Me.OtherLanguage6ToolStripMenuItem, Me.OtherLanguage7ToolStripMenuItem, Me.OtherLanguage8ToolStripMenuItem, Me.OtherLanguage9ToolStripMenuItem, Me.BrowseToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'EnglishLanguageToolStripMenuItem
        '
        Me.EnglishLanguageToolStripMenuItem.Checked = True
        Me.EnglishLanguageToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnglishLanguageToolStripMenuItem.Name = "EnglishLanguageToolStripMenuItem"
        Me.EnglishLanguageToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.EnglishLanguageToolStripMenuItem.Text = "English"
        '
        'OtherLanguage1ToolStripMenuItem
        '
        Me.OtherLanguage1ToolStripMenuItem.Name = "OtherLanguage1ToolStripMenuItem"
        Me.OtherLanguage1ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage1ToolStripMenuItem.Text = "Other Language 1"
        Me.OtherLanguage1ToolStripMenuItem.Visible = False
        '
        'OtherLanguage2ToolStripMenuItem
        '
        Me.OtherLanguage2ToolStripMenuItem.Name = "OtherLanguage2ToolStripMenuItem"
        Me.OtherLanguage2ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage2ToolStripMenuItem.Text = "Other Language 2"
        Me.OtherLanguage2ToolStripMenuItem.Visible = False
        '
        'OtherLanguage3ToolStripMenuItem
        '
        Me.OtherLanguage3ToolStripMenuItem.Name = "OtherLanguage3ToolStripMenuItem"
        Me.OtherLanguage3ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage3ToolStripMenuItem.Text = "Other Language 3"
        Me.OtherLanguage3ToolStripMenuItem.Visible = False
        '
        'OtherLanguage4ToolStripMenuItem
        '
        Me.OtherLanguage4ToolStripMenuItem.Name = "OtherLanguage4ToolStripMenuItem"
        Me.OtherLanguage4ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage4ToolStripMenuItem.Text = "Other Language 4"
        Me.OtherLanguage4ToolStripMenuItem.Visible = False
        '
        'OtherLanguage5ToolStripMenuItem
        '
        Me.OtherLanguage5ToolStripMenuItem.Name = "OtherLanguage5ToolStripMenuItem"
        Me.OtherLanguage5ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage5ToolStripMenuItem.Text = "Other Language 5"
        Me.OtherLanguage5ToolStripMenuItem.Visible = False
        '
        'OtherLanguage6ToolStripMenuItem
        '
        Me.OtherLanguage6ToolStripMenuItem.Name = "OtherLanguage6ToolStripMenuItem"
        Me.OtherLanguage6ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage6ToolStripMenuItem.Text = "Other Language 6"
        Me.OtherLanguage6ToolStripMenuItem.Visible = False
        '
        'OtherLanguage7ToolStripMenuItem
        '
        Me.OtherLanguage7ToolStripMenuItem.Name = "OtherLanguage7ToolStripMenuItem"
        Me.OtherLanguage7ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage7ToolStripMenuItem.Text = "Other Language 7"
        Me.OtherLanguage7ToolStripMenuItem.Visible = False
        '
        'OtherLanguage8ToolStripMenuItem
        '
        Me.OtherLanguage8ToolStripMenuItem.Name = "OtherLanguage8ToolStripMenuItem"
        Me.OtherLanguage8ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage8ToolStripMenuItem.Text = "Other Language 8"
        Me.OtherLanguage8ToolStripMenuItem.Visible = False
        '
        'OtherLanguage9ToolStripMenuItem
        '
        Me.OtherLanguage9ToolStripMenuItem.Name = "OtherLanguage9ToolStripMenuItem"
        Me.OtherLanguage9ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OtherLanguage9ToolStripMenuItem.Text = "Other Language 9"
        Me.OtherLanguage9ToolStripMenuItem.Visible = False
        '
        'BrowseToolStripMenuItem
        '
        Me.BrowseToolStripMenuItem.Name = "BrowseToolStripMenuItem"
        Me.BrowseToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.BrowseToolStripMenuItem.Text = "Browse..."
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplicatorLocatorToolStripMenuItem, Me.HistoryReportToolStripMenuItem, Me.ConnectionLogToolStripMenuItem, Me.RequalificationJournalToolStripMenuItem, Me.ReportToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'ApplicatorLocatorToolStripMenuItem
        '
        Me.ApplicatorLocatorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrderByToolStripMenuItem})
        Me.ApplicatorLocatorToolStripMenuItem.Name = "ApplicatorLocatorToolStripMenuItem"
        Me.ApplicatorLocatorToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ApplicatorLocatorToolStripMenuItem.Text = "Applicator Locator"
        '
        'OrderByToolStripMenuItem
        '
        Me.OrderByToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ADMasterIDToolStripMenuItem, Me.ADMasterCountToolStripMenuItem, Me.ADTimestampToolStripMenuItem, Me.ADLastKnownLocationToolStripMenuItem, Me.ADCellNameToolStripMenuItem, Me.ADDatabasePathToolStripMenuItem})
        Me.OrderByToolStripMenuItem.Name = "OrderByToolStripMenuItem"
        Me.OrderByToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.OrderByToolStripMenuItem.Text = "Order By"
        '
        'ADMasterIDToolStripMenuItem
        '
        Me.ADMasterIDToolStripMenuItem.Name = "ADMasterIDToolStripMenuItem"
        Me.ADMasterIDToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ADMasterIDToolStripMenuItem.Text = "Master ID"
        '
        'ADMasterCountToolStripMenuItem
        '
        Me.ADMasterCountToolStripMenuItem.Name = "ADMasterCountToolStripMenuItem"
        Me.ADMasterCountToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ADMasterCountToolStripMenuItem.Text = "Master Count"
        '
        'ADTimestampToolStripMenuItem
        '
        Me.ADTimestampToolStripMenuItem.Name = "ADTimestampToolStripMenuItem"
        Me.ADTimestampToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ADTimestampToolStripMenuItem.Text = "Timestamp"
        '
        'ADLastKnownLocationToolStripMenuItem
        '
        Me.ADLastKnownLocationToolStripMenuItem.Name = "ADLastKnownLocationToolStripMenuItem"
        Me.ADLastKnownLocationToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ADLastKnownLocationToolStripMenuItem.Text = "Last Known Location"
        '
        'ADCellNameToolStripMenuItem
        '
        Me.ADCellNameToolStripMenuItem.Name = "ADCellNameToolStripMenuItem"
        Me.ADCellNameToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ADCellNameToolStripMenuItem.Text = "Cell Name"
        '
        'ADDatabasePathToolStripMenuItem
        '
        Me.ADDatabasePathToolStripMenuItem.Name = "ADDatabasePathToolStripMenuItem"
        Me.ADDatabasePathToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ADDatabasePathToolStripMenuItem.Text = "Database Path"
        '
        'HistoryReportToolStripMenuItem
        '
        Me.HistoryReportToolStripMenuItem.Enabled = False
        Me.HistoryReportToolStripMenuItem.Name = "HistoryReportToolStripMenuItem"
        Me.HistoryReportToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.HistoryReportToolStripMenuItem.Text = "Service History"
        '
        'ConnectionLogToolStripMenuItem
        '
        Me.ConnectionLogToolStripMenuItem.Enabled = False
        Me.ConnectionLogToolStripMenuItem.Name = "ConnectionLogToolStripMenuItem"
        Me.ConnectionLogToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ConnectionLogToolStripMenuItem.Text = "Connection Log"
        '
        'RequalificationJournalToolStripMenuItem
        '
        Me.RequalificationJournalToolStripMenuItem.Enabled = False
        Me.RequalificationJournalToolStripMenuItem.Name = "RequalificationJournalToolStripMenuItem"
        Me.RequalificationJournalToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RequalificationJournalToolStripMenuItem.Text = "Requalification Detail"
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem, Me.PurchasingOverviewComponentLevelInfoToolStripMenuItem, Me.ShoppingListToolStripMenuItem})
        Me.ReportToolStripMenuItem.Enabled = False
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ReportToolStripMenuItem.Text = "Priority Report"
        '
        'EngineeringOverviewApplicatorLevelInfoToolStripMenuItem
        '
        Me.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem.Name = "EngineeringOverviewApplicatorLevelInfoToolStripMenuItem"
        Me.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem.Text = "Engineering Overview"
        '
        'PurchasingOverviewComponentLevelInfoToolStripMenuItem
        '
        Me.PurchasingOverviewComponentLevelInfoToolStripMenuItem.Enabled = False
        Me.PurchasingOverviewComponentLevelInfoToolStripMenuItem.Name = "PurchasingOverviewComponentLevelInfoToolStripMenuItem"
        Me.PurchasingOverviewComponentLevelInfoToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PurchasingOverviewComponentLevelInfoToolStripMenuItem.Text = "Purchasing Overview"
        '
        'ShoppingListToolStripMenuItem
        '
        Me.ShoppingListToolStripMenuItem.Name = "ShoppingListToolStripMenuItem"
        Me.ShoppingListToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ShoppingListToolStripMenuItem.Text = "Shopping List"
        '
        'HideSettingsToolStripMenuItem
        '
        Me.HideSettingsToolStripMenuItem.Enabled = False
        Me.HideSettingsToolStripMenuItem.Name = "HideSettingsToolStripMenuItem"
        Me.HideSettingsToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.HideSettingsToolStripMenuItem.Text = "Hide Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.UpgradeToFullVersionToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'OnlineToolStripMenuItem
        '
        Me.OnlineToolStripMenuItem.Name = "OnlineToolStripMenuItem"
        Me.OnlineToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.OnlineToolStripMenuItem.Text = "Online Enquiry"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'UpgradeToFullVersionToolStripMenuItem
        '
        Me.UpgradeToFullVersionToolStripMenuItem.Name = "UpgradeToFullVersionToolStripMenuItem"
        Me.UpgradeToFullVersionToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.UpgradeToFullVersionToolStripMenuItem.Text = "Upgrade to Full Version..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ADMsListPanel
        '
        Me.ADMsListPanel.Controls.Add(Me.ADMsViewListBox)
        Me.ADMsListPanel.Controls.Add(Me.ADMListLabel)
        Me.ADMsListPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ADMsListPanel.Location = New System.Drawing.Point(0, 24)
        Me.ADMsListPanel.Name = "ADMsListPanel"
        Me.ADMsListPanel.Size = New System.Drawing.Size(220, 654)
        Me.ADMsListPanel.TabIndex = 1
        '
        'ADMsViewListBox
        '
        Me.ADMsViewListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ADMsViewListBox.FormattingEnabled = True
        Me.ADMsViewListBox.IntegralHeight = False
        Me.ADMsViewListBox.Location = New System.Drawing.Point(0, 20)
        Me.ADMsViewListBox.Name = "ADMsViewListBox"
        Me.ADMsViewListBox.Size = New System.Drawing.Size(220, 634)
        Me.ADMsViewListBox.TabIndex = 1
        '
        'ADMListLabel
        '
        Me.ADMListLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ADMListLabel.Location = New System.Drawing.Point(0, 0)
        Me.ADMListLabel.Name = "ADMListLabel"
        Me.ADMListLabel.Size = New System.Drawing.Size(220, 20)
        Me.ADMListLabel.TabIndex = 0
        Me.ADMListLabel.Text = "ADMs List"
        Me.ADMListLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.TextAndDataGridGroupPanel)
        Me.BackgroundPanel.Controls.Add(Me.TextBoxMenuPanel)
        Me.BackgroundPanel.Controls.Add(Me.ReportTitleLabel)
        Me.BackgroundPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackgroundPanel.Location = New System.Drawing.Point(220, 24)
        Me.BackgroundPanel.Name = "BackgroundPanel"
        Me.BackgroundPanel.Size = New System.Drawing.Size(880, 654)
        Me.BackgroundPanel.TabIndex = 2
        '
        'ReportTitleLabel
        '
        Me.ReportTitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportTitleLabel.Location = New System.Drawing.Point(3, 3)
        Me.ReportTitleLabel.Name = "ReportTitleLabel"
        Me.ReportTitleLabel.Size = New System.Drawing.Size(874, 24)
        Me.ReportTitleLabel.TabIndex = 0
        Me.ReportTitleLabel.Text = "Applicator Locator"
        Me.ReportTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMenuPanel
        '
        Me.TextBoxMenuPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMenuPanel.Controls.Add(Me.ElementPanel)
        Me.TextBoxMenuPanel.Controls.Add(Me.LogoPanel)
        Me.TextBoxMenuPanel.Controls.Add(Me.OperatorDetailsGroupBox)
        Me.TextBoxMenuPanel.Controls.Add(Me.ADMDetailsGroupBox)
        Me.TextBoxMenuPanel.Location = New System.Drawing.Point(3, 30)
        Me.TextBoxMenuPanel.Name = "TextBoxMenuPanel"
        Me.TextBoxMenuPanel.Size = New System.Drawing.Size(874, 330)
        Me.TextBoxMenuPanel.TabIndex = 1
        '
        'ADMDetailsGroupBox
        '
        Me.ADMDetailsGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ADMDetailsGroupBox.Controls.Add(Me.MasterIDTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.MIDLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.MasterCountTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.MCLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.LastLocationTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.LastLocLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.ReportCellNameTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.CellNameLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.DBPathTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.DBLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.DBVersionTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.DBVerLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.TimeStampTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.TimeStampLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.ViewOffSetTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.OffsetLabel2)
        Me.ADMDetailsGroupBox.Controls.Add(Me.NextRequalificationDateTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.NextRequalLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.IPAddressTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.IPLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.ViewForceLimitTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.ForceLmtLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.LastForceAlarmTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.LastForceAlarmLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.CyclesToRequalificationTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.CyclesToRequalLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.DaysToRequalificationTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.DaysToRequalLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.EarlyWarningCyclesTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.EarlyWarningCycLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.EarlyWarningDaysTextBox)
        Me.ADMDetailsGroupBox.Controls.Add(Me.EarlyWarningDaysLabel)
        Me.ADMDetailsGroupBox.Controls.Add(Me.AdditionalIDTextBox1)
        Me.ADMDetailsGroupBox.Controls.Add(Me.AddID1Label)
        Me.ADMDetailsGroupBox.Controls.Add(Me.AdditionalIDTextBox2)
        Me.ADMDetailsGroupBox.Controls.Add(Me.Label4)
        Me.ADMDetailsGroupBox.Controls.Add(Me.AdditionalIDTextBox3)
        Me.ADMDetailsGroupBox.Controls.Add(Me.Label5)
        Me.ADMDetailsGroupBox.Controls.Add(Me.AdditionalIDTextBox4)
        Me.ADMDetailsGroupBox.Controls.Add(Me.Label1)
        Me.ADMDetailsGroupBox.Controls.Add(Me.AdditionalIDTextBox5)
        Me.ADMDetailsGroupBox.Controls.Add(Me.Label3)
        Me.ADMDetailsGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.ADMDetailsGroupBox.Name = "ADMDetailsGroupBox"
        Me.ADMDetailsGroupBox.Size = New System.Drawing.Size(556, 322)
        Me.ADMDetailsGroupBox.TabIndex = 0
        Me.ADMDetailsGroupBox.TabStop = False
        Me.ADMDetailsGroupBox.Text = "Applicator Details"
        '
        'MasterIDTextBox
        '
        Me.MasterIDTextBox.Location = New System.Drawing.Point(144, 18)
        Me.MasterIDTextBox.Name = "MasterIDTextBox"
        Me.MasterIDTextBox.ReadOnly = True
        Me.MasterIDTextBox.Size = New System.Drawing.Size(128, 20)
        Me.MasterIDTextBox.TabIndex = 1
        '
        'MIDLabel
        '
        Me.MIDLabel.AutoSize = True
        Me.MIDLabel.Location = New System.Drawing.Point(6, 21)
        Me.MIDLabel.Name = "MIDLabel"
        Me.MIDLabel.Size = New System.Drawing.Size(58, 13)
        Me.MIDLabel.TabIndex = 0
        Me.MIDLabel.Text = "Master ID"
        '
        'MasterCountTextBox
        '
        Me.MasterCountTextBox.Location = New System.Drawing.Point(144, 44)
        Me.MasterCountTextBox.Name = "MasterCountTextBox"
        Me.MasterCountTextBox.ReadOnly = True
        Me.MasterCountTextBox.Size = New System.Drawing.Size(128, 20)
        Me.MasterCountTextBox.TabIndex = 3
        '
        'MCLabel
        '
        Me.MCLabel.AutoSize = True
        Me.MCLabel.Location = New System.Drawing.Point(6, 47)
        Me.MCLabel.Name = "MCLabel"
        Me.MCLabel.Size = New System.Drawing.Size(77, 13)
        Me.MCLabel.TabIndex = 2
        Me.MCLabel.Text = "Master Count"
        '
        'LastLocationTextBox
        '
        Me.LastLocationTextBox.Location = New System.Drawing.Point(144, 70)
        Me.LastLocationTextBox.Name = "LastLocationTextBox"
        Me.LastLocationTextBox.ReadOnly = True
        Me.LastLocationTextBox.Size = New System.Drawing.Size(128, 20)
        Me.LastLocationTextBox.TabIndex = 5
        '
        'LastLocLabel
        '
        Me.LastLocLabel.AutoSize = True
        Me.LastLocLabel.Location = New System.Drawing.Point(6, 73)
        Me.LastLocLabel.Name = "LastLocLabel"
        Me.LastLocLabel.Size = New System.Drawing.Size(83, 13)
        Me.LastLocLabel.TabIndex = 4
        Me.LastLocLabel.Text = "Last Location"
        '
        'ReportCellNameTextBox
        '
        Me.ReportCellNameTextBox.Location = New System.Drawing.Point(144, 96)
        Me.ReportCellNameTextBox.Name = "ReportCellNameTextBox"
        Me.ReportCellNameTextBox.ReadOnly = True
        Me.ReportCellNameTextBox.Size = New System.Drawing.Size(128, 20)
        Me.ReportCellNameTextBox.TabIndex = 7
        '
        'CellNameLabel
        '
        Me.CellNameLabel.AutoSize = True
        Me.CellNameLabel.Location = New System.Drawing.Point(6, 99)
        Me.CellNameLabel.Name = "CellNameLabel"
        Me.CellNameLabel.Size = New System.Drawing.Size(58, 13)
        Me.CellNameLabel.TabIndex = 6
        Me.CellNameLabel.Text = "Cell Name"
        '
        'DBPathTextBox
        '
        Me.DBPathTextBox.Location = New System.Drawing.Point(144, 122)
        Me.DBPathTextBox.Name = "DBPathTextBox"
        Me.DBPathTextBox.ReadOnly = True
        Me.DBPathTextBox.Size = New System.Drawing.Size(128, 20)
        Me.DBPathTextBox.TabIndex = 9
        '
        'DBLabel
        '
        Me.DBLabel.AutoSize = True
        Me.DBLabel.Location = New System.Drawing.Point(6, 125)
        Me.DBLabel.Name = "DBLabel"
        Me.DBLabel.Size = New System.Drawing.Size(46, 13)
        Me.DBLabel.TabIndex = 8
        Me.DBLabel.Text = "DB Path"
        '
        'DBVersionTextBox
        '
        Me.DBVersionTextBox.Location = New System.Drawing.Point(144, 148)
        Me.DBVersionTextBox.Name = "DBVersionTextBox"
        Me.DBVersionTextBox.ReadOnly = True
        Me.DBVersionTextBox.Size = New System.Drawing.Size(128, 20)
        Me.DBVersionTextBox.TabIndex = 11
        '
        'DBVerLabel
        '
        Me.DBVerLabel.AutoSize = True
        Me.DBVerLabel.Location = New System.Drawing.Point(6, 151)
        Me.DBVerLabel.Name = "DBVerLabel"
        Me.DBVerLabel.Size = New System.Drawing.Size(65, 13)
        Me.DBVerLabel.TabIndex = 10
        Me.DBVerLabel.Text = "DB Version"
        '
        'TimeStampTextBox
        '
        Me.TimeStampTextBox.Location = New System.Drawing.Point(144, 174)
        Me.TimeStampTextBox.Name = "TimeStampTextBox"
        Me.TimeStampTextBox.ReadOnly = True
        Me.TimeStampTextBox.Size = New System.Drawing.Size(128, 20)
        Me.TimeStampTextBox.TabIndex = 13
        '
        'TimeStampLabel
        '
        Me.TimeStampLabel.AutoSize = True
        Me.TimeStampLabel.Location = New System.Drawing.Point(6, 177)
        Me.TimeStampLabel.Name = "TimeStampLabel"
        Me.TimeStampLabel.Size = New System.Drawing.Size(58, 13)
        Me.TimeStampLabel.TabIndex = 12
        Me.TimeStampLabel.Text = "Timestamp"
        '
        'ViewOffSetTextBox
        '
        Me.ViewOffSetTextBox.Location = New System.Drawing.Point(144, 200)
        Me.ViewOffSetTextBox.Name = "ViewOffSetTextBox"
        Me.ViewOffSetTextBox.ReadOnly = True
        Me.ViewOffSetTextBox.Size = New System.Drawing.Size(128, 20)
        Me.ViewOffSetTextBox.TabIndex = 15
        '
        'OffsetLabel2
        '
        Me.OffsetLabel2.AutoSize = True
        Me.OffsetLabel2.Location = New System.Drawing.Point(6, 203)
        Me.OffsetLabel2.Name = "OffsetLabel2"
        Me.OffsetLabel2.Size = New System.Drawing.Size(40, 13)
        Me.OffsetLabel2.TabIndex = 14
        Me.OffsetLabel2.Text = "Offset"
        '
        'NextRequalificationDateTextBox
        '
        Me.NextRequalificationDateTextBox.Location = New System.Drawing.Point(144, 226)
        Me.NextRequalificationDateTextBox.Name = "NextRequalificationDateTextBox"
        Me.NextRequalificationDateTextBox.ReadOnly = True
        Me.NextRequalificationDateTextBox.Size = New System.Drawing.Size(128, 20)
        Me.NextRequalificationDateTextBox.TabIndex = 17
        '
        'NextRequalLabel
        '
        Me.NextRequalLabel.AutoSize = True
        Me.NextRequalLabel.Location = New System.Drawing.Point(6, 229)
        Me.NextRequalLabel.Name = "NextRequalLabel"
        Me.NextRequalLabel.Size = New System.Drawing.Size(156, 13)
        Me.NextRequalLabel.TabIndex = 16
        Me.NextRequalLabel.Text = "Next Requalification Date"
        '
        'IPAddressTextBox
        '
        Me.IPAddressTextBox.Location = New System.Drawing.Point(144, 252)
        Me.IPAddressTextBox.Name = "IPAddressTextBox"
        Me.IPAddressTextBox.ReadOnly = True
        Me.IPAddressTextBox.Size = New System.Drawing.Size(128, 20)
        Me.IPAddressTextBox.TabIndex = 19
        '
        'IPLabel
        '
        Me.IPLabel.AutoSize = True
        Me.IPLabel.Location = New System.Drawing.Point(6, 255)
        Me.IPLabel.Name = "IPLabel"
        Me.IPLabel.Size = New System.Drawing.Size(65, 13)
        Me.IPLabel.TabIndex = 18
        Me.IPLabel.Text = "IP Address"
        '
        'ViewForceLimitTextBox
        '
        Me.ViewForceLimitTextBox.Location = New System.Drawing.Point(144, 278)
        Me.ViewForceLimitTextBox.Name = "ViewForceLimitTextBox"
        Me.ViewForceLimitTextBox.ReadOnly = True
        Me.ViewForceLimitTextBox.Size = New System.Drawing.Size(128, 20)
        Me.ViewForceLimitTextBox.TabIndex = 21
        '
        'ForceLmtLabel
        '
        Me.ForceLmtLabel.AutoSize = True
        Me.ForceLmtLabel.Location = New System.Drawing.Point(6, 281)
        Me.ForceLmtLabel.Name = "ForceLmtLabel"
        Me.ForceLmtLabel.Size = New System.Drawing.Size(71, 13)
        Me.ForceLmtLabel.TabIndex = 20
        Me.ForceLmtLabel.Text = "Force Limit"
        '
        'LastForceAlarmTextBox
        '
        Me.LastForceAlarmTextBox.Location = New System.Drawing.Point(420, 18)
        Me.LastForceAlarmTextBox.Name = "LastForceAlarmTextBox"
        Me.LastForceAlarmTextBox.ReadOnly = True
        Me.LastForceAlarmTextBox.Size = New System.Drawing.Size(128, 20)
        Me.LastForceAlarmTextBox.TabIndex = 23
        '
        'LastForceAlarmLabel
        '
        Me.LastForceAlarmLabel.AutoSize = True
        Me.LastForceAlarmLabel.Location = New System.Drawing.Point(280, 21)
        Me.LastForceAlarmLabel.Name = "LastForceAlarmLabel"
        Me.LastForceAlarmLabel.Size = New System.Drawing.Size(101, 13)
        Me.LastForceAlarmLabel.TabIndex = 22
        Me.LastForceAlarmLabel.Text = "Last Force Alarm"
        '
        'CyclesToRequalificationTextBox
        '
        Me.CyclesToRequalificationTextBox.Location = New System.Drawing.Point(420, 44)
        Me.CyclesToRequalificationTextBox.Name = "CyclesToRequalificationTextBox"
        Me.CyclesToRequalificationTextBox.ReadOnly = True
        Me.CyclesToRequalificationTextBox.Size = New System.Drawing.Size(128, 20)
        Me.CyclesToRequalificationTextBox.TabIndex = 25
        '
        'CyclesToRequalLabel
        '
        Me.CyclesToRequalLabel.AutoSize = True
        Me.CyclesToRequalLabel.Location = New System.Drawing.Point(280, 47)
        Me.CyclesToRequalLabel.Name = "CyclesToRequalLabel"
        Me.CyclesToRequalLabel.Size = New System.Drawing.Size(156, 13)
        Me.CyclesToRequalLabel.TabIndex = 24
        Me.CyclesToRequalLabel.Text = "Cycles to Requalification"
        '
        'DaysToRequalificationTextBox
        '
        Me.DaysToRequalificationTextBox.Location = New System.Drawing.Point(420, 70)
        Me.DaysToRequalificationTextBox.Name = "DaysToRequalificationTextBox"
        Me.DaysToRequalificationTextBox.ReadOnly = True
        Me.DaysToRequalificationTextBox.Size = New System.Drawing.Size(128, 20)
        Me.DaysToRequalificationTextBox.TabIndex = 27
        '
        'DaysToRequalLabel
        '
        Me.DaysToRequalLabel.AutoSize = True
        Me.DaysToRequalLabel.Location = New System.Drawing.Point(280, 73)
        Me.DaysToRequalLabel.Name = "DaysToRequalLabel"
        Me.DaysToRequalLabel.Size = New System.Drawing.Size(144, 13)
        Me.DaysToRequalLabel.TabIndex = 26
        Me.DaysToRequalLabel.Text = "Days to Requalification"
        '
        'EarlyWarningCyclesTextBox
        '
        Me.EarlyWarningCyclesTextBox.Location = New System.Drawing.Point(420, 96)
        Me.EarlyWarningCyclesTextBox.Name = "EarlyWarningCyclesTextBox"
        Me.EarlyWarningCyclesTextBox.ReadOnly = True
        Me.EarlyWarningCyclesTextBox.Size = New System.Drawing.Size(128, 20)
        Me.EarlyWarningCyclesTextBox.TabIndex = 29
        '
        'EarlyWarningCycLabel
        '
        Me.EarlyWarningCycLabel.AutoSize = True
        Me.EarlyWarningCycLabel.Location = New System.Drawing.Point(280, 99)
        Me.EarlyWarningCycLabel.Name = "EarlyWarningCycLabel"
        Me.EarlyWarningCycLabel.Size = New System.Drawing.Size(126, 13)
        Me.EarlyWarningCycLabel.TabIndex = 28
        Me.EarlyWarningCycLabel.Text = "Early Warning Cycles"
        '
        'EarlyWarningDaysTextBox
        '
        Me.EarlyWarningDaysTextBox.Location = New System.Drawing.Point(420, 122)
        Me.EarlyWarningDaysTextBox.Name = "EarlyWarningDaysTextBox"
        Me.EarlyWarningDaysTextBox.ReadOnly = True
        Me.EarlyWarningDaysTextBox.Size = New System.Drawing.Size(128, 20)
        Me.EarlyWarningDaysTextBox.TabIndex = 31
        '
        'EarlyWarningDaysLabel
        '
        Me.EarlyWarningDaysLabel.AutoSize = True
        Me.EarlyWarningDaysLabel.Location = New System.Drawing.Point(280, 125)
        Me.EarlyWarningDaysLabel.Name = "EarlyWarningDaysLabel"
        Me.EarlyWarningDaysLabel.Size = New System.Drawing.Size(113, 13)
        Me.EarlyWarningDaysLabel.TabIndex = 30
        Me.EarlyWarningDaysLabel.Text = "Early Warning Days"
        '
        'AdditionalIDTextBox1
        '
        Me.AdditionalIDTextBox1.Location = New System.Drawing.Point(420, 148)
        Me.AdditionalIDTextBox1.Name = "AdditionalIDTextBox1"
        Me.AdditionalIDTextBox1.ReadOnly = True
        Me.AdditionalIDTextBox1.Size = New System.Drawing.Size(128, 20)
        Me.AdditionalIDTextBox1.TabIndex = 33
        '
        'AddID1Label
        '
        Me.AddID1Label.AutoSize = True
        Me.AddID1Label.Location = New System.Drawing.Point(280, 151)
        Me.AddID1Label.Name = "AddID1Label"
        Me.AddID1Label.Size = New System.Drawing.Size(95, 13)
        Me.AddID1Label.TabIndex = 32
        Me.AddID1Label.Text = "Additional ID 1"
        '
        'AdditionalIDTextBox2
        '
        Me.AdditionalIDTextBox2.Location = New System.Drawing.Point(420, 174)
        Me.AdditionalIDTextBox2.Name = "AdditionalIDTextBox2"
        Me.AdditionalIDTextBox2.ReadOnly = True
        Me.AdditionalIDTextBox2.Size = New System.Drawing.Size(128, 20)
        Me.AdditionalIDTextBox2.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(280, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Additional ID 2"
        '
        'AdditionalIDTextBox3
        '
        Me.AdditionalIDTextBox3.Location = New System.Drawing.Point(420, 200)
        Me.AdditionalIDTextBox3.Name = "AdditionalIDTextBox3"
        Me.AdditionalIDTextBox3.ReadOnly = True
        Me.AdditionalIDTextBox3.Size = New System.Drawing.Size(128, 20)
        Me.AdditionalIDTextBox3.TabIndex = 37
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 203)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Additional ID 3"
        '
        'AdditionalIDTextBox4
        '
        Me.AdditionalIDTextBox4.Location = New System.Drawing.Point(420, 226)
        Me.AdditionalIDTextBox4.Name = "AdditionalIDTextBox4"
        Me.AdditionalIDTextBox4.ReadOnly = True
        Me.AdditionalIDTextBox4.Size = New System.Drawing.Size(128, 20)
        Me.AdditionalIDTextBox4.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(280, 229)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Additional ID 4"
        '
        'AdditionalIDTextBox5
        '
        Me.AdditionalIDTextBox5.Location = New System.Drawing.Point(420, 252)
        Me.AdditionalIDTextBox5.Name = "AdditionalIDTextBox5"
        Me.AdditionalIDTextBox5.ReadOnly = True
        Me.AdditionalIDTextBox5.Size = New System.Drawing.Size(128, 20)
        Me.AdditionalIDTextBox5.TabIndex = 41
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(280, 255)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Additional ID 5"
        '
        'OperatorDetailsGroupBox
        '
        Me.OperatorDetailsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.MainOperatorNameTextBox)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.MaintenanceEngineerLabel)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.OperatorOneNameTextBox)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.MainOpLabel)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.OperatorTwoNameTextBox)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.SecondOpLabel)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.MainEngineerTimeStampTextBox)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.ATLabel)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.OperatorTimeStampTextBox)
        Me.OperatorDetailsGroupBox.Controls.Add(Me.ATprimLabel)
        Me.OperatorDetailsGroupBox.Location = New System.Drawing.Point(563, 3)
        Me.OperatorDetailsGroupBox.Name = "OperatorDetailsGroupBox"
        Me.OperatorDetailsGroupBox.Size = New System.Drawing.Size(308, 158)
        Me.OperatorDetailsGroupBox.TabIndex = 1
        Me.OperatorDetailsGroupBox.TabStop = False
        Me.OperatorDetailsGroupBox.Text = "Operator Details"
        '
        'MainOperatorNameTextBox
        '
        Me.MainOperatorNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainOperatorNameTextBox.Location = New System.Drawing.Point(130, 18)
        Me.MainOperatorNameTextBox.Name = "MainOperatorNameTextBox"
        Me.MainOperatorNameTextBox.ReadOnly = True
        Me.MainOperatorNameTextBox.Size = New System.Drawing.Size(172, 20)
        Me.MainOperatorNameTextBox.TabIndex = 1
        '
        'MaintenanceEngineerLabel
        '
        Me.MaintenanceEngineerLabel.AutoSize = True
        Me.MaintenanceEngineerLabel.Location = New System.Drawing.Point(6, 21)
        Me.MaintenanceEngineerLabel.Name = "MaintenanceEngineerLabel"
        Me.MaintenanceEngineerLabel.Size = New System.Drawing.Size(126, 13)
        Me.MaintenanceEngineerLabel.TabIndex = 0
        Me.MaintenanceEngineerLabel.Text = "Maintenance Engineer"
        '
        'OperatorOneNameTextBox
        '
        Me.OperatorOneNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OperatorOneNameTextBox.Location = New System.Drawing.Point(130, 44)
        Me.OperatorOneNameTextBox.Name = "OperatorOneNameTextBox"
        Me.OperatorOneNameTextBox.ReadOnly = True
        Me.OperatorOneNameTextBox.Size = New System.Drawing.Size(172, 20)
        Me.OperatorOneNameTextBox.TabIndex = 3
        '
        'MainOpLabel
        '
        Me.MainOpLabel.AutoSize = True
        Me.MainOpLabel.Location = New System.Drawing.Point(6, 47)
        Me.MainOpLabel.Name = "MainOpLabel"
        Me.MainOpLabel.Size = New System.Drawing.Size(83, 13)
        Me.MainOpLabel.TabIndex = 2
        Me.MainOpLabel.Text = "Main Operator"
        '
        'OperatorTwoNameTextBox
        '
        Me.OperatorTwoNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OperatorTwoNameTextBox.Location = New System.Drawing.Point(130, 70)
        Me.OperatorTwoNameTextBox.Name = "OperatorTwoNameTextBox"
        Me.OperatorTwoNameTextBox.ReadOnly = True
        Me.OperatorTwoNameTextBox.Size = New System.Drawing.Size(172, 20)
        Me.OperatorTwoNameTextBox.TabIndex = 5
        '
        'SecondOpLabel
        '
        Me.SecondOpLabel.AutoSize = True
        Me.SecondOpLabel.Location = New System.Drawing.Point(6, 73)
        Me.SecondOpLabel.Name = "SecondOpLabel"
        Me.SecondOpLabel.Size = New System.Drawing.Size(95, 13)
        Me.SecondOpLabel.TabIndex = 4
        Me.SecondOpLabel.Text = "Second Operator"
        '
        'MainEngineerTimeStampTextBox
        '
        Me.MainEngineerTimeStampTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainEngineerTimeStampTextBox.Location = New System.Drawing.Point(130, 96)
        Me.MainEngineerTimeStampTextBox.Name = "MainEngineerTimeStampTextBox"
        Me.MainEngineerTimeStampTextBox.ReadOnly = True
        Me.MainEngineerTimeStampTextBox.Size = New System.Drawing.Size(172, 20)
        Me.MainEngineerTimeStampTextBox.TabIndex = 7
        '
        'ATLabel
        '
        Me.ATLabel.AutoSize = True
        Me.ATLabel.Location = New System.Drawing.Point(6, 99)
        Me.ATLabel.Name = "ATLabel"
        Me.ATLabel.Size = New System.Drawing.Size(119, 13)
        Me.ATLabel.TabIndex = 6
        Me.ATLabel.Text = "Engineer Time Stamp"
        '
        'OperatorTimeStampTextBox
        '
        Me.OperatorTimeStampTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OperatorTimeStampTextBox.Location = New System.Drawing.Point(130, 122)
        Me.OperatorTimeStampTextBox.Name = "OperatorTimeStampTextBox"
        Me.OperatorTimeStampTextBox.ReadOnly = True
        Me.OperatorTimeStampTextBox.Size = New System.Drawing.Size(172, 20)
        Me.OperatorTimeStampTextBox.TabIndex = 9
        '
        'ATprimLabel
        '
        Me.ATprimLabel.AutoSize = True
        Me.ATprimLabel.Location = New System.Drawing.Point(6, 125)
        Me.ATprimLabel.Name = "ATprimLabel"
        Me.ATprimLabel.Size = New System.Drawing.Size(119, 13)
        Me.ATprimLabel.TabIndex = 8
        Me.ATprimLabel.Text = "Operator Time Stamp"
        '
        'LogoPanel
        '
        Me.LogoPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogoPanel.Controls.Add(Me.LogoPictureBox)
        Me.LogoPanel.Controls.Add(Me.PictureSourceLabel)
        Me.LogoPanel.Location = New System.Drawing.Point(563, 165)
        Me.LogoPanel.Name = "LogoPanel"
        Me.LogoPanel.Size = New System.Drawing.Size(152, 162)
        Me.LogoPanel.TabIndex = 2
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(152, 149)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.WaitOnLoad = True
        Me.LogoPictureBox.TabStop = False
        '
        'PictureSourceLabel
        '
        Me.PictureSourceLabel.AutoEllipsis = True
        Me.PictureSourceLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureSourceLabel.Location = New System.Drawing.Point(0, 149)
        Me.PictureSourceLabel.Name = "PictureSourceLabel"
        Me.PictureSourceLabel.Size = New System.Drawing.Size(152, 13)
        Me.PictureSourceLabel.TabIndex = 1
        Me.PictureSourceLabel.Visible = False
        '
        'ElementPanel
        '
        Me.ElementPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementPanel.Controls.Add(Me.ElementPictureBox)
        Me.ElementPanel.Location = New System.Drawing.Point(719, 165)
        Me.ElementPanel.Name = "ElementPanel"
        Me.ElementPanel.Size = New System.Drawing.Size(152, 162)
        Me.ElementPanel.TabIndex = 3
        '
        'ElementPictureBox
        '
        Me.ElementPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ElementPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.ElementPictureBox.Name = "ElementPictureBox"
        Me.ElementPictureBox.Size = New System.Drawing.Size(152, 162)
        Me.ElementPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ElementPictureBox.TabIndex = 0
        Me.ElementPictureBox.TabStop = False
        '
        'TextAndDataGridGroupPanel
        '
        Me.TextAndDataGridGroupPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAndDataGridGroupPanel.Controls.Add(Me.DataGridViewPanel)
        Me.TextAndDataGridGroupPanel.Location = New System.Drawing.Point(3, 364)
        Me.TextAndDataGridGroupPanel.Name = "TextAndDataGridGroupPanel"
        Me.TextAndDataGridGroupPanel.Size = New System.Drawing.Size(874, 287)
        Me.TextAndDataGridGroupPanel.TabIndex = 2
        '
        'DataGridViewPanel
        '
        Me.DataGridViewPanel.Controls.Add(Me.OtherReportDataGridView)
        Me.DataGridViewPanel.Controls.Add(Me.OtherReportMenuStrip)
        Me.DataGridViewPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPanel.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewPanel.Name = "DataGridViewPanel"
        Me.DataGridViewPanel.Size = New System.Drawing.Size(874, 287)
        Me.DataGridViewPanel.TabIndex = 0
        '
        'OtherReportDataGridView
        '
        Me.OtherReportDataGridView.AllowUserToAddRows = False
        Me.OtherReportDataGridView.AllowUserToDeleteRows = False
        Me.OtherReportDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OtherReportDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ComponentName, Me.InspectionInterval, Me.InspectionOKFor, Me.ReplacementInterval, Me.ReplacementOKFor})
        Me.OtherReportDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OtherReportDataGridView.Location = New System.Drawing.Point(0, 24)
        Me.OtherReportDataGridView.Name = "OtherReportDataGridView"
        Me.OtherReportDataGridView.ReadOnly = True
        Me.OtherReportDataGridView.Size = New System.Drawing.Size(874, 263)
        Me.OtherReportDataGridView.TabIndex = 1
        '
        'ComponentName
        '
        Me.ComponentName.HeaderText = "Component Name"
        Me.ComponentName.Name = "ComponentName"
        Me.ComponentName.ReadOnly = True
        '
        'InspectionInterval
        '
        Me.InspectionInterval.HeaderText = "Inspection Interval"
        Me.InspectionInterval.Name = "InspectionInterval"
        Me.InspectionInterval.ReadOnly = True
        '
        'InspectionOKFor
        '
        Me.InspectionOKFor.HeaderText = "Inspection OK For"
        Me.InspectionOKFor.Name = "InspectionOKFor"
        Me.InspectionOKFor.ReadOnly = True
        '
        'ReplacementInterval
        '
        Me.ReplacementInterval.HeaderText = "Replacement Interval"
        Me.ReplacementInterval.Name = "ReplacementInterval"
        Me.ReplacementInterval.ReadOnly = True
        '
        'ReplacementOKFor
        '
        Me.ReplacementOKFor.HeaderText = "Replacement OK For"
        Me.ReplacementOKFor.Name = "ReplacementOKFor"
        Me.ReplacementOKFor.ReadOnly = True
        '
        'OtherReportMenuStrip
        '
        Me.OtherReportMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.OtherReportMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.OtherReportMenuStrip.Name = "OtherReportMenuStrip"
        Me.OtherReportMenuStrip.Size = New System.Drawing.Size(874, 24)
        Me.OtherReportMenuStrip.TabIndex = 0
        Me.OtherReportMenuStrip.Text = "MenuStrip2"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Enabled = False
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1100, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'OtherReportPrintDocument
        '
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 700)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Controls.Add(Me.ADMsListPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Factory Tooling Overview"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ADMsListPanel.ResumeLayout(False)
        Me.BackgroundPanel.ResumeLayout(False)
        Me.TextBoxMenuPanel.ResumeLayout(False)
        Me.ADMDetailsGroupBox.ResumeLayout(False)
        Me.ADMDetailsGroupBox.PerformLayout()
        Me.OperatorDetailsGroupBox.ResumeLayout(False)
        Me.OperatorDetailsGroupBox.PerformLayout()
        Me.LogoPanel.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ElementPanel.ResumeLayout(False)
        CType(Me.ElementPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextAndDataGridGroupPanel.ResumeLayout(False)
        Me.DataGridViewPanel.ResumeLayout(False)
        Me.DataGridViewPanel.PerformLayout()
        CType(Me.OtherReportDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OtherReportMenuStrip.ResumeLayout(False)
        Me.OtherReportMenuStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents SetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADMListLabel As System.Windows.Forms.Label
    Friend WithEvents TextAndDataGridGroupPanel As System.Windows.Forms.Panel
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComponentName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InspectionInterval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InspectionOKFor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReplacementInterval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReplacementOKFor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ElementPanel As System.Windows.Forms.Panel
    Friend WithEvents ElementPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ApplicatorLocatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADMasterIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderByToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADMasterCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADTimestampToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADLastKnownLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADCellNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADDatabasePathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoryReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectionLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents OtherReportDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents OtherReportMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherReportPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents ReconnectDataSourcesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EngineeringOverviewApplicatorLevelInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchasingOverviewComponentLevelInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADMsListPanel As System.Windows.Forms.Panel
    Friend WithEvents ADMsViewListBox As System.Windows.Forms.ListBox
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationPicturesFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
