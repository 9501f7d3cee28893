' The main window of a tooling overview program. On load it checks the licence, reads the
' translation file and the stored language, loads the data source paths and fills the applicator
' list from the snapshot tables. The flags ServiceHistoryReport, ConnectionLogReport and
' RequalificationReport switch the window between the snapshot-based applicator locator and the
' journal-based views. GenerateReportOtherThanPriority and ShowSelectedADM branch on these flags,
' and ClickEventsDisabled mutes the list's events while it is rebound. The priority reports hide
' this window and open the viewer and its settings window. Translation looks up a control's
' current text in any language column of the table and replaces it with the chosen language's
' column.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents OffsetLabel2 As System.Windows.Forms.Label
    Friend WithEvents MCLabel As System.Windows.Forms.Label
    Friend WithEvents CyclesToRequalLabel As System.Windows.Forms.Label
    Friend WithEvents MIDLabel As System.Windows.Forms.Label
    Friend WithEvents EarlyWarningDaysTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EarlyWarningCycLabel As System.Windows.Forms.Label
    Friend WithEvents ReportCellNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EarlyWarningDaysLabel As System.Windows.Forms.Label
    Friend WithEvents CellNameLabel As System.Windows.Forms.Label
    Friend WithEvents LastForceAlarmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DBPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LastForceAlarmLabel As System.Windows.Forms.Label
    Friend WithEvents DBLabel As System.Windows.Forms.Label
    Friend WithEvents ViewForceLimitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DBVersionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ForceLmtLabel As System.Windows.Forms.Label
    Friend WithEvents DBVerLabel As System.Windows.Forms.Label
    Friend WithEvents IPAddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IPLabel As System.Windows.Forms.Label


#Region "Constants, Variables and Settings Declarations"


    ''' <summary>
    ''' Translation file field that backs the first Other Language item. Field 1 is English, so
    ''' OtherLanguage1 uses field 2 and OtherLanguage9 uses field 10.
    ''' </summary>
    Public Const StartingIndexForTranslationfileSearch As Short = 2
    ''' <summary>
    ''' Each line of the translation file, split on tabs. It is Nothing when no file is loaded, and
    ''' TranslateInfoText then returns its input unchanged.
    ''' </summary>
    Public WholeTranslationFile As List(Of String())
    Private delimiter As String
    ''' <summary>
    ''' Row 0 of the translation file, the language names. It is an empty list when no file was
    ''' read.
    ''' </summary>
    Public languagearray As List(Of String)
    ''' <summary>
    ''' Copied as text from View Settings each time a journal view is rebuilt. DisplayJournalData
    ''' reuses the ignore value, and the numeric check happens where the values are used.
    ''' </summary>
    Private IgnoreDataOlderThanValue As String
    Private HighlightDataOlderThanValue As String
    Private mRow As Integer
    Private mPage As Integer
    Private NumberOfPages As Integer

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Start"

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The request code comes from the volume serial number of drive C:. Where it cannot be
        ' read the check fails, and the program runs as Lite.
        Dim Licensed As Boolean
        ' Any exception from the check is swallowed, so Licensed keeps its default False and the
        ' program falls back to the Lite settings below.
        Try
            Licensed = License.LicensedValidationCheck()
        Catch ex As Exception
        End Try
        If Licensed Then
            KeyWindow.EnableProFeatures()
        Else
            SoftwareVersion = "Lite"
            MaxDBConnectionLimit = 5
        End If
        ProdVersion = My.Application.Info.Version.ToString
        ' Only the date part of the executable's last write time is kept.
        Installer_DOB = IO.File.GetLastWriteTime(Application.ExecutablePath).Date
        LocationVisualizationPath = My.Settings.LocationVisualizationPath
        logodropfile = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "logo.jpg"
        ' The translation file must be read before ChooseLanguage, which clamps the stored index
        ' against languagearray. With no file, the index falls back to 1 (English).
        LoadTranslationFile(My.Settings.TranslationFilePath)
        ChooseLanguage(My.Settings.LanguageIndex)
        LoadSourcePaths()
        ' The first list is ordered by the Master ID item, the same option that Reconnect uses.
        GenerateReportOtherThanPriority(ADMasterIDToolStripMenuItem)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox(TranslateInfoText("Factory Tooling Overview") & " " & ProdVersion & " " & SoftwareVersion, MsgBoxStyle.Information, TranslateInfoText("About"))
    End Sub

#End Region

