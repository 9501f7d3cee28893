Imports System.IO
Imports System.Reflection
Imports FactoryToolingOverview

''' <summary>Issue 5: engineering overview, purchasing overview, shopping list, their rates, the RTF save.</summary>
<Collection("UI")>
Public Class PriorityReportTests
    ''' <summary>
    ''' Every journal timestamp in these tests is counted back from this one instant. That way "days
    ''' before now" means the same thing in every test of the class.
    ''' </summary>
    Private Shared ReadOnly Start As Date = Now

    ''' <summary>A v6 tool (more: its extra columns) and its CONNECTED rows: (days before now, count) pairs.</summary>
    Private Shared Function Adm(ByVal db As AdmDatabase, ByVal id As String, ByVal used As Long(), ByVal ParamArray more() As Object) As AdmDatabase
        ' The tool's count is the count of the last pair. For Daily's arrays this is the newest
        ' journal count, so the count stored on the tool and the newest CONNECTED row agree.
        db.Tool("S" & id, id, "Line 1", used(used.Length - 1), more)
        ' Walks the array in (days, count) pairs, so it must have an even length. With an odd
        ' length, used(i + 1) runs past the end.
        For i = 0 To used.Length - 1 Step 2
            ' Each pair becomes one CONNECTED journal row, tied to the tool by both its SID and
            ' its MasterID.
            db.Row("ToolingEditsJournal", "Timestamp", Start.AddDays(-used(i)), "Count", used(i + 1), "SID", "S" & id, "MasterID", id, "Field", "CONNECTED")
        Next
        Return db
    End Function

    ''' <summary>Six CONNECTED rows a day apart, the newest `newest` days ago, rising by rate a day.</summary>
    Private Shared Function Daily(ByVal rate As Long, Optional ByVal newest As Long = 1) As Long()
        ' The pairs come out oldest first. For example, Daily(300) gives (6,1000), (5,1300),
        ' (4,1600), (3,1900), (2,2200), (1,2500): five one-day steps of 300, and the tool's count
        ' is 2500.
        Return Enumerable.Range(0, 6).SelectMany(Function(k) {newest + 5 - k, 1000 + rate * k}).ToArray()
    End Function

    ''' <summary>What the settings window loads: inspection cycles and days, mean rate, no extra columns.</summary>
    Private Shared Sub Prefs(Optional ByVal requal As Boolean = False, Optional ByVal highlight As Long = 365, Optional ByVal usesBelow As Long = 100, Optional ByVal olderThan As Long = 1050)
        ' These values are written to the saved settings before WithMainWindow starts the window,
        ' so the report reads them when it opens.
        With Settings()
            ' Only cycles until inspection is always on. Cycles until cycle-limited
            ' requalification is on only when requal is passed.
            .CheckBoxCycRem = True : .CheckBoxNoOfCyclesTillInspection = True : .CheckBoxNoOfCyclesTillReplacement = False : .CheckBoxNoOfCyclesTillRequalification = requal
            .CheckBoxDaysRem = True : .ChekBoxNoOfDaysRemIns = True : .ChekBoxNoOfDaysRemRep = False : .CheckBoxNoOfDaysRemCycleLimitedRequ = requal : .CheckBoxNoOfDaysRemTimeLimitedRequ = False
            .RadMean = True : .RadHarmonic_mean = False : .RadMedian = False : .RadMax = False : .RadMin = False : .RadWMA = False : .RadEMA = False
            .CheckBoxAppID = True : .CheckBoxEarlyWarn = False : .RadLocation = False : .RadRecDate = False : .ShowBlankADMs = False
            .SetEarlyWarningCyclesTicked = False : .SetEarlyWarningDaysTicked = False : .ShowSubCyclesAsColumns = False : .ShowSubDaysAsColumns = False
            ' These are the three numbers the report settings show. By default they are a 365-day
            ' highlight age, a 100-use cut-off and a 1050-day cut-off.
            .HighlightPriorityDataOlderThan_Days = highlight : .IgnorePriorityUsesBelow_Cycles = usesBelow : .IgnorePriorityDataOlderThan_Days = olderThan
            ' Saving here lets the values outlast this With block and reach the next start.
            .Save()
        End With
    End Sub

    ''' <summary>Behind the licence check, clicks a Priority Report item, runs body, then Switch to > Main View Window.</summary>
    Private Shared Sub WithReport(ByVal sources() As AdmDatabase, ByVal item As Func(Of MainForm, ToolStripMenuItem), ByVal body As Action(Of MainForm, DataGridView))
        ' The empty string is the pictures folder, so no location pictures are set.
        WithMainWindow("", sources, Sub(w)
                                        ' The report items sit behind the licence check.
                                        ' Professional features are enabled before any item is
                                        ' clicked.
                                        Dialogs().KeyWindow.EnableProFeatures()
                                        Try
                                            ' MessageBoxes gathers any message box the click
                                            ' raises, so the click must open the report silently.
                                            Assert.Empty(MessageBoxes(AddressOf item(w).PerformClick))
                                            ' Opening a report hides the main window.
                                            Assert.False(w.Visible)
                                            ' Every test body works on the one grid the viewer
                                            ' fills, whichever report was chosen.
                                            body(w, Dialogs().PriorityReportViewer.PriorityReportDataGridView)
                                        Finally
                                            ' ToList copies the open viewers first, because each
                                            ' click closes a form and changes
                                            ' Application.OpenForms while the loop is running.
                                            For Each viewer In Application.OpenForms.OfType(Of PriorityReportViewer).ToList()
                                                viewer.MainReportViewToolStripMenuItem.PerformClick()
                                            Next
                                            ' Resetting both flags keeps one test's unlocked
                                            ' features from leaking into the next test.
                                            EnablePurchasingRep = False : EnableHistAndPrioRep = False  ' as a Lite start has them
                                        End Try
                                    End Sub)
    End Sub

    ''' <summary>Each row: the given columns' values, then its text colour.</summary>
    Private Shared Function Rows(ByVal grid As DataGridView, ByVal ParamArray columns() As String) As String()
        ' Convert.ToString turns an empty cell into "", so a blank column leaves adjacent spaces.
        ' For example, "N-1   300 Black" has two blank cells between the applicator and the rate.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", columns.Select(Function(c) Convert.ToString(r.Cells(c).Value))) & " " & r.DefaultCellStyle.ForeColor.Name).ToArray()
    End Function

    <Fact>
    Sub EngineeringOverviewOneRowPerAdmWithCyclesDaysAndColours()
        ' A 30-day highlight age makes E-4, last seen 40 days ago, older than the limit.
        Prefs(highlight:=30)
        Dim a = New AdmDatabase("eng-a.data", "Cell A", "6")
        Adm(a, "E-1", Daily(300), "ComponentName_1", "Crimper", "InspectionOKFor_1", 250, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)  ' 0 days: red
        Adm(a, "E-2", Daily(300), "ComponentName_1", "Crimper", "InspectionOKFor_1", 2000, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)  ' 6 days <= 10: orange
        Adm(a, "E-3", Daily(100), "ComponentName_1", "Crimper", "InspectionOKFor_1", 900, "EarlyWarningCycles", 1000, "EarlyWarningDays", 5)  ' 900 cycles <= 1000: orange
        Dim b = New AdmDatabase("eng-b.data", "Cell B", "6")
        Adm(b, "E-4", Daily(300, 40), "ComponentName_1", "Anvil", "InspectionOKFor_1", 9000, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)  ' last seen 40 days ago: brown
        Adm(b, "E-5", Daily(200), "ComponentName_1", "Anvil", "InspectionOKFor_1", 9000, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)
        WithReport({a, b}, Function(w) w.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem,
                   Sub(w, grid)
                       ' The engineering overview shows exactly these four columns, in this order.
                       Assert.Equal({"Applicator", "Cycles Remaining", "Days Remaining", "At Daily Usage Rate"}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                       ' Days remaining are cycles divided by the rate, rounded down: 250\300=0,
                       ' 2000\300=6, 900\100=9, 9000\300=30, 9000\200=45. Rows from both databases
                       ' appear in one list sorted by days remaining.
                       Assert.Equal({"E-1 250 0 300 Red", "E-2 2000 6 300 Orange", "E-3 900 9 100 Orange", "E-4 9000 30 300 Brown", "E-5 9000 45 200 Black"},
                                    Rows(grid, "Applicator", "Cycles Remaining", "Days Remaining", "At Daily Usage Rate"))
                   End Sub)
    End Sub

    <Fact>
    Sub PurchasingOverviewOneRowPerComponent()
        ' Replacement limits are set on P-1 but are not ticked, so they never become the lesser
        ' value.
        Prefs(requal:=True)  ' cycles and days: the lesser of inspection and cycle-limited requalification
        Dim db = New AdmDatabase("purchasing.data", "Cell P", "6")
        Adm(db, "P-1", Daily(300), "ComponentName_1", "Crimper", "ComponentName_2", "Anvil", "ComponentName_3", "Knife",
            "InspectionOKFor_1", 2000, "InspectionOKFor_2", 4000, "InspectionOKFor_3", 6000, "ReplacementOKFor_1", 30000, "ReplacementOKFor_2", 60000,
            "ReplacementOKFor_3", 90000, "RequalificationOKFor", 5000, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)
        ' P-2 sets no early-warning values.
        Adm(db, "P-2", Daily(200), "ComponentName_1", "Anvil", "InspectionOKFor_1", 1000)
        ' Each component has its own row. Crimper has 2000\300=6 days, which is 10 or fewer, so it
        ' is orange. Anvil has 4000\300=13. Knife has its 6000 inspection limit capped by the 5000
        ' requalification limit, giving 16 days. P-2's Anvil has 1000\200=5 days. The rows are
        ' sorted by days.
        WithReport({db}, Function(w) w.PurchasingOverviewComponentLevelInfoToolStripMenuItem,
                   Sub(w, grid) Assert.Equal({"Anvil P-2 1000 5 200 Black", "Crimper P-1 2000 6 300 Orange", "Anvil P-1 4000 13 300 Black", "Knife P-1 5000 16 300 Black"},
                                          Rows(grid, "Component", "Applicator", "Cycles Remaining", "Days Remaining", "At Daily Usage Rate")))
    End Sub

    <Fact>
    Sub ShoppingListGroupsComponentsInWarningWithReplacementsOfTheLastYear()
        Prefs()
        ' The same early-warning limits of 1000 cycles and 10 days are appended to every tool's
        ' extra columns.
        Dim ew = {"EarlyWarningCycles", 1000, "EarlyWarningDays", 10}
        Dim a = New AdmDatabase("shop-a.data", "Cell A", "6")
        ' Crimper 800 <= 1000 cycles, Knife 2400 \ 300 = 8 <= 10 days; Anvil 200 days is fine.
        Adm(a, "S-1", Daily(300), {"ComponentName_1", "Crimper", "ComponentName_2", "Anvil", "ComponentName_3", "Knife",
            "ReplacementOKFor_1", 800, "ReplacementOKFor_2", 60000, "ReplacementOKFor_3", 2400}.Concat(ew).ToArray())
        ' S-2 runs at 200 a day. Its Crimper has 500 cycles, which is 1000 or fewer, so it is in
        ' warning; its Anvil is not.
        Dim b = New AdmDatabase("shop-b.data", "Cell B", "6")
        Adm(b, "S-2", Daily(200), {"ComponentName_1", "Crimper", "ComponentName_2", "Anvil", "ReplacementOKFor_1", 500, "ReplacementOKFor_2", 90000}.Concat(ew).ToArray())
        ' S-3's Crimper has 50000 cycles, or 166 days at 300 a day, so it raises no warning.
        Adm(b, "S-3", Daily(300), {"ComponentName_1", "Crimper", "ReplacementOKFor_1", 50000}.Concat(ew).ToArray())
        ' These journal rows carry a ComponentID and a Field but no Count, so they record edits
        ' rather than usage.
        Dim edit = Sub(db As AdmDatabase, id As String, days As Integer, component As String, field As String) db.Row("ToolingEditsJournal", "Timestamp", Start.AddDays(-days), "SID", "S" & id, "MasterID", id, "ComponentID", component, "Field", field)
        ' Only the "Replaced" edits can count as components used. The "Inspected" and "Replacement
        ' Interval" rows stand beside them in the same journal.
        edit(a, "S-1", 30, "Crimper", "Replaced") : edit(a, "S-1", 10, "Knife", "Replaced") : edit(a, "S-1", 5, "Crimper", "Inspected") : edit(a, "S-1", 3, "Knife", "Replacement Interval")
        edit(b, "S-2", 100, "Crimper", "Replaced") : edit(b, "S-3", 400, "Crimper", "Replaced") : edit(b, "S-2", 20, "Anvil", "Replaced")  ' 400 days: not in the last 12 months
        WithReport({a, b}, Function(w) w.ShoppingListToolStripMenuItem,
                   Sub(w, grid)
                       ' Opening the shopping list ticks the grouping box, which folds components
                       ' of the same name into one row.
                       Assert.True(Dialogs().PriorityReportSettings.GroupComponentsCheckBox.Checked)
                       Assert.Equal({"Component", "Number of warnings in range", "Number of components used in the last 12 months"}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                       ' Crimper has two warnings, on S-1 and S-2, and two replacements within a
                       ' year, at 30 and 100 days. Knife has one of each. Anvil was replaced 20
                       ' days ago but is in no warning, so it gets no row.
                       Assert.Equal({"Crimper 2 2 Black", "Knife 1 1 Black"}, Rows(grid, "Component", "Number of warnings in range", "Number of components used in the last 12 months"))
                   End Sub)
    End Sub

    <Fact>
    Sub RateStatisticsOfOneJournalAndTheChosenRate()
        Prefs()
        Dim db = New AdmDatabase("rates.data", "Cell K", "6")
        ' Rates 300, 50 (under 100: dropped), 400, 100 (kept), 340.
        Adm(db, "K-1", {10, 1000, 8, 1600, 7, 1650, 5, 2450, 4, 2550, 1, 3570}, "ComponentName_1", "Crimper", "InspectionOKFor_1", 3200)
        Adm(db, "K-2", {3, 1000, 2, 1050, 1, 1100}, "ComponentName_1", "Crimper", "InspectionOKFor_1", 3200)  ' every rate under 100: blank
        ' These statistic columns appear in the same order as the radio buttons and rates below.
        Dim stats = {"Mean", "HarmMean", "Median", "Min", "Max", "WMA", "EMA"}
        WithReport({db}, Function(w) w.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem,
                   Sub(w, grid)
                       Dim settings = Dialogs().PriorityReportSettings
                       ' Showing the sub-rates adds one column per statistic, so all seven appear
                       ' whichever radio button is chosen.
                       settings.ShowSubRatesCheckBox.Checked = True
                       Dim radios = {settings.RadioMean, settings.RadioHarmonic_mean, settings.RadioMedian, settings.RadioMin, settings.RadioMax, settings.RadioWeightedMovAve, settings.RadioExpMovAve}
                       ' The numbers come from the four kept rates of 300, 400, 100 and 340. The
                       ' median is (300+340)/2=320, the minimum is 100 and the maximum is 400. The
                       ' mean of 315 matches the kept steps' 2520 uses over their 8 days.
                       Dim rates = {315, 213, 320, 100, 400, 276, 280}
                       For i = 0 To radios.Length - 1
                           radios(i).Checked = True
                           ' Each radio choice takes effect only when Update is clicked.
                           Assert.Empty(MessageBoxes(AddressOf settings.Update_Btn.PerformClick))
                           ' K-1's row holds all seven statistics, then the chosen rate, then 3200
                           ' divided by that rate, rounded down, for example 3200\213=15. Cutting
                           ' at the last space drops the colour name. K-2's nine blank cells leave
                           ' just their eight separating spaces.
                           Assert.Equal({String.Join(" ", rates) & $" {rates(i)} {3200 \ rates(i)}", New String(" "c, 8)},
                                        Rows(grid, stats.Concat({"At Daily Usage Rate", "Days Remaining"}).ToArray()).Select(Function(r) r.Substring(0, r.LastIndexOf(" "))))
                       Next
                   End Sub)
    End Sub

    <Fact>
    Sub SavedRtfHoldsTheRowsAndTheSettingsCode()
        ' These three numbers come back as 30H, 50CC and 900CD in the saved settings code.
        Prefs(highlight:=30, usesBelow:=50, olderThan:=900)
        Dim db = New AdmDatabase("save.data", "Cell R", "6")
        Adm(db, "R-1", Daily(300), "ComponentName_1", "Crimper", "InspectionOKFor_1", 2000, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)
        Adm(db, "R-2", Daily(200), "ComponentName_1", "Crimper", "InspectionOKFor_1", 9000, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)
        ' The report is saved next to the test databases, in AdmDatabase.Folder.
        Dim file = Path.Combine(AdmDatabase.Folder, "report.rtf")
        WithReport({db}, Function(w) w.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem,
                   Sub(w, grid)
                       Dim viewer = Dialogs().PriorityReportViewer
                       ' The timer in AnswerSaveDialog types the path and clicks save while the
                       ' Save click waits on the dialog.
                       AnswerSaveDialog(viewer.ReportSaveDialog, file, AddressOf viewer.SaveToolStripMenuItem.PerformClick)
                       Dim rtf = IO.File.ReadAllText(file)
                       ' The header row is written in bold, one cell per grid column.
                       Assert.Contains("\b Applicator\cell Cycles Remaining\cell Days Remaining\cell At Daily Usage Rate\cell \b0", rtf)
                       Assert.Contains("\cf2\trowd", rtf)  ' the orange row
                       ' R-1 has 2000\300=6 days, which is 10 or fewer, so this is the orange row
                       ' checked above.
                       Assert.Contains("\b R-1\cell 2000\cell 6\cell 300\cell \b0", rtf)
                       ' R-2 has 9000\200=45 days and stays uncoloured.
                       Assert.Contains("\b R-2\cell 9000\cell 45\cell 200\cell \b0", rtf)
                       Assert.Contains("Report settings code: IOc, IOd, 30H, 50CC, 900CD, FalseIDC.", rtf)
                       ' A second Save writes the report again, not the main window's grid.
                       AnswerSaveDialog(viewer.ReportSaveDialog, file & "2", AddressOf viewer.SaveToolStripMenuItem.PerformClick)
                       Assert.Contains("\b R-2\cell 9000\cell 45\cell 200\cell \b0", IO.File.ReadAllText(file & "2"))
                       ' Sixteen columns, the most a saved report holds, are saved with no message.
                       Dim settings = Dialogs().PriorityReportSettings
                       ' Together these five boxes add columns until the grid holds sixteen.
                       For Each box In {settings.ShowSubRatesCheckBox, settings.ShowSubCyclesCheckBox, settings.CheckEarlyWarning, settings.CheckLocation, settings.CheckRecordDate}
                           box.Checked = True
                       Next
                       ' Update rebuilds the grid with the newly ticked columns.
                       Assert.Empty(MessageBoxes(AddressOf settings.Update_Btn.PerformClick))
                       Assert.Equal(16, grid.ColumnCount)
                       AnswerSaveDialog(viewer.ReportSaveDialog, file & "3", AddressOf viewer.SaveToolStripMenuItem.PerformClick)
                       ' The third save still writes the data rows after the wider header.
                       Assert.Contains("\b R-2\cell 9000\cell", IO.File.ReadAllText(file & "3"))
                   End Sub)
    End Sub

    <Fact>
    Sub CutOffBoxesWithoutANumberTakeTheFallbacks()
        Prefs()
        ' Every step of 50 uses a day falls below the 100-use cut-off saved by Prefs.
        Dim db = Adm(New AdmDatabase("cutoff.data", "Cell U", "6"), "U-1", Daily(50), "ComponentName_1", "Crimper", "InspectionOKFor_1", 1000)
        WithReport({db}, Function(w) w.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem,
                   Sub(w, grid)
                       Dim settings = Dialogs().PriorityReportSettings
                       ' Empty boxes, then text and spaces in these boxes and the highlight box.
                       For Each typed In {({"", "", "365"}), ({"abc", "   ", "x"})}
                           settings.CutOffCyclesBox.Text = typed(0)
                           settings.CutOffDaysBox.Text = typed(1)
                           settings.HighlightDaysBox.Text = typed(2)
                           ' Boxes that are empty or hold no number raise no message; the
                           ' fallbacks are taken without one.
                           Assert.Empty(MessageBoxes(AddressOf settings.Update_Btn.PerformClick))
                           ' Uses of 50 a day count once the 100 of the box is gone: 1000 cycles last 20 days.
                           Assert.Equal({"U-1 1000 20 50 Black"}, Rows(grid, "Applicator", "Cycles Remaining", "Days Remaining", "At Daily Usage Rate"))
                       Next
                   End Sub)
    End Sub

    <Fact>
    Sub GlobalThresholdWithoutANumberWarnsAndUsesTheAdmsOwn()
        Prefs()
        ' T-1 runs at 100 a day, so its 900 cycles last 9 days. That is more than its 5-day
        ' warning, so only the cycle limit can colour it.
        Dim db = Adm(New AdmDatabase("threshold.data", "Cell T", "6"), "T-1", Daily(100), "ComponentName_1", "Crimper", "InspectionOKFor_1", 900, "EarlyWarningCycles", 1000, "EarlyWarningDays", 5)
        WithReport({db}, Function(w) w.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem,
                   Sub(w, grid)
                       Dim settings = Dialogs().PriorityReportSettings
                       For Each typed In {"", "abc"}
                           ' The box is ticked again on each pass, so both the empty text and the
                           ' text "abc" meet a ticked override.
                           settings.CheckBoxEW0.Checked = True
                           settings.UsersEarlyWarningCyclesBox.Text = typed
                           ' Update refuses each non-number and shows this one message.
                           Assert.Equal({"Please enter a new Early Warning value or unselect this option to use ADM's settings."}, MessageBoxes(AddressOf settings.Update_Btn.PerformClick))
                           Assert.Equal({"T-1 900 Orange"}, Rows(grid, "Applicator", "Cycles Remaining"))  ' 900 <= the ADM's 1000
                           ' The refused value leaves the saved flag as Prefs wrote it.
                           Assert.False(Program.Settings.SetEarlyWarningCyclesTicked)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Sub DaysRemainingOfANoneLimitIsBlank()
        Prefs()
        ' N-1 has only a replacement limit, and replacement columns are off, so it has no ticked
        ' limit to count down.
        Dim db = Adm(New AdmDatabase("nolimit.data", "Cell N", "6"), "N-1", Daily(300), "ComponentName_1", "Crimper", "ReplacementOKFor_1", 5000)
        WithReport({db}, Function(w) w.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem,
                   Sub(w, grid)
                       ' Cycles and days stay blank, but the rate of 300 is still shown.
                       Assert.Equal({"N-1   300 Black"}, Rows(grid, "Applicator", "Cycles Remaining", "Days Remaining", "At Daily Usage Rate"))
                       ' Switching to the purchasing view keeps the blanks and adds the component
                       ' name.
                       Assert.Empty(MessageBoxes(AddressOf Dialogs().PriorityReportViewer.PurchasingReportViewToolStripMenuItem.PerformClick))
                       Assert.Equal({"Crimper N-1   300 Black"}, Rows(grid, "Component", "Applicator", "Cycles Remaining", "Days Remaining", "At Daily Usage Rate"))
                   End Sub)
    End Sub

    <Fact>
    Sub ShoppingListPresetListsAComponentDueByDays()
        Prefs()
        Settings.CheckBoxDaysRem = False : Settings.Save()  ' as fresh settings have it
        ' Die has 1500 cycles, which is over the 1000-cycle warning, but 1500\500=3 days is within
        ' 10. Only the days limit puts it in range.
        Dim db = Adm(New AdmDatabase("due.data", "Cell D", "6"), "D-1", Daily(500), "ComponentName_1", "Die", "ReplacementOKFor_1", 1500, "EarlyWarningCycles", 1000, "EarlyWarningDays", 10)
        WithReport({db}, Function(w) w.ShoppingListToolStripMenuItem,
                   Sub(w, grid)
                       ' The Die has one warning and no Replaced edits, so its used count is 0.
                       Assert.Equal({"Die 1 0 Black"}, Rows(grid, "Component", "Number of warnings in range", "Number of components used in the last 12 months"))
                       ' Days until replacement only, fixed: not the saved days until inspection.
                       Dim settings = Dialogs().PriorityReportSettings
                       Assert.Equal({False, False, True, False}, {settings.CheckBoxDaysTillInspection.Checked, settings.CheckBoxDaysTillInspection.Enabled,
                                                                  settings.CheckBoxDaysTillReplacement.Checked, settings.CheckBoxDaysTillReplacement.Enabled})
                   End Sub)
    End Sub

    <Fact>
    Sub PrintPreviewPagesAndTheirTotal()
        Prefs()
        ' Each tool gets nine components, C1 to C9, with inspection limits of 1000 to 9000 cycles.
        Dim components = Enumerable.Range(1, 9).SelectMany(Function(n) New Object() {"ComponentName_" & n, "C" & n, "InspectionOKFor_" & n, 1000 * n}).ToArray()
        Dim few = New AdmDatabase("print-27.data", "Cell P", "6")
        Dim many = New AdmDatabase("print-54.data", "Cell P", "6")
        ' few gets three tools and many gets six, so their purchasing overviews have 27 and 54
        ' component rows.
        For i = 1 To 6
            If i <= 3 Then Adm(few, "P-" & i, Daily(300), components)
            Adm(many, "P-" & i, Daily(300), components)
        Next
        ' The pages of the purchasing overview.
        For Each report In {(few, 27, {"False 0"}), (many, 54, {"True 2", "False 0"})}
            WithReport({report.Item1}, Function(w) w.PurchasingOverviewComponentLevelInfoToolStripMenuItem,
                       Sub(w, grid)
                           Assert.Equal(report.Item2, grid.RowCount)
                           Dim viewer = Dialogs().PriorityReportViewer
                           ' The preview dialog is closed as soon as it shows, and Answering
                           ' reports whether it appeared.
                           Assert.True(Answering("PrintPreviewDialog", Sub(preview) preview.Close(), AddressOf viewer.PrintPreviewToolStripMenuItem.PerformClick))
                           ' 27 rows print on one page. 54 rows take two pages, and the first page
                           ' reports a total of 2.
                           Assert.Equal(report.Item3, PreviewedPages(viewer.PriorityReportPrintDocument, viewer))
                       End Sub)
        Next
    End Sub

    ''' <summary>Runs action while a timer answers Mono's save dialog with fileName (Cancel if it stays open).</summary>
    Private Shared Sub AnswerSaveDialog(ByVal dialog As FileDialog, ByVal fileName As String, ByVal action As Action)
        ' Reads one of FileDialog's private instance fields by name, so the dialog's own combo box
        ' and buttons can be driven directly.
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        ' A fixed folder stops the dialog from opening in a folder it remembered from an earlier
        ' run.
        dialog.InitialDirectory = Path.GetDirectoryName(fileName)  ' not Mono's remembered one, maybe gone
        ' Counts only the ticks during which the dialog is visible.
        Dim shown = 0
        ' A Forms timer ticks on the UI thread, so it keeps running while the modal dialog holds
        ' that thread.
        Using answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick, Sub()
                                        Dim box = CType(field("fileNameComboBox"), ComboBox)
                                        ' Ticks before the dialog opens, or after it has been
                                        ' hidden, are ignored.
                                        If box.FindForm() Is Nothing OrElse Not box.FindForm().Visible Then Return
                                        shown += 1
                                        ' On the first visible tick, the full path is typed and
                                        ' save is clicked.
                                        If shown = 1 Then box.Text = fileName : CType(field("openSaveButton"), Button).PerformClick()
                                        ' At 100 ms a tick, about three seconds after the first
                                        ' visible tick the dialog is cancelled.
                                        If shown > 30 Then CType(field("cancelButton"), Button).PerformClick()  ' never hang the UI thread
                                    End Sub
            answer.Start()
            ' The action opens the dialog and returns once the timer's click closes it. The Using
            ' block then disposes the timer.
            Assert.Empty(MessageBoxes(action))
        End Using
    End Sub

    <Fact>
    Sub SwitchToPurchasingThenMainViewWindowBringsTheListBack()
        Prefs()
        Dim db = New AdmDatabase("switch.data", "Cell W", "6")
        ' W-1 has two components, so the two views list it differently.
        Adm(db, "W-1", Daily(300), "ComponentName_1", "Crimper", "ComponentName_2", "Anvil", "InspectionOKFor_1", 2000, "InspectionOKFor_2", 4000)
        WithReport({db}, Function(w) w.EngineeringOverviewApplicatorLevelInfoToolStripMenuItem,
                   Sub(w, grid)
                       ' The engineering overview shows one row per tool, with the lesser limit of
                       ' 2000.
                       Assert.Equal({"W-1 2000 Black"}, Rows(grid, "Applicator", "Cycles Remaining"))
                       Dim viewer = Dialogs().PriorityReportViewer
                       ' Switching views in the viewer raises no message.
                       Assert.Empty(MessageBoxes(AddressOf viewer.PurchasingReportViewToolStripMenuItem.PerformClick))
                       ' The purchasing view splits W-1 into one row per component, sorted by
                       ' cycles.
                       Assert.Equal({"Crimper W-1 2000 Black", "Anvil W-1 4000 Black"}, Rows(grid, "Component", "Applicator", "Cycles Remaining"))
                       viewer.MainReportViewToolStripMenuItem.PerformClick()
                       Assert.Equal({CType(w, Form)}, Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible))  ' viewer and settings closed
                       ' The main window's list comes back with W-1 only.
                       Assert.Equal({"W-1"}, Listed(w))
                       ' The main window also shows W-1's ID in its ID box.
                       Assert.Equal("W-1", w.MasterIDTextBox.Text)
                   End Sub)
    End Sub
End Class
