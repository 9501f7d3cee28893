' Builds the priority report grid. It first checks that at least one data source exists, then
' records the current report settings in a short summary string, harvests snapshot data, and
' rebuilds the grid's full column set. Next it passes journal data to the application-level or
' component-level ordering routine, and finally trims columns according to the settings dialog's
' checkboxes. Column names are fixed English keys and only the header text is translated, so
' lookups and removals by name work in any language. All columns exist while the ordering routines
' run; removal happens only afterwards. SnapshotBody holds one snapshot record's fields, and its
' ToString yields the MasterID.
Imports FactoryToolingOverview.Globals
Imports System.ComponentModel

Partial Module Globals

    ''' <summary>
    ''' Both parameters are passed ByRef but are never reassigned here. ServiceReportSettings
    ''' supplies the thresholds used below, and SelectedOption goes straight to the snapshot
    ''' harvest.
    ''' </summary>
    Public Sub GetRightDataForPriorityRep(ByRef ServiceReportSettings As ReportType, ByRef SelectedOption As Object)
        '############################################################################
        '## Fetch up to date settings, and fetch run data from all data sources    ##
        '############################################################################
        If SourcePaths.Count = 0 Then
            ' The message joins two translated pieces with a period and a line break. The Exit Sub
            ' that follows leaves the grid, the summary string and all harvested data exactly as
            ' they were.
            MsgBox(MainForm.TranslateInfoText("You must first add at least one data source") &
                   ". " & vbNewLine &
                   MainForm.TranslateInfoText("You can do this from the 'Setup/Data Sources...' menu"),
                   MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Four settings become one summary string, each value followed by a tag and built with &
        ' concatenation. For example, 30 highlight days, 100 ignored uses and 90 ignored days give
        ' "30H, 100CC, 90CD, ", then the LastMasterIDChange value and "IDC". Only the last entry
        ' has no trailing comma and space.
        PrioritySettingsString = ServiceReportSettings.HighlightDataOlderThanDays & "H, "
        PrioritySettingsString = PrioritySettingsString & ServiceReportSettings.NoDR.CalculationRate.IgnoreUsesBelow & "CC, "
        PrioritySettingsString = PrioritySettingsString & ServiceReportSettings.NoDR.CalculationRate.IgnoreDataOlderThan & "CD, "
        PrioritySettingsString = PrioritySettingsString & ServiceReportSettings.NoDR.CalculationRate.LastMasterIDChange & "IDC"

        ' The snapshot harvest runs before the wait cursor is shown and before the grid is
        ' cleared, so a slow harvest happens with the previous report still on screen.
        HarvestDataFromAllSources_Snapshot(SelectedOption, ServiceReportSettings)

        '##############################################################################
        '## Delete existing rows and columns from data grid view in run time dialog 1 ##
        '##############################################################################

        Cursor.Current = Cursors.WaitCursor

        ' Rows and columns are both cleared so each run rebuilds the full column set from nothing
        ' instead of adding a second copy of every column on top of the previous run's.
        PriorityReportViewer.PriorityReportDataGridView.Rows.Clear()
        PriorityReportViewer.PriorityReportDataGridView.Columns.Clear()

        PriorityReportViewer.PriorityReportDataGridView.AllowUserToOrderColumns = True
        PriorityReportViewer.PriorityReportDataGridView.AllowUserToResizeColumns = True
        PriorityReportViewer.PriorityReportDataGridView.AutoGenerateColumns = True
        PriorityReportViewer.PriorityReportDataGridView.EnableHeadersVisualStyles = True


        ' Fill mode spreads the visible columns across the grid's width, so every column removed
        ' further down makes the remaining ones wider.
        PriorityReportViewer.PriorityReportDataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


        ' The Component column exists only in purchasing mode and is placed first. In
        ' engineering-only mode it is never added, so the later existence check finds Nothing and
        ' skips its removal.
        If PurchasingReport = True Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Component", MainForm.TranslateInfoText("Component"))
        End If
        ' The first argument is the column name used by every later Item and Remove call; only the
        ' second, the header text, goes through translation.
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Applicator", MainForm.TranslateInfoText("Applicator"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Cycles Remaining", MainForm.TranslateInfoText("Cycles Remaining"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Inspection OKFor (Cycles)", MainForm.TranslateInfoText("Insp.OKFor(Cycles)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Replacement OKFor (Cycles)", MainForm.TranslateInfoText("Repl.OKFor(Cycles)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Requalification OKFor (Cycles)", MainForm.TranslateInfoText("Requal.OKFor(Cycles)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Early Warning (Cycles)", MainForm.TranslateInfoText("EarlyWarning(Cycles)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Days Remaining", MainForm.TranslateInfoText("Days Remaining"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("At Daily Usage Rate", MainForm.TranslateInfoText("Daily Usage Rate"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Mean", MainForm.TranslateInfoText("Mean"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("HarmMean", MainForm.TranslateInfoText("HarmMean"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Median", MainForm.TranslateInfoText("Median"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Min", MainForm.TranslateInfoText("Min"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Max", MainForm.TranslateInfoText("Max"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("WMA", MainForm.TranslateInfoText("WMA"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("EMA", MainForm.TranslateInfoText("EMA"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Inspection OKFor (Days)", MainForm.TranslateInfoText("Insp.OKFor(Days)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Replacement OKFor (Days)", MainForm.TranslateInfoText("Repl.OKFor(Days)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Requalification OKFor (Days)", MainForm.TranslateInfoText("Requal.OKFor(Days)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Time Limited Requalification (Days)", MainForm.TranslateInfoText("TimeLimitedRequal.OKFor(Days)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Early Warning (Days)", MainForm.TranslateInfoText("EarlyWarning(Days)"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Last Location", MainForm.TranslateInfoText("Last Location"))
        PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Last Recorded", MainForm.TranslateInfoText("Last Recorded"))
        ' The two purchasing-only count columns are appended last. Unlike the others, they survive
        ' the trimming below only when grouping is ticked.
        If PurchasingReport = True Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Number of warnings in range", MainForm.TranslateInfoText("Number of warnings in range"))
        End If
        If PurchasingReport = True Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Add("Number of components used in the last 12 months", MainForm.TranslateInfoText("Number of components used in the last 12 months"))
        End If

        '#############################################################################
        '## Retrieve sorted lists of source data that falls within the date picker  ##
        '## Populate the sorted lists with latest run data at the right time point  ##
        '## Priority   :source data stored in text files will be more up to date    ##
        '#############################################################################

        If EngineeringReport = True Then
            ' Each mode harvests journal data separately. If both EngineeringReport and
            ' PurchasingReport are True, the journal is harvested twice and both ordering routines
            ' run against the same grid. CType requires the harvested object to be a List(Of
            ' JournalBody) at run time.
            Dim AllDataSourcesSorted = CType(HarvestDataFromAllSources_Journal(), List(Of JournalBody))
            ' The three thresholds are passed both as separate arguments and inside
            ' ServiceReportSettings itself.
            PriorityOrderingAppLevel(AllDataSourcesSorted, ServiceReportSettings.NoDR.CalculationRate.IgnoreDataOlderThan, ServiceReportSettings.HighlightDataOlderThanDays, ServiceReportSettings.NoDR.CalculationRate.IgnoreUsesBelow, ServiceReportSettings)
        End If
        If PurchasingReport = True Then
            Dim AllDataSourcesSorted = CType(HarvestDataFromAllSources_Journal(), List(Of JournalBody))
            PriorityOrderingComponentLevel(AllDataSourcesSorted, ServiceReportSettings.NoDR.CalculationRate.IgnoreDataOlderThan, ServiceReportSettings.HighlightDataOlderThanDays, ServiceReportSettings.NoDR.CalculationRate.IgnoreUsesBelow, ServiceReportSettings)
        End If


        '########################################################
        '## Delete columns from the data grid view as required ##
        '########################################################

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Component") Is Nothing) Then
            ' The Component column depends only on CheckCompID and not on grouping. In a grouped
            ' purchasing report it therefore stays whenever that box is ticked.
            If PriorityReportSettings.CheckCompID.Checked = False Then
                PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Component")
            End If
        End If

        ' AndAlso binds tighter than Or, so this reads as (column exists AndAlso app-ID unchecked)
        ' Or grouping ticked. The existence check covers only the first part, and grouping alone
        ' triggers the removal. The same shape repeats in the tests that follow.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Applicator") Is Nothing) AndAlso PriorityReportSettings.CheckAppID.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Applicator")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Cycles Remaining") Is Nothing) AndAlso PriorityReportSettings.CheckCyclesRem.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Cycles Remaining")
        End If

        ' The cycle sub-column is removed unless ShowSubCyclesCheckBox is both Enabled and
        ' Checked. For example, a box that is ticked but disabled still removes it. The And here
        ' evaluates both properties, which have no side effects.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Inspection OKFor (Cycles)") Is Nothing) AndAlso PriorityReportSettings.CheckBoxCyclesTillInspection.Checked = False Or Not (PriorityReportSettings.ShowSubCyclesCheckBox.Enabled And PriorityReportSettings.ShowSubCyclesCheckBox.Checked) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Inspection OKFor (Cycles)")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Replacement OKFor (Cycles)") Is Nothing) AndAlso PriorityReportSettings.CheckBoxCyclesTillReplacement.Checked = False Or Not (PriorityReportSettings.ShowSubCyclesCheckBox.Enabled And PriorityReportSettings.ShowSubCyclesCheckBox.Checked) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Replacement OKFor (Cycles)")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Requalification OKFor (Cycles)") Is Nothing) AndAlso PriorityReportSettings.CheckBoxCyclesTillRequalification.Checked = False Or Not (PriorityReportSettings.ShowSubCyclesCheckBox.Enabled And PriorityReportSettings.ShowSubCyclesCheckBox.Checked) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Requalification OKFor (Cycles)")
        End If

        ' Early Warning (Cycles) also depends on CheckCyclesRem, so it is hidden whenever Cycles
        ' Remaining is unticked, even if CheckEarlyWarning is ticked.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Early Warning (Cycles)") Is Nothing) AndAlso PriorityReportSettings.CheckEarlyWarning.Checked = False Or PriorityReportSettings.CheckCyclesRem.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Early Warning (Cycles)")
        End If

        ' Days Remaining and At Daily Usage Rate share the same CheckDaysRem and grouping test, so
        ' they always appear or vanish together.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Days Remaining") Is Nothing) AndAlso PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Days Remaining")
        End If
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("At Daily Usage Rate") Is Nothing) AndAlso PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("At Daily Usage Rate")
        End If
        ' Here parentheses group the two checkbox tests. The seven rate statistics, Mean through
        ' EMA, therefore show only when Days Remaining and ShowSubRatesCheckBox are both ticked
        ' and grouping is off.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Mean") Is Nothing) AndAlso (PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.ShowSubRatesCheckBox.Checked = False) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Mean")
        End If
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("HarmMean") Is Nothing) AndAlso (PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.ShowSubRatesCheckBox.Checked = False) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("HarmMean")
        End If
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Median") Is Nothing) AndAlso (PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.ShowSubRatesCheckBox.Checked = False) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Median")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Min") Is Nothing) AndAlso (PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.ShowSubRatesCheckBox.Checked = False) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Min")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Max") Is Nothing) AndAlso (PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.ShowSubRatesCheckBox.Checked = False) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Max")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("WMA") Is Nothing) AndAlso (PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.ShowSubRatesCheckBox.Checked = False) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("WMA")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("EMA") Is Nothing) AndAlso (PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.ShowSubRatesCheckBox.Checked = False) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("EMA")
        End If
        ' Each days sub-column needs CheckDaysRem, its own checkbox, and ShowSubDaysCheckBox both
        ' enabled and checked. Failing any one of these, or ticking grouping, removes it.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Inspection OKFor (Days)") Is Nothing) AndAlso PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.CheckBoxDaysTillInspection.Checked = False Or Not (PriorityReportSettings.ShowSubDaysCheckBox.Enabled And PriorityReportSettings.ShowSubDaysCheckBox.Checked) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Inspection OKFor (Days)")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Replacement OKFor (Days)") Is Nothing) AndAlso PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.CheckBoxDaysTillReplacement.Checked = False Or Not (PriorityReportSettings.ShowSubDaysCheckBox.Enabled And PriorityReportSettings.ShowSubDaysCheckBox.Checked) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Replacement OKFor (Days)")
        End If

        ' Requalification OKFor (Days) is governed by CheckBoxCycleLimitedRequ, while the Time
        ' Limited column below is governed by CheckBoxTimeLimitedRequ; the two boxes are
        ' independent.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Requalification OKFor (Days)") Is Nothing) AndAlso PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.CheckBoxCycleLimitedRequ.Checked = False Or Not (PriorityReportSettings.ShowSubDaysCheckBox.Enabled And PriorityReportSettings.ShowSubDaysCheckBox.Checked) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Requalification OKFor (Days)")
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Time Limited Requalification (Days)") Is Nothing) AndAlso PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.CheckBoxTimeLimitedRequ.Checked = False Or Not (PriorityReportSettings.ShowSubDaysCheckBox.Enabled And PriorityReportSettings.ShowSubDaysCheckBox.Checked) Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Time Limited Requalification (Days)")
        End If


        ' Like its cycles counterpart, Early Warning (Days) is hidden whenever its parent column,
        ' here Days Remaining, is unticked.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Early Warning (Days)") Is Nothing) AndAlso PriorityReportSettings.CheckEarlyWarning.Checked = False Or PriorityReportSettings.CheckDaysRem.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Early Warning (Days)")
        End If
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Last Location") Is Nothing) AndAlso PriorityReportSettings.CheckLocation.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Last Location")
        End If
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Last Recorded") Is Nothing) AndAlso PriorityReportSettings.CheckRecordDate.Checked = False Or PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Last Recorded")
        End If

        ' This test has the inverted sense: the count columns are removed when grouping is off. A
        ' grouped purchasing report therefore shows only Component, if CheckCompID is ticked, and
        ' the two count columns, since every other column is removed by grouping.
        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Number of warnings in range") Is Nothing) Then
            If Not (PriorityReportSettings.GroupComponentsCheckBox.Checked) Then
                PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Number of warnings in range")
            End If
        End If

        If Not (PriorityReportViewer.PriorityReportDataGridView.Columns.Item("Number of components used in the last 12 months") Is Nothing) Then
            If Not (PriorityReportSettings.GroupComponentsCheckBox.Checked) Then
                PriorityReportViewer.PriorityReportDataGridView.Columns.Remove("Number of components used in the last 12 months")
            End If
        End If

        ' The event is raised only after the column set is final and both ordering routines have
        ' run.
        RaiseEvent RaiseWarnings(0)
        ' Both flags are only read in this method, never cleared here. Unlike the missing-source
        ' message at the top, these two messages are not translated.
        If InconsistentTimestamp = True Then
            MsgBox("Some data has been discarded because of inconsistent timestamp values", MsgBoxStyle.Critical, "Data Integrity Warning")
        End If
        If WrongDBVersion = True Then
            MsgBox("Some data has been discarded because of the wrong database version", MsgBoxStyle.Critical, "Wrong Database Version")
        End If

    End Sub

    Partial Public Class SnapshotBody
        ''' <summary>
        ''' The class is Partial and all its fields are public with no validation. Until a reader
        ''' sets them, strings are Nothing, Longs are 0 and DateTimes are DateTime.MinValue.
        ''' </summary>
        Public SIDstring As String
        Public MasterID As String
        Public Tag1 As String
        Public Tag2 As String
        Public Tag3 As String
        Public Tag4 As String
        Public Tag5 As String
        Public MasterCount As Long
        Public Offset As Long
        Public LastKnownLocation As String
        Public MaintenanceOperatorID As String
        Public OperatorOneID As String
        Public OperatorTwoID As String
        Public CellName As String
        Public DBLink As String
        Public DBVersion As String
        ''' <summary>
        ''' A record whose TimeStamp was never set holds DateTime.MinValue, which sorts before any
        ''' real time.
        ''' </summary>
        Public TimeStamp As DateTime
        ''' <summary>
        ''' Nine slots, 0 to 8, each Nothing until a reader fills it. Check a slot before use.
        ''' </summary>
        Public component(8) As Perishable
        Public RequalificationMark As Long
        Public RequalificationInterval As Long
        Public RequalificationOKFor As Long
        Public EarlyWarningCycles As Long
        Public EarlyWarningDays As Long

        Public RTServiceInterval As Long
        Public RTServiceOKForDays As Long
        Public RTServiceDue As Long
        ''' <summary>
        ''' This field, like LastForceAlarm and the two operator timestamps, starts at
        ''' DateTime.MinValue until it is assigned.
        ''' </summary>
        Public RTServiceDueDate As DateTime
        Public Force_Limit As Long
        Public LastForceAlarm As DateTime
        Public InspectionOKForString As String
        Public ReplacementOKForString As String
        Public RequalificationOKForString As String
        Public ADMResult As String
        Public IPAddress As String
        Public MainOpIDTimeStamp As DateTime
        Public OpIDTimeStamp As DateTime

        ''' <summary>
        ''' Only a Nothing MasterID maps to the "&lt;nothing&gt;" placeholder, so a list or debugger
        ''' showing records never receives a null string; any other value is returned unchanged.
        ''' </summary>
        Public Overrides Function ToString() As String
            If MasterID IsNot Nothing Then
                Return MasterID
            Else
                Return "<nothing>"
            End If
        End Function

    End Class


End Module