#Region "Data sources and the applicator locator"

    Private Sub ConnectToToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToToolStripMenuItem.Click
        ' The dialog edits SourcePaths in place, so Cancel puts back the sources as they were saved.
        Dim SavedSourcePaths As New List(Of String)(SourcePaths)
        ' Only a result other than OK rolls the sources back. OK keeps the edits the dialog
        ' already made to SourcePaths.
        If DataSourceDialog.ShowDialog() <> DialogResult.OK Then
            SourcePaths.Clear()
            SourcePaths.AddRange(SavedSourcePaths)
            ' SourcePaths is a plain List and raises no change events, so the list box's currency
            ' manager is refreshed by hand to match the restored count.
            CType(DataSourceDialog.DataSourcesListBox.BindingContext(SourcePaths), CurrencyManager).Refresh()
        End If
    End Sub

    Private Sub ReconnectDataSourcesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReconnectDataSourcesToolStripMenuItem.Click
        ' If a journal view is open, GenerateReportOtherThanPriority rebuilds that view instead
        ' and ignores the ordering item passed here.
        LoadSourcePaths()
        GenerateReportOtherThanPriority(ADMasterIDToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' The six ordering items share this handler. If a journal view is active, the locator layout
    ''' is restored first: flags cleared, View Settings closed, the grid reset to the five component
    ''' columns, and the detail boxes re-enabled. Then the clicked item is passed on as the ordering
    ''' choice.
    ''' </summary>
    Private Sub OrderBy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADMasterIDToolStripMenuItem.Click, ADMasterCountToolStripMenuItem.Click, ADTimestampToolStripMenuItem.Click, ADLastKnownLocationToolStripMenuItem.Click, ADCellNameToolStripMenuItem.Click, ADDatabasePathToolStripMenuItem.Click
        If ServiceHistoryReport Or ConnectionLogReport Or RequalificationReport Then
            ServiceHistoryReport = False
            ConnectionLogReport = False
            RequalificationReport = False
            HistoryReportSettings.Close()
            HideSettingsToolStripMenuItem.Enabled = False
            ReportTitleLabel.Text = TranslateInfoText("Applicator Locator")
            ' Clears the view code that the journal views set, for example "CL" for the connection
            ' log.
            HistoryReportTypeString = ""
            OtherReportDataGridView.Rows.Clear()
            OtherReportDataGridView.Columns.Clear()
            OtherReportDataGridView.Columns.AddRange(New DataGridViewColumn() {ComponentName, InspectionInterval, InspectionOKFor, ReplacementInterval, ReplacementOKFor})
            For Each box As Control In ADMDetailsGroupBox.Controls
                box.Enabled = True
            Next
            For Each box As Control In OperatorDetailsGroupBox.Controls
                box.Enabled = True
            Next
        End If
        GenerateReportOtherThanPriority(sender)
    End Sub

    ''' <summary>
    ''' Rebuilds the current view of the main window from the data sources: the applicator list from
    ''' the snapshot tables, or the list of the journal view on screen.
    ''' </summary>
    Public Sub GenerateReportOtherThanPriority(ByVal SelectedOption As Object)
        ' Journal views are rebuilt from the journal tables, and SelectedOption is not used on
        ' that path.
        If ServiceHistoryReport Or ConnectionLogReport Or RequalificationReport Then
            GetAllDataFromEditsJournal()
            Exit Sub
        End If
        ' Unbinding, rebinding and setting index 0 all raise SelectedIndexChanged. The flag keeps
        ' those events from showing entries of a half-built list, and the detail view is drawn
        ' once at the end.
        ClickEventsDisabled = True
        HarvestDataFromAllSources_Snapshot(SelectedOption, New ReportType)
        ' Clearing DataSource first forces a real rebind, even though the same list object is
        ' assigned again.
        ADMsViewListBox.DataSource = Nothing
        ' A List cannot tell its cached CurrencyManager that it was filled again: Refresh brings the
        ' manager's position back inside the list, which Mono re-applies when the list is bound again.
        CType(ADMsViewListBox.BindingContext(FactoryADMListFromSnapshot), CurrencyManager).Refresh()
        ADMsViewListBox.DataSource = FactoryADMListFromSnapshot
        ' An empty list keeps index -1, so ShowSelectedADM only clears the grid and leaves at its
        ' bounds check.
        If ADMsViewListBox.Items.Count > 0 Then ADMsViewListBox.SelectedIndex = 0
        ClickEventsDisabled = False
        MouseClickANDSelectedIndexChangedSub()
    End Sub

    ''' <summary>
    ''' Click and SelectedIndexChanged both lead here, so both pass through the ClickEventsDisabled
    ''' guard.
    ''' </summary>
    Private Sub ADMsViewListBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ADMsViewListBox.Click, ADMsViewListBox.SelectedIndexChanged
        MouseClickANDSelectedIndexChangedSub()
    End Sub

    Public Sub MouseClickANDSelectedIndexChangedSub()
        If Not ClickEventsDisabled Then ShowSelectedADM()
    End Sub

    ''' <summary>
    ''' Shows the picked list entry in the view on screen.
    ''' </summary>
    Private Sub ShowSelectedADM()
        ' The grid is cleared in every view before the branch. An out-of-range selection therefore
        ' ends with an empty grid while the text boxes keep their last values.
        OtherReportDataGridView.Rows.Clear()
        If RequalificationReport Then
            DisplayRequalificationData()
            Exit Sub
        End If
        If ServiceHistoryReport Or ConnectionLogReport Then
            DisplayJournalData()
            Exit Sub
        End If
        ' Guards against -1 (no selection) and against an index left over from a longer list.
        If ADMsViewListBox.SelectedIndex < 0 Or ADMsViewListBox.SelectedIndex >= FactoryADMListFromSnapshot.Count Then Exit Sub
        Dim ADM As SnapshotBody = FactoryADMListFromSnapshot(ADMsViewListBox.SelectedIndex)
        MasterIDTextBox.Text = ADM.MasterID
        MasterCountTextBox.Text = ADM.MasterCount
        LastLocationTextBox.Text = ADM.LastKnownLocation
        ReportCellNameTextBox.Text = ADM.CellName
        DBPathTextBox.Text = ADM.DBLink
        DBVersionTextBox.Text = ADM.DBVersion
        TimeStampTextBox.Text = ADM.TimeStamp
        ViewOffSetTextBox.Text = ADM.Offset
        NextRequalificationDateTextBox.Text = ADM.RTServiceDueDate
        IPAddressTextBox.Text = ADM.IPAddress
        ViewForceLimitTextBox.Text = ADM.Force_Limit
        LastForceAlarmTextBox.Text = ADM.LastForceAlarm
        CyclesToRequalificationTextBox.Text = ADM.RequalificationOKFor
        DaysToRequalificationTextBox.Text = ADM.RTServiceOKForDays
        EarlyWarningCyclesTextBox.Text = ADM.EarlyWarningCycles
        EarlyWarningDaysTextBox.Text = ADM.EarlyWarningDays
        MainOperatorNameTextBox.Text = ADM.MaintenanceOperatorID
        OperatorOneNameTextBox.Text = ADM.OperatorOneID
        OperatorTwoNameTextBox.Text = ADM.OperatorTwoID
        MainEngineerTimeStampTextBox.Text = ADM.MainOpIDTimeStamp
        OperatorTimeStampTextBox.Text = ADM.OpIDTimeStamp
        AdditionalIDTextBox1.Text = ADM.Tag1
        AdditionalIDTextBox2.Text = ADM.Tag2
        AdditionalIDTextBox3.Text = ADM.Tag3
        AdditionalIDTextBox4.Text = ADM.Tag4
        AdditionalIDTextBox5.Text = ADM.Tag5
        ' Only components with a non-blank name get a row. Each row's back colour comes from
        ' ColourTheLine with the row index returned by Add.
        For Each Part As SnapshotBody.Perishable In ADM.component
            If Part IsNot Nothing AndAlso Part.Name.Trim <> "" Then
                Dim Row As Integer = OtherReportDataGridView.Rows.Add(Part.Name, Part.InspectionInterval, Part.InspectionOKFor, Part.ReplacementInterval, Part.ReplacementOKFor)
                OtherReportDataGridView.Rows(Row).DefaultCellStyle.BackColor = ColourTheLine(Row)
                OtherReportDataGridView.Rows(Row).DefaultCellStyle.ForeColor = Color.Black
            End If
        Next
        VisualizeTheLocation(ADM.LastKnownLocation)
        ' The picture is chosen by the last two characters of SIDstring. If neither ending
        ' matches, the previous image stays.
        If ADM.SIDstring.EndsWith("06") Then ElementPictureBox.Image = My.Resources.eTag_Image
        If ADM.SIDstring.EndsWith("1D") Then ElementPictureBox.Image = My.Resources.ADM_Image
    End Sub

#End Region

#Region "Service history, connection log and requalification detail"

    ''' <summary>
    ''' Both menu items share this handler, and the sender decides which journal view opens.
    ''' </summary>
    Private Sub HistoryReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoryReportToolStripMenuItem.Click, ConnectionLogToolStripMenuItem.Click
        ' Preset enables the Include group, shows View Settings and clears the grid. The lines
        ' below then set the flags and narrow the Include group for the connection log.
        PresetHistoryAndConnectionSettings()

        RequalificationReport = False
        ' Exactly one of the two flags ends up True, and RequalificationReport is forced False.
        ServiceHistoryReport = sender Is HistoryReportToolStripMenuItem
        ConnectionLogReport = sender Is ConnectionLogToolStripMenuItem
        ' The connection log holds only CONNECTED rows, whatever the Include boxes say.
        HistoryReportSettings.IncludeGroupBox.Enabled = ServiceHistoryReport

        ReportTitleLabel.Text = TranslateInfoText(If(ServiceHistoryReport, "Service history", "Connection log"))

        ' View Settings' Update builds the view and its settings code from the Include boxes.
        HistoryReportSettings.GenerateReportButton.PerformClick()
        ' Set after the Update click so that it replaces the code the Update built.
        If ConnectionLogReport Then HistoryReportTypeString = "CL"
        ' The logo goes back to the picture box's initial image, and its source caption is
        ' cleared.
        LogoPictureBox.Image = LogoPictureBox.InitialImage
        PictureSourceLabel.Text = ""
    End Sub

    ''' <summary>
    ''' Opens View Settings beside the main window with the stored choices, and empties the report
    ''' grid for the journal view that follows.
    ''' </summary>
    Public Sub PresetHistoryAndConnectionSettings()
        ' Every Include checkbox and both day limits are restored from My.Settings. The day limits
        ' are stored and shown as text.
        With HistoryReportSettings
            .HRDCheckBox.Checked = My.Settings.HRDChecked
            .HCCheckBox.Checked = My.Settings.HCChecked
            .HCRCheckBox.Checked = My.Settings.HCRChecked
            .HMIDCheckBox.Checked = My.Settings.HMIDChecked
            .HSIDCheckBox.Checked = My.Settings.HSIDChecked
            .HONCheckBox.Checked = My.Settings.HONChecked
            .HCIDCheckBox.Checked = My.Settings.HCIDChecked
            .HFCheckBox.Checked = My.Settings.HFChecked
            .HCHFCheckBox.Checked = My.Settings.HCHFChecked
            .HCHTCheckBox.Checked = My.Settings.HCHTChecked
            .HRCheckBox.Checked = My.Settings.HRChecked
            .HCNCheckBox.Checked = My.Settings.HCNChecked
            .HDBPCheckBox.Checked = My.Settings.HDBPChecked
            .HDBVCheckBox.Checked = My.Settings.HDBVChecked
            .IgnoreDataOlderThanTextBox.Text = My.Settings.IgnoreHistoryDataOlderThan_Days
            .HighlightDataOlderThanTextBox.Text = My.Settings.HighlightHistoryDataOlderThan_Days
            .IncludeGroupBox.Enabled = True
            .StartPosition = FormStartPosition.Manual
            ' Places View Settings against the main window's right edge, level with its top.
            .Location = New Point(Me.Right, Me.Top)
            .Show()
        End With
        HideSettingsToolStripMenuItem.Enabled = True
        HideSettingsToolStripMenuItem.Text = TranslateInfoText("Hide Settings")
        OtherReportDataGridView.Rows.Clear()
        ' The grid is left with no columns. GetAllDataFromEditsJournal adds the columns the chosen
        ' view needs.
        OtherReportDataGridView.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Reads the journal view's rows from every source with the View Settings choices, lists its
    ''' ADMs and shows the picked one.
    ''' </summary>
    Public Sub GetAllDataFromEditsJournal()
        ' Read at rebuild time. Later picks in the list reuse these copies, not the live text
        ' boxes.
        IgnoreDataOlderThanValue = HistoryReportSettings.IgnoreDataOlderThanTextBox.Text
        HighlightDataOlderThanValue = HistoryReportSettings.HighlightDataOlderThanTextBox.Text
        ' Unbinding first keeps the list from showing the old entries while the journal lists are
        ' refilled.
        ADMsViewListBox.DataSource = Nothing
        OtherReportDataGridView.Rows.Clear()
        OtherReportDataGridView.Columns.Clear()
        If RequalificationReport Then
            OtherReportDataGridView.Columns.Add("TimeStamp", TranslateInfoText("TimeStamp"))
            OtherReportDataGridView.Columns.Add("OperatorsName", TranslateInfoText("OperatorsName"))
            OtherReportDataGridView.Columns.Add("CellName", TranslateInfoText("CellName"))
            ' Besides the three named columns, 30 blank-headed columns "column0" to "column29" are
            ' added for the requalification detail.
            For ColumnLoop As Integer = 0 To 29
                OtherReportDataGridView.Columns.Add("column" & ColumnLoop, "")
            Next
            HarvestDataFromRequalJournal()
            ' Orders the requalification journal with both day limits and fills
            ' RequalificationADMListFromJournal, which is bound below.
            RequalificationLogOrdering(RequalificationJournalData, IgnoreDataOlderThanValue, HighlightDataOlderThanValue)
            CType(ADMsViewListBox.BindingContext(RequalificationADMListFromJournal), CurrencyManager).Refresh()
            ADMsViewListBox.DataSource = RequalificationADMListFromJournal
        Else
            ' Shown and Fields are parallel arrays. Checkbox i controls a column bound to the
            ' JournalBody property Fields(i), named after the checkbox text. With only HRD and
            ' HMID ticked, the grid gets two columns bound to TimeStamp and MasterID. A new field
            ' needs an entry at the same position in both arrays.
            Dim Shown As CheckBox() = {HistoryReportSettings.HRDCheckBox, HistoryReportSettings.HCCheckBox, HistoryReportSettings.HCRCheckBox, HistoryReportSettings.HMIDCheckBox, HistoryReportSettings.HSIDCheckBox, HistoryReportSettings.HONCheckBox, HistoryReportSettings.HCIDCheckBox, HistoryReportSettings.HFCheckBox, HistoryReportSettings.HCHFCheckBox, HistoryReportSettings.HCHTCheckBox, HistoryReportSettings.HRCheckBox, HistoryReportSettings.HCNCheckBox, HistoryReportSettings.HDBPCheckBox, HistoryReportSettings.HDBVCheckBox}
            Dim Fields As String() = {"TimeStamp", "Count", "CycleRemaining", "MasterID", "SIDstring", "OperatorsName", "ComponentID", "Field", "ChangedFrom", "ChangedTo", "Reason", "CellName", "DBLink", "DBVersion"}
            For ColumnLoop As Integer = 0 To Fields.Length - 1
                If Shown(ColumnLoop).Checked Then OtherReportDataGridView.Columns.Add(New DataGridViewTextBoxColumn With {.Name = Shown(ColumnLoop).Text, .HeaderText = Shown(ColumnLoop).Text, .DataPropertyName = Fields(ColumnLoop)})
            Next
            Dim IncludedRows As New List(Of JournalBody)
            ' Rows are filtered before ordering, so HistoryAndConnectionLogOrdering and the list
            ' it builds see only rows of this view.
            For Each Row As JournalBody In HarvestDataFromAllSources_Journal()
                If JournalRowIncluded(Row) Then IncludedRows.Add(Row)
            Next
            HistoryAndConnectionLogOrdering(IncludedRows, IgnoreDataOlderThanValue, HighlightDataOlderThanValue)
            CType(ADMsViewListBox.BindingContext(FactoryADMListFromJournal), CurrencyManager).Refresh()
            ADMsViewListBox.DataSource = FactoryADMListFromJournal
        End If
        ' Shows whichever entry the rebinding left selected. The bounds checks inside cover an
        ' empty list.
        ShowSelectedADM()
    End Sub

    ''' <summary>
    ''' Whether a journal row belongs to the view on screen: the connection log takes CONNECTED rows,
    ''' the service history the kinds that Include ticks (servicing, other = CONNECTED,
    ''' configuration = the rest).
    ''' </summary>
    Private Function JournalRowIncluded(ByVal Row As JournalBody) As Boolean
        ' The connection log ignores the Include boxes. ServiceEvent is tested before Field, so a
        ' servicing row whose Field is CONNECTED counts as servicing, not as an other event.
        If ConnectionLogReport Then Return Row.Field = "CONNECTED"
        If Row.ServiceEvent Then Return HistoryReportSettings.ServicingEventsCheckBox.Checked
        If Row.Field = "CONNECTED" Then Return HistoryReportSettings.OtherEventsCheckBox.Checked
        Return HistoryReportSettings.ConfigurationEventsCheckBox.Checked
    End Function

    Private Sub DisplayJournalData()
        ' Guards against no selection and against an index beyond the rebuilt list.
        If ADMsViewListBox.SelectedIndex < 0 Or ADMsViewListBox.SelectedIndex >= FactoryADMListFromJournal.Count Then Exit Sub
        Dim ADM As JournalBody = FactoryADMListFromJournal(ADMsViewListBox.SelectedIndex)
        ' Every text box in both detail groups is blanked. Only Master ID and cell name are filled
        ' again for journal rows.
        For Each Box As TextBox In ADMDetailsGroupBox.Controls.OfType(Of TextBox).Concat(OperatorDetailsGroupBox.Controls.OfType(Of TextBox))
            Box.Text = ""
        Next
        MasterIDTextBox.Text = ADM.MasterID
        ReportCellNameTextBox.Text = ADM.CellName
        SelectedADMHistory.Clear()
        ' Scans the whole journal, not the list entries, and applies the view filter and the age
        ' limit again for the picked MasterID. A row is kept when today's OA date minus the limit
        ' is below the row's OA date: with a limit of 30 and today at 45000, a row at 44969.5 is
        ' dropped and one at 44975 is kept. A non-numeric limit turns the age filter off.
        For Each Row As JournalBody In FactoryJournalData
            ' Rows past the ignore limit are left out, as HistoryAndConnectionLogOrdering does.
            If Row.MasterID = ADM.MasterID AndAlso JournalRowIncluded(Row) AndAlso (Not IsNumeric(IgnoreDataOlderThanValue) OrElse (Date.Today.ToOADate - CDbl(IgnoreDataOlderThanValue)) < Row.TimeStamp.ToOADate) Then
                SelectedADMHistory.Add(Row)
            End If
        Next
        ' The picked applicator's rows are sorted by time stamp with ADMcomparerbyTimeStamp_J
        ' before they are shown.
        SelectedADMHistory.Sort(New ADMcomparerbyTimeStamp_J)
        For j As Integer = 0 To SelectedADMHistory.Count - 1
            Dim Values As New List(Of Object)
            For Each Column As DataGridViewColumn In OtherReportDataGridView.Columns
                ' CallByName reads the JournalBody property named by each column's
                ' DataPropertyName, so the cell values follow the order of the columns.
                Values.Add(CallByName(SelectedADMHistory(j), Column.DataPropertyName, CallType.Get))
            Next
            OtherReportDataGridView.Rows.Add(Values.ToArray)
            OtherReportDataGridView.Rows(j).DefaultCellStyle.BackColor = ColourTheLine(j)
            ' Rows flagged ToOld get brown text. All others get black.
            OtherReportDataGridView.Rows(j).DefaultCellStyle.ForeColor = If(SelectedADMHistory(j).ToOld, Color.Brown, Color.Black)
        Next
    End Sub

    Private Sub HideSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideSettingsToolStripMenuItem.Click
        ' Toggles View Settings and sets the menu text to the action now available, translated.
        If HistoryReportSettings.Visible Then
            HistoryReportSettings.Visible = False
            HideSettingsToolStripMenuItem.Text = TranslateInfoText("Show Settings")
        Else
            HistoryReportSettings.Visible = True
            HideSettingsToolStripMenuItem.Text = TranslateInfoText("Hide Settings")
        End If
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Uses the print dialog of PriorityReportViewer. The margins are in hundredths of an inch
        ' and the page is landscape.
        PriorityReportViewer.ReportPrintDialog.Document = OtherReportPrintDocument
        OtherReportPrintDocument.DefaultPageSettings.Landscape = True
        OtherReportPrintDocument.DefaultPageSettings.Margins.Bottom = 15
        OtherReportPrintDocument.DefaultPageSettings.Margins.Left = 10
        OtherReportPrintDocument.DefaultPageSettings.Margins.Right = 10
        OtherReportPrintDocument.DefaultPageSettings.Margins.Top = 10
        If PriorityReportViewer.ReportPrintDialog.ShowDialog() = DialogResult.OK Then
            ' The print preview leaves its own controller on the document.
            OtherReportPrintDocument.PrintController = New Printing.StandardPrintController
            OtherReportPrintDocument.Print()
        End If
    End Sub

#End Region

#Region "Priority reports"

    ''' <summary>
    ''' Opens the priority report that the sender names, or from the viewer's Main View Window item
    ''' closes the viewer and its settings and brings the main window back.
    ''' </summary>
    Public Sub PreSetReportView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EngineeringOverviewApplicatorLevelInfoToolStripMenuItem.Click, PurchasingOverviewComponentLevelInfoToolStripMenuItem.Click, ShoppingListToolStripMenuItem.Click
        ' The viewer's Main View Window item also comes here. It clears both report flags and
        ' closes the settings and the viewer without building a report.
        If sender Is PriorityReportViewer.MainReportViewToolStripMenuItem Then
            EngineeringReport = False
            PurchasingReport = False
            PriorityReportSettings.Close()
            PriorityReportViewer.Close()
            Exit Sub
        End If
        ' Engineering comes only from the two engineering items. Every other sender, the shopping
        ' list included, gives the purchasing report.
        EngineeringReport = sender Is EngineeringOverviewApplicatorLevelInfoToolStripMenuItem Or sender Is PriorityReportViewer.EngineeringReportViewToolStripMenuItem
        PurchasingReport = Not EngineeringReport
        ' Components are grouped only for the two shopping list items.
        PriorityReportSettings.GroupComponentsCheckBox.Checked = sender Is ShoppingListToolStripMenuItem Or sender Is PriorityReportViewer.ShoppingListToolStripMenuItem
        ' The steps run in a set order: this window is hidden, the viewer and its settings are
        ' shown, the radio buttons are preset (and regrouped for the shopping list), and only then
        ' is the report generated.
        Me.Hide()
        PriorityReportViewer.Show()
        PriorityReportSettings.Show()
        PriorityReportSettings.PreselectRadioButtons()
        ' The stored choices above are the component level's: the shopping list takes its own again.
        If PriorityReportSettings.GroupComponentsCheckBox.Checked Then PriorityReportSettings.PreselectRadioButtonsForGroupedComponents()
        PriorityReportSettings.TriggerPriorityReportGenerator()
    End Sub

#End Region

#Region "Languages"

    ''' <summary>
    ''' Reads the translation file: one row a line, fields separated by a tab. Row 0 names the
    ''' languages (field 1 English, then up to nine others), which name the Other Language items.
    ''' </summary>
    Private Sub LoadTranslationFile(ByVal FilePath As String)
        ' The nine Other Language items map in order to fields 2 to 10 of row 0.
        Dim OtherLanguages As ToolStripMenuItem() = {OtherLanguage1ToolStripMenuItem, OtherLanguage2ToolStripMenuItem, OtherLanguage3ToolStripMenuItem, OtherLanguage4ToolStripMenuItem, OtherLanguage5ToolStripMenuItem, OtherLanguage6ToolStripMenuItem, OtherLanguage7ToolStripMenuItem, OtherLanguage8ToolStripMenuItem, OtherLanguage9ToolStripMenuItem}
        ' Cleared before reading, so a missing file leaves no table from an earlier file, and
        ' TranslateInfoText then passes texts through.
        WholeTranslationFile = Nothing
        languagearray = New List(Of String)
        If FilePath <> "" AndAlso My.Computer.FileSystem.FileExists(FilePath) Then
            delimiter = vbTab
            WholeTranslationFile = New List(Of String())
            For Each Line As String In IO.File.ReadAllLines(FilePath)
                WholeTranslationFile.Add(Line.Split(delimiter))
            Next
            ' Only row 0, the header of language names, goes into languagearray.
            If WholeTranslationFile.Count > 0 Then languagearray.AddRange(WholeTranslationFile(0))
        End If
        For Item As Integer = 0 To OtherLanguages.Length - 1
            Dim Field As Integer = StartingIndexForTranslationfileSearch + Item
            ' An item is hidden when its field lies beyond row 0 or is blank. A header of four
            ' fields (0 to 3) shows OtherLanguage1 and OtherLanguage2 and hides the other seven.
            OtherLanguages(Item).Available = Field < languagearray.Count AndAlso languagearray(Field).Trim <> ""
            If OtherLanguages(Item).Available Then OtherLanguages(Item).Text = languagearray(Field)
        Next
    End Sub

    Private Sub BrowseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseToolStripMenuItem.Click
        Dim TranslationFileDialog As New OpenFileDialog
        TranslationFileDialog.Title = TranslateInfoText("Translation file")
        If TranslationFileDialog.ShowDialog() = DialogResult.OK Then
            My.Settings.TranslationFilePath = TranslationFileDialog.FileName
            My.Settings.Save()
            ' English is chosen, and the window is translated with the table still loaded, before
            ' the new file is read. The new file then sets which language items appear.
            ChooseLanguage(1)
            LoadTranslationFile(My.Settings.TranslationFilePath)
        End If
    End Sub

    Private Sub Language_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishLanguageToolStripMenuItem.Click, OtherLanguage1ToolStripMenuItem.Click, OtherLanguage2ToolStripMenuItem.Click, OtherLanguage3ToolStripMenuItem.Click, OtherLanguage4ToolStripMenuItem.Click, OtherLanguage5ToolStripMenuItem.Click, OtherLanguage6ToolStripMenuItem.Click, OtherLanguage7ToolStripMenuItem.Click, OtherLanguage8ToolStripMenuItem.Click, OtherLanguage9ToolStripMenuItem.Click
        ' The item's position in the Language menu plus one gives the language index: English at
        ' position 0 gives 1, and OtherLanguage1 at position 1 gives 2. The menu order must
        ' therefore follow the file's field order.
        ChooseLanguage(LanguageToolStripMenuItem.DropDownItems.IndexOf(sender) + 1)
    End Sub

    ''' <summary>
    ''' Makes the language in field LanguageIndex of the translation file the program's language,
    ''' ticks its item and translates the main window.
    ''' </summary>
    Private Sub ChooseLanguage(ByVal LanguageIndex As Integer)
        ' An index below 1, or at or past the number of header fields, becomes 1. Math.Max keeps 1
        ' valid when no file is loaded. With five header fields, indices 1 to 4 stand and 7
        ' becomes 1.
        If LanguageIndex < 1 Or LanguageIndex >= Math.Max(languagearray.Count, 2) Then LanguageIndex = 1
        For Each Item As ToolStripItem In LanguageToolStripMenuItem.DropDownItems
            If TypeOf Item Is ToolStripMenuItem Then CType(Item, ToolStripMenuItem).Checked = False
        Next
        ' Uses the same menu-order rule as Language_Click to find the item for the index.
        Dim Chosen As ToolStripMenuItem = LanguageToolStripMenuItem.DropDownItems(LanguageIndex - 1)
        Chosen.Checked = True
        My.Settings.LanguageIndex = LanguageIndex
        ' The item's control name is stored, not its displayed language name.
        My.Settings.LanguageName = Chosen.Name
        My.Settings.Save()
        ' Retranslates the whole main window. TranslateInfoText matches any language column, so
        ' texts already in another language are found again.
        TranslateControlTree(Me)
    End Sub

    ''' <summary>
    ''' Gives the text of the row that holds s in any language, in the chosen language: in English
    ''' where that field is empty, and s itself where no row holds it.
    ''' </summary>
    Public Function TranslateInfoText(ByVal s As String) As String
        ' With no table loaded, or no text to look up, the input is returned unchanged.
        If WholeTranslationFile Is Nothing Or s = "" Then Return s
        ' Row 0, the header, and field 0 of each row are never matched. The first row holding an
        ' exact, case-sensitive match wins.
        For Row As Integer = 1 To WholeTranslationFile.Count - 1
            Dim Fields As String() = WholeTranslationFile(Row)
            For Field As Integer = 1 To Fields.Length - 1
                If Fields(Field) = s Then
                    ' For a row with fields {k, "About", "Info", ""} and s = "Info": index 2 gives
                    ' "Info", while index 3 (an empty field) and any index past the row's end give
                    ' "About".
                    If My.Settings.LanguageIndex < Fields.Length AndAlso Fields(My.Settings.LanguageIndex) <> "" Then Return Fields(My.Settings.LanguageIndex)
                    Return Fields(1)
                End If
            Next
        Next
        Return s
    End Function

    Public Sub TranslateControlText(ByVal c As Control)
        c.Text = TranslateInfoText(c.Text)
    End Sub

    ''' <summary>
    ''' Translates a window: its controls, their children and the items of its menus. Boxes that hold
    ''' data keep their text.
    ''' </summary>
    Private Sub TranslateControlTree(ByVal c As Control)
        ' Text boxes, list controls and grids keep their data and are not walked into, so their
        ' children are skipped too.
        If TypeOf c Is TextBoxBase Or TypeOf c Is ListControl Or TypeOf c Is DataGridView Then Exit Sub
        TranslateControlText(c)
        ' ToolStrip items are not in Controls, so menus and tool strips are walked through their
        ' Items.
        If TypeOf c Is ToolStrip Then
            For Each Item As ToolStripItem In CType(c, ToolStrip).Items
                TranslateMenuItem(Item)
            Next
        End If
        For Each Child As Control In c.Controls
            TranslateControlTree(Child)
        Next
    End Sub

    Private Sub TranslateMenuItem(ByVal Item As ToolStripItem)
        ' Items in the Language menu, apart from English and Browse, keep the language names read
        ' from the file.
        If Item.OwnerItem Is LanguageToolStripMenuItem And Item IsNot EnglishLanguageToolStripMenuItem And Item IsNot BrowseToolStripMenuItem Then Exit Sub
        Item.Text = TranslateInfoText(Item.Text)
        ' Submenus are translated recursively through their DropDownItems.
        If TypeOf Item Is ToolStripDropDownItem Then
            For Each SubItem As ToolStripItem In CType(Item, ToolStripDropDownItem).DropDownItems
                TranslateMenuItem(SubItem)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The other windows are translated on request with the same rules as the main window.
    ''' </summary>
    Public Sub KeyWindowTranslationUpdate()
        TranslateControlTree(KeyWindow)
    End Sub

    Public Sub HistoryRepSettingsTranslationUpdate()
        TranslateControlTree(HistoryReportSettings)
    End Sub

    ''' <summary>
    ''' Both priority report windows are translated together.
    ''' </summary>
    Public Sub PriorityRepSettingsTranslationUpdate()
        TranslateControlTree(PriorityReportViewer)
        TranslateControlTree(PriorityReportSettings)
    End Sub

#End Region

End Class
