''' <summary>
''' Turns the state of this form's tick boxes, radio buttons and number boxes into a
''' Globals.ReportType, stores that state in My.Settings and restores it on the next visit. Clicking
''' Update runs TriggerPriorityReportGenerator, which sets the shared ClickEventsDisabled flag,
''' builds the report type with GetReportType, hands it to GetRightDataForPriorityRep and then saves
''' the choices. GetReportType checks the number boxes and falls back to fixed defaults. It may
''' untick an early warning option after a message, and it calls SaveSettings before it returns. The
''' CheckedChanged handlers keep enabled states in step and set the shared
''' EarlyWarningCyclesFromUser and EarlyWarningDaysFromUser flags that GetReportType reads.
''' GroupComponentsCheckBox switches between a fixed grouped preset and the saved per-component
''' choices, which PreselectRadioButtons reloads after AntiGroupCheckBox has re-enabled every
''' control.
''' </summary>
Public Class PriorityReportSettings
    Public OrderedBy As String = "<unspecified>"

    ''' <summary>
    ''' The button only delegates, so any other caller of TriggerPriorityReportGenerator gets the
    ''' same build, fetch and save steps.
    ''' </summary>
    Private Sub Update_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_Btn.Click
        TriggerPriorityReportGenerator()
    End Sub

    ''' <summary>
    ''' Runs one report build. The wait cursor and ClickEventsDisabled are set first and restored
    ''' only after GetRightDataForPriorityRep and SaveSettingsForNextVisit have returned.
    ''' </summary>
    Sub TriggerPriorityReportGenerator()
        ClickEventsDisabled = True
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim reportTypeForDR As Globals.ReportType
        ' GetReportType is declared without a return type, so it returns Object, and this CType
        ' turns the result back into Globals.ReportType. It also writes My.Settings, and it may
        ' show a message and untick an early warning option before this line finishes.
        reportTypeForDR = CType(GetReportType(), Globals.ReportType)
        GetRightDataForPriorityRep(reportTypeForDR, MainForm.ReportToolStripMenuItem)
        ' ADMSelected is reset only after the data call, so GetRightDataForPriorityRep still sees
        ' the value it had when Update was clicked.
        ADMSelected = False
        ' This runs after the SaveSettings call inside GetReportType, so the tick states are
        ' written a second time. This pass is the one that also stores CheckBoxCompID, which
        ' SaveSettings leaves out.
        SaveSettingsForNextVisit()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ClickEventsDisabled = False
    End Sub

    ''' <summary>
    ''' Copies the tick, radio and early warning box states into My.Settings and saves them. Unlike
    ''' SaveSettings, it stores CheckBoxCompID but none of the four numeric limits; those are
    ''' written by GetReportType and SaveSettings.
    ''' </summary>
    Sub SaveSettingsForNextVisit()
        My.Settings.CheckBoxCycRem = CheckCyclesRem.Checked
        My.Settings.CheckBoxNoOfCyclesTillInspection = CheckBoxCyclesTillInspection.Checked
        My.Settings.CheckBoxNoOfCyclesTillReplacement = CheckBoxCyclesTillReplacement.Checked
        My.Settings.CheckBoxNoOfCyclesTillRequalification = CheckBoxCyclesTillRequalification.Checked
        My.Settings.CheckBoxDaysRem = CheckDaysRem.Checked
        My.Settings.CheckBoxNoOfDaysRemTimeLimitedRequ = CheckBoxTimeLimitedRequ.Checked
        My.Settings.CheckBoxNoOfDaysRemCycleLimitedRequ = CheckBoxCycleLimitedRequ.Checked
        My.Settings.ChekBoxNoOfDaysRemIns = CheckBoxDaysTillInspection.Checked
        My.Settings.ChekBoxNoOfDaysRemRep = CheckBoxDaysTillReplacement.Checked
        My.Settings.RadMean = RadioMean.Checked
        My.Settings.RadHarmonic_mean = RadioHarmonic_mean.Checked
        My.Settings.RadMedian = RadioMedian.Checked
        My.Settings.RadMax = RadioMax.Checked
        My.Settings.RadMin = RadioMin.Checked
        My.Settings.RadWMA = RadioWeightedMovAve.Checked
        My.Settings.RadEMA = RadioExpMovAve.Checked
        My.Settings.CheckBoxAppID = CheckAppID.Checked
        My.Settings.CheckBoxCompID = CheckCompID.Checked
        My.Settings.CheckBoxEarlyWarn = CheckEarlyWarning.Checked
        My.Settings.RadLocation = CheckLocation.Checked
        My.Settings.RadRecDate = CheckRecordDate.Checked
        My.Settings.SetEarlyWarningCyclesTicked = CheckBoxEW0.Checked
        ' The raw text is kept even when it is not a number, so the box reopens with exactly what
        ' was typed. The numeric threshold goes to UsersEarlyWarning in SaveSettings instead.
        My.Settings.SetEarlyWarningCyclesVal = UsersEarlyWarningCyclesBox.Text
        My.Settings.SetEarlyWarningDaysTicked = CheckBoxEW1.Checked
        My.Settings.SetEarlyWarningDaysVal = UsersEarlyWarningDaysBox.Text
        My.Settings.ShowBlankADMs = ShowBlankADMsCheckBox.Checked
        My.Settings.ShowSubCyclesAsColumns = ShowSubCyclesCheckBox.Checked
        My.Settings.ShowSubDaysAsColumns = ShowSubDaysCheckBox.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Reads the whole form into a new Globals.ReportType in this order: highlight age, days
    ''' remaining options, cycles remaining options, early warning, location, record date, then the
    ''' override threshold. Number boxes are checked with IsNumeric. A valid entry is also written
    ''' to My.Settings, and an invalid one is replaced by a default.
    ''' </summary>
    Function GetReportType()
        Dim GetTypeOfReport As New Globals.ReportType
        ' Only a number is taken as the day count; any other text, such as a blank, counts as blank.
        If IsNumeric(HighlightDaysBox.Text) Then
            ' The text is assigned as it stands, and the setting gets its CLng value, which rounds
            ' ties to even: "12.5" is saved as 12 and "13.5" as 14.
            GetTypeOfReport.HighlightDataOlderThanDays = HighlightDaysBox.Text
            My.Settings.HighlightPriorityDataOlderThan_Days = CLng(GetTypeOfReport.HighlightDataOlderThanDays)
        Else
            ' The fallback is written back into the box as well, so the user sees 365.
            ' SaveSettings later stores 365 through HighlightDataOlderThanDays, even though this
            ' branch does not touch My.Settings itself.
            GetTypeOfReport.HighlightDataOlderThanDays = 365
            HighlightDaysBox.Text = "365"
        End If

        ' Days and cycles remaining are separate tick boxes, so both blocks can run. Each sets its
        ' own report flag, while ReportTypeString keeps only the last text written in this
        ' function.
        If CheckDaysRem.Checked = True Then
            'NoDR Settings
            GetTypeOfReport.ReportTypeString = "Number of Days Remaining "
            GetTypeOfReport.NoDRReport = True

            ' The fifteen flags below cover every non-empty combination of the four day boxes.
            ' Each flag needs its own boxes ticked and the others clear, so exactly one is True
            ' when any box is ticked and none when all four are clear. Example: Inspection and
            ' Time Limited ticked gives only InspectionAndTLR. Not binds tighter than And, so each
            ' Not applies to a single box.
            GetTypeOfReport.NoDR.ReportType.InspectionOnly = CheckBoxDaysTillInspection.Checked And Not CheckBoxDaysTillReplacement.Checked And Not CheckBoxCycleLimitedRequ.Checked And Not CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.ReplacementOnly = Not CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And Not CheckBoxCycleLimitedRequ.Checked And Not CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.CycleLimitedRequalificationOnly = Not CheckBoxDaysTillInspection.Checked And Not CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And Not CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.TimeLimitedRequalificationOnly = Not CheckBoxDaysTillInspection.Checked And Not CheckBoxDaysTillReplacement.Checked And Not CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked

            GetTypeOfReport.NoDR.ReportType.InspectionANDReplacement = CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And Not CheckBoxCycleLimitedRequ.Checked And Not CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.InspectionAndCLR = CheckBoxDaysTillInspection.Checked And Not CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And Not CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.InspectionAndTLR = CheckBoxDaysTillInspection.Checked And Not CheckBoxDaysTillReplacement.Checked And Not CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.ReplacementAndCLR = Not CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And Not CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.ReplacementAndTLR = Not CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And Not CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.CLRandTLR = Not CheckBoxDaysTillInspection.Checked And Not CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked

            GetTypeOfReport.NoDR.ReportType.InspectionANDReplacementAndCLR = CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And Not CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.InspectionANDReplacementAndTLR = CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And Not CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.InspectionAndCLRandTLR = CheckBoxDaysTillInspection.Checked And Not CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked
            GetTypeOfReport.NoDR.ReportType.ReplacementAndCLRandTLR = Not CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked

            GetTypeOfReport.NoDR.ReportType.InspectionANDReplacementAndCLRandTLR = CheckBoxDaysTillInspection.Checked And CheckBoxDaysTillReplacement.Checked And CheckBoxCycleLimitedRequ.Checked And CheckBoxTimeLimitedRequ.Checked

            ' The rate flags copy the radio buttons one for one. LastMasterIDChange comes from a
            ' separate tick box, so it is set independently of which rate is chosen.
            GetTypeOfReport.NoDR.CalculationRate.ArithmeticMean = RadioMean.Checked
            GetTypeOfReport.NoDR.CalculationRate.HarmonicMean = RadioHarmonic_mean.Checked
            GetTypeOfReport.NoDR.CalculationRate.Median = RadioMedian.Checked
            GetTypeOfReport.NoDR.CalculationRate.Max = RadioMax.Checked
            GetTypeOfReport.NoDR.CalculationRate.Min = RadioMin.Checked
            GetTypeOfReport.NoDR.CalculationRate.WMA = RadioWeightedMovAve.Checked
            GetTypeOfReport.NoDR.CalculationRate.EMA = RadioExpMovAve.Checked
            GetTypeOfReport.NoDR.CalculationRate.LastMasterIDChange = CheckBoxTillFirstMIDChanged.Checked

            'IgnoreUsesBelow value------------------
            If IsNumeric(CutOffCyclesBox.Text) Then
                GetTypeOfReport.NoDR.CalculationRate.IgnoreUsesBelow = CutOffCyclesBox.Text
                My.Settings.IgnorePriorityUsesBelow_Cycles = CLng(GetTypeOfReport.NoDR.CalculationRate.IgnoreUsesBelow)
            Else
                ' Unlike the highlight fallback, the box text is left as typed, but 100 is the
                ' value SaveSettings writes to IgnorePriorityUsesBelow_Cycles.
                GetTypeOfReport.NoDR.CalculationRate.IgnoreUsesBelow = 100
            End If
            'IgnoreDataOlderThan value--------------
            If IsNumeric(CutOffDaysBox.Text) Then
                GetTypeOfReport.NoDR.CalculationRate.IgnoreDataOlderThan = CutOffDaysBox.Text
                My.Settings.IgnorePriorityDataOlderThan_Days = CLng(GetTypeOfReport.NoDR.CalculationRate.IgnoreDataOlderThan)
            Else
                ' The same pattern applies here: SaveSettings stores 1050 while the box keeps its
                ' text. Both defaults apply only inside this days block. With days unticked, the
                ' two CalculationRate values keep whatever ReportType starts with and are still
                ' passed to SaveSettings.
                GetTypeOfReport.NoDR.CalculationRate.IgnoreDataOlderThan = 1050
            End If
        End If

        ' Cycles remaining is handled after days remaining. When both are ticked, ReportTypeString
        ' ends as the cycles text while NoDRReport and NoCRReport are both True.
        If CheckCyclesRem.Checked = True Then
            'CR Settings
            GetTypeOfReport.ReportTypeString = "Number of Cycles Remaining "
            GetTypeOfReport.NoCRReport = True

            ' The seven flags for the three cycle boxes follow the same one-combination rule:
            ' exactly one is True when any box is ticked. Example: Inspection and Requalification
            ' ticked gives only InspectionAndRequalification.
            GetTypeOfReport.NoCR.ReportType.InspectionOnly = CheckBoxCyclesTillInspection.Checked And Not CheckBoxCyclesTillReplacement.Checked And Not CheckBoxCyclesTillRequalification.Checked
            GetTypeOfReport.NoCR.ReportType.ReplacementOnly = Not CheckBoxCyclesTillInspection.Checked And CheckBoxCyclesTillReplacement.Checked And Not CheckBoxCyclesTillRequalification.Checked
            GetTypeOfReport.NoCR.ReportType.RequalificationOnly = Not CheckBoxCyclesTillInspection.Checked And Not CheckBoxCyclesTillReplacement.Checked And CheckBoxCyclesTillRequalification.Checked

            GetTypeOfReport.NoCR.ReportType.InspectionANDReplacement = CheckBoxCyclesTillInspection.Checked And CheckBoxCyclesTillReplacement.Checked And Not CheckBoxCyclesTillRequalification.Checked
            GetTypeOfReport.NoCR.ReportType.InspectionAndRequalification = CheckBoxCyclesTillInspection.Checked And Not CheckBoxCyclesTillReplacement.Checked And CheckBoxCyclesTillRequalification.Checked
            GetTypeOfReport.NoCR.ReportType.ReplacementAndRequalification = Not CheckBoxCyclesTillInspection.Checked And CheckBoxCyclesTillReplacement.Checked And CheckBoxCyclesTillRequalification.Checked

            GetTypeOfReport.NoCR.ReportType.InspectionANDReplacementAndRequalification = CheckBoxCyclesTillInspection.Checked And CheckBoxCyclesTillReplacement.Checked And CheckBoxCyclesTillRequalification.Checked

        End If
        ' Each later ticked option overwrites ReportTypeString again, so the last ticked of early
        ' warning, location and record date wins. With days remaining and location ticked, the
        ' string ends as "Location name ".
        If CheckEarlyWarning.Checked = True Then
            'EW Settings
            GetTypeOfReport.ReportTypeString = "Early Warning Value"
            GetTypeOfReport.EWReport = True
        End If
        ' Location and RecordDate are copied unconditionally, so they are set to False, not left
        ' unset, when their boxes are clear.
        GetTypeOfReport.Location = CheckLocation.Checked
        If CheckLocation.Checked = True Then
            GetTypeOfReport.ReportTypeString = "Location name "
        End If
        GetTypeOfReport.RecordDate = CheckRecordDate.Checked
        If CheckRecordDate.Checked = True Then
            GetTypeOfReport.ReportTypeString = "Record Date"
        End If

        ' The cycles threshold goes into the report only when its tick box is set and the box
        ' holds a number. Otherwise GlobalThresholdCycles keeps the value ReportType starts with,
        ' and SaveSettings stores that value as UsersEarlyWarning.
        If CheckBoxEW0.Checked = True Then
            GetTypeOfReport.OverrideIndividualADMCyclesWarningThresholds = True
            If IsNumeric(UsersEarlyWarningCyclesBox.Text) Then
                GetTypeOfReport.GlobalThresholdCycles = UsersEarlyWarningCyclesBox.Text
            End If
        End If
        ' A box that holds no number, such as an empty one, gets the message. After it the option is
        ' unticked, so the report is built with each ADM's own thresholds, as the message offers.
        If EarlyWarningCyclesFromUser = True Then
            If Not IsNumeric(UsersEarlyWarningCyclesBox.Text) Then
                MsgBox("Please enter a new Early Warning value or unselect this option to use ADM's settings.")
                ' Unticking raises CheckBoxEW0_CheckedChanged, which disables the box and clears
                ' EarlyWarningCyclesFromUser. It also happens before SaveSettings below, so the
                ' unticked state is what gets saved.
                CheckBoxEW0.Checked = False
            End If
        End If
        ' EarlyWarningDaysFromUser is set by CheckBoxEW1_CheckedChanged, by
        ' CheckDaysRem_CheckedChanged and on Load. Nothing else in this function reads the days
        ' value, so this check only prompts and unticks CheckBoxEW1, whose new state SaveSettings
        ' then stores.
        If EarlyWarningDaysFromUser = True Then
            If Not IsNumeric(UsersEarlyWarningDaysBox.Text) Then
                MsgBox("Please enter a new Early Warning value or unselect this option to use ADM's settings.")
                CheckBoxEW1.Checked = False
            End If
        End If

        ' SaveSettings converts all four values with CLng, so each must be numeric by now. The
        ' highlight value and the two CalculationRate values are either checked numbers or fixed
        ' defaults, and GlobalThresholdCycles changes only after an IsNumeric check.
        SaveSettings(GetTypeOfReport.GlobalThresholdCycles, GetTypeOfReport.HighlightDataOlderThanDays, GetTypeOfReport.NoDR.CalculationRate.IgnoreDataOlderThan, GetTypeOfReport.NoDR.CalculationRate.IgnoreUsesBelow)
        My.Settings.Save()
        Return GetTypeOfReport
    End Function

    ''' <summary>
    ''' Restores the form from My.Settings. The first part enables and ticks day options from the
    ''' saved state. The later block then assigns every tick and radio from the settings again, so
    ''' the final states are the saved ones. Setting Checked raises CheckedChanged only when the
    ''' value changes, so these assignments may run the handlers below, which reload and enable
    ''' options of their own.
    ''' </summary>
    Sub PreselectRadioButtons()
        ' This only makes the box and label visible when the option was saved as ticked. It never
        ' hides them, so a box shown earlier stays visible.
        If My.Settings.SetEarlyWarningCyclesTicked = True Then
            CyclesLabel.Visible = True
            CheckBoxEW0.Checked = True
            UsersEarlyWarningCyclesBox.Visible = True
        End If
        If My.Settings.SetEarlyWarningDaysTicked = True Then
            DaysLabel3.Visible = True
            CheckBoxEW1.Checked = True
            UsersEarlyWarningDaysBox.Visible = True
        End If

        ' Because of the ElseIf, the day options are enabled here only when cycles remaining was
        ' not saved. When both were saved, CheckDaysRem is ticked only by the later assignment
        ' from the settings.
        If My.Settings.CheckBoxCycRem = True Then
            CheckCyclesRem.Checked = True
        ElseIf My.Settings.CheckBoxDaysRem = True Then
            CheckDaysRem.Checked = True
            ' The enabling is done by hand because ticking CheckDaysRem raises no event if it was
            ' already ticked, and then its handler would not enable these controls.
            CheckBoxDaysTillInspection.Enabled = True
            CheckBoxDaysTillReplacement.Enabled = True
            CheckBoxCycleLimitedRequ.Enabled = True
            CheckBoxTimeLimitedRequ.Enabled = True
            MultiRadioUsageGB.Enabled = True
            ' Each of the four blocks enables the same options and ticks one saved day box.
            ' RadioCutOffCycles and IgnoreDataOlderThanGroupBox are enabled only through these
            ' blocks, so with no day box saved they keep their previous state here.
            If My.Settings.CheckBoxNoOfDaysRemCycleLimitedRequ = True Then
                MultiRadioUsageGB.Enabled = True
                CheckBoxDaysTillInspection.Enabled = True
                CheckBoxDaysTillReplacement.Enabled = True
                CheckBoxCycleLimitedRequ.Enabled = True
                CheckBoxTimeLimitedRequ.Enabled = True

                CheckBoxCycleLimitedRequ.Checked = True

                RadioCutOffCycles.Enabled = True
                IgnoreDataOlderThanGroupBox.Enabled = True
            End If

            If My.Settings.ChekBoxNoOfDaysRemIns = True Then
                MultiRadioUsageGB.Enabled = True
                CheckBoxDaysTillInspection.Enabled = True
                CheckBoxDaysTillReplacement.Enabled = True
                CheckBoxCycleLimitedRequ.Enabled = True
                CheckBoxTimeLimitedRequ.Enabled = True

                CheckBoxDaysTillInspection.Checked = True

                RadioCutOffCycles.Enabled = True
                IgnoreDataOlderThanGroupBox.Enabled = True
            End If

            If My.Settings.ChekBoxNoOfDaysRemRep = True Then
                MultiRadioUsageGB.Enabled = True
                CheckBoxDaysTillInspection.Enabled = True
                CheckBoxDaysTillReplacement.Enabled = True
                CheckBoxCycleLimitedRequ.Enabled = True
                CheckBoxTimeLimitedRequ.Enabled = True

                CheckBoxDaysTillReplacement.Checked = True

                RadioCutOffCycles.Enabled = True
                IgnoreDataOlderThanGroupBox.Enabled = True
            End If

            If My.Settings.CheckBoxNoOfDaysRemTimeLimitedRequ = True Then
                MultiRadioUsageGB.Enabled = True
                CheckBoxDaysTillInspection.Enabled = True
                CheckBoxDaysTillReplacement.Enabled = True
                CheckBoxCycleLimitedRequ.Enabled = True
                CheckBoxTimeLimitedRequ.Checked = True
                CheckBoxTimeLimitedRequ.Enabled = True

                RadioCutOffCycles.Enabled = True
                IgnoreDataOlderThanGroupBox.Enabled = True
            End If
        End If

        ' Each Long setting is turned into text for its box. UsersEarlyWarningCyclesBox is filled
        ' again further down from SetEarlyWarningCyclesVal, and that later raw text is what
        ' remains.
        HighlightDaysBox.Text = My.Settings.HighlightPriorityDataOlderThan_Days
        UsersEarlyWarningCyclesBox.Text = My.Settings.UsersEarlyWarning
        CutOffCyclesBox.Text = My.Settings.IgnorePriorityUsesBelow_Cycles
        CutOffDaysBox.Text = My.Settings.IgnorePriorityDataOlderThan_Days

        ' From here every state is taken straight from My.Settings. The day box and radio
        ' assignments appear twice, and the second pass gives the same values because no handler
        ' in this class writes the settings.
        CheckCyclesRem.Checked = My.Settings.CheckBoxCycRem
        CheckDaysRem.Checked = My.Settings.CheckBoxDaysRem
        CheckBoxDaysTillInspection.Checked = My.Settings.ChekBoxNoOfDaysRemIns
        CheckBoxDaysTillReplacement.Checked = My.Settings.ChekBoxNoOfDaysRemRep
        CheckBoxCycleLimitedRequ.Checked = My.Settings.CheckBoxNoOfDaysRemCycleLimitedRequ
        CheckBoxTimeLimitedRequ.Checked = My.Settings.CheckBoxNoOfDaysRemTimeLimitedRequ
        RadioMean.Checked = My.Settings.RadMean
        RadioHarmonic_mean.Checked = My.Settings.RadHarmonic_mean
        RadioMedian.Checked = My.Settings.RadMedian
        RadioMax.Checked = My.Settings.RadMax
        RadioMin.Checked = My.Settings.RadMin
        RadioWeightedMovAve.Checked = My.Settings.RadWMA
        RadioExpMovAve.Checked = My.Settings.RadEMA

        CheckBoxCyclesTillInspection.Checked = My.Settings.CheckBoxNoOfCyclesTillInspection
        CheckBoxCyclesTillReplacement.Checked = My.Settings.CheckBoxNoOfCyclesTillReplacement
        CheckBoxCyclesTillRequalification.Checked = My.Settings.CheckBoxNoOfCyclesTillRequalification
        CheckBoxDaysTillInspection.Checked = My.Settings.ChekBoxNoOfDaysRemIns
        CheckBoxDaysTillReplacement.Checked = My.Settings.ChekBoxNoOfDaysRemRep
        CheckBoxCycleLimitedRequ.Checked = My.Settings.CheckBoxNoOfDaysRemCycleLimitedRequ
        CheckBoxTimeLimitedRequ.Checked = My.Settings.CheckBoxNoOfDaysRemTimeLimitedRequ
        RadioMean.Checked = My.Settings.RadMean
        RadioHarmonic_mean.Checked = My.Settings.RadHarmonic_mean
        RadioMedian.Checked = My.Settings.RadMedian
        RadioMax.Checked = My.Settings.RadMax
        RadioMin.Checked = My.Settings.RadMin
        RadioWeightedMovAve.Checked = My.Settings.RadWMA
        RadioExpMovAve.Checked = My.Settings.RadEMA
        ' Component ID is never user-editable on this path; it is ticked only when both
        ' EnablePurchasingRep and PurchasingReport are True.
        CheckCompID.Enabled = False
        ShowSubDaysCheckBox.Enabled = EnablePurchasingRep
        ShowSubRatesCheckBox.Enabled = EnablePurchasingRep

        ' Each branch leaves one of the two ID boxes ticked. Otherwise Application ID is forced on
        ' and locked, and Component ID is cleared.
        If (EnablePurchasingRep = True) AndAlso (PurchasingReport = True) Then
            CheckCompID.Checked = True
            CheckAppID.Enabled = True
            CheckAppID.Checked = My.Settings.CheckBoxAppID
            ShowSubDaysCheckBox.Checked = My.Settings.ShowSubDaysAsColumns
        Else
            CheckAppID.Enabled = False
            CheckAppID.Checked = True
            CheckCompID.Checked = False
        End If
        CheckEarlyWarning.Checked = My.Settings.CheckBoxEarlyWarn
        CheckLocation.Checked = My.Settings.RadLocation
        CheckRecordDate.Checked = My.Settings.RadRecDate

        ' These run after the early warning visibility block above, so CheckBoxEW0 and CheckBoxEW1
        ' end with the saved ticks. Unticking them fires their handlers, which disable the boxes
        ' but leave them visible.
        CheckBoxEW0.Checked = My.Settings.SetEarlyWarningCyclesTicked
        UsersEarlyWarningCyclesBox.Text = My.Settings.SetEarlyWarningCyclesVal
        CheckBoxEW1.Checked = My.Settings.SetEarlyWarningDaysTicked
        UsersEarlyWarningDaysBox.Text = My.Settings.SetEarlyWarningDaysVal

        ShowBlankADMsCheckBox.Checked = My.Settings.ShowBlankADMs
        ShowSubCyclesCheckBox.Checked = My.Settings.ShowSubCyclesAsColumns
        ShowSubDaysCheckBox.Checked = My.Settings.ShowSubDaysAsColumns
        ' This is needed because assigning an unchanged Checked raises no event, so nothing else
        ' would disable this group after AntiGroupCheckBox has enabled it while days remaining
        ' stays unticked.
        If My.Settings.CheckBoxDaysRem <> True Then
            MultiRadioUsageGB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the form state plus the four numeric limits passed in as strings. Each limit goes
    ''' through CLng, which rounds ties to even and throws on text that is not a number, so callers
    ''' pass checked or default values, as GetReportType does. ShowSubCycles and ShowSubDays are
    ''' saved here too, but CheckBoxCompID is not.
    ''' </summary>
    Sub SaveSettings(ByVal GlobalThresholdCycles As String, ByVal HighlightDataOlderThanDays As String, ByVal IgnoreDataOlderThan As String, ByVal IgnoreUsesBelow As String)
        My.Settings.CheckBoxCycRem = CheckCyclesRem.Checked
        My.Settings.CheckBoxNoOfCyclesTillInspection = CheckBoxCyclesTillInspection.Checked
        My.Settings.CheckBoxNoOfCyclesTillReplacement = CheckBoxCyclesTillReplacement.Checked
        My.Settings.CheckBoxNoOfCyclesTillRequalification = CheckBoxCyclesTillRequalification.Checked
        My.Settings.CheckBoxDaysRem = CheckDaysRem.Checked
        My.Settings.CheckBoxNoOfDaysRemTimeLimitedRequ = CheckBoxTimeLimitedRequ.Checked
        My.Settings.CheckBoxNoOfDaysRemCycleLimitedRequ = CheckBoxCycleLimitedRequ.Checked
        My.Settings.ChekBoxNoOfDaysRemIns = CheckBoxDaysTillInspection.Checked
        My.Settings.ChekBoxNoOfDaysRemRep = CheckBoxDaysTillReplacement.Checked
        My.Settings.RadMean = RadioMean.Checked
        My.Settings.RadHarmonic_mean = RadioHarmonic_mean.Checked
        My.Settings.RadMedian = RadioMedian.Checked
        My.Settings.RadMax = RadioMax.Checked
        My.Settings.RadMin = RadioMin.Checked
        My.Settings.RadWMA = RadioWeightedMovAve.Checked
        My.Settings.RadEMA = RadioExpMovAve.Checked
        My.Settings.CheckBoxAppID = CheckAppID.Checked
        My.Settings.CheckBoxEarlyWarn = CheckEarlyWarning.Checked
        My.Settings.RadLocation = CheckLocation.Checked
        My.Settings.RadRecDate = CheckRecordDate.Checked

        My.Settings.SetEarlyWarningCyclesTicked = CheckBoxEW0.Checked
        My.Settings.SetEarlyWarningCyclesVal = UsersEarlyWarningCyclesBox.Text
        My.Settings.SetEarlyWarningDaysTicked = CheckBoxEW1.Checked
        My.Settings.SetEarlyWarningDaysVal = UsersEarlyWarningDaysBox.Text
        My.Settings.ShowBlankADMs = ShowBlankADMsCheckBox.Checked

        ' UsersEarlyWarning holds the number that the grouped preset puts into the cycles box.
        ' SetEarlyWarningCyclesVal above keeps the raw text that PreselectRadioButtons puts back.
        My.Settings.UsersEarlyWarning = CLng(GlobalThresholdCycles)
        My.Settings.IgnorePriorityUsesBelow_Cycles = CLng(IgnoreUsesBelow)
        My.Settings.IgnorePriorityDataOlderThan_Days = CLng(IgnoreDataOlderThan)

        My.Settings.HighlightPriorityDataOlderThan_Days = CLng(HighlightDataOlderThanDays)

        My.Settings.ShowSubCyclesAsColumns = ShowSubCyclesCheckBox.Checked
        My.Settings.ShowSubDaysAsColumns = ShowSubDaysCheckBox.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Locks every day and cycle sub-option and their group boxes, while leaving CheckDaysRem and
    ''' CheckCyclesRem themselves usable. It enables CheckBoxEW0 without changing its tick. Only
    ''' Enabled states change, so no CheckedChanged handler runs.
    ''' </summary>
    Sub DisableRadioCyclesDays()
        CheckBoxEW0.Enabled = True
        CheckBoxDaysTillInspection.Enabled = False
        CheckBoxDaysTillReplacement.Enabled = False
        CheckBoxCycleLimitedRequ.Enabled = False
        CheckBoxTimeLimitedRequ.Enabled = False
        GroupBoxDR.Enabled = False
        MultiRadioUsageGB.Enabled = False

        CheckBoxCyclesTillInspection.Enabled = False
        CheckBoxCyclesTillReplacement.Enabled = False
        CheckBoxCyclesTillRequalification.Enabled = False
        GroupBoxCR.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps every day option's Enabled state equal to the days tick; the days early warning box
    ''' and label also need CheckBoxEW1 ticked. It then reloads the four day boxes and the rate
    ''' radios from My.Settings on both tick and untick, so unsaved changes to them are replaced
    ''' each time days remaining is toggled.
    ''' </summary>
    Private Sub CheckDaysRem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckDaysRem.CheckedChanged
        MultiRadioUsageGB.Enabled = CheckDaysRem.Checked
        RadioCutOffCycles.Enabled = CheckDaysRem.Checked
        CheckBoxDaysTillInspection.Enabled = CheckDaysRem.Checked
        CheckBoxDaysTillReplacement.Enabled = CheckDaysRem.Checked
        CheckBoxCycleLimitedRequ.Enabled = CheckDaysRem.Checked
        CheckBoxTimeLimitedRequ.Enabled = CheckDaysRem.Checked
        GroupBoxDR.Enabled = CheckDaysRem.Checked

        CheckBoxEW1.Enabled = CheckDaysRem.Checked
        UsersEarlyWarningDaysBox.Enabled = CheckDaysRem.Checked And CheckBoxEW1.Checked
        DaysLabel3.Enabled = CheckDaysRem.Checked And CheckBoxEW1.Checked

        ' The cut-off boxes are refilled only when ticking, so typed values survive unticking but
        ' are reset to the saved numbers when the option is ticked again.
        If CheckDaysRem.Checked = True Then
            'IgnoreUsesBelow_Cycles value------------------
            CutOffCyclesBox.Text = My.Settings.IgnorePriorityUsesBelow_Cycles
            'IgnoreDataOlderThan_Days value--------------
            CutOffDaysBox.Text = My.Settings.IgnorePriorityDataOlderThan_Days
        End If
        CheckBoxTimeLimitedRequ.Checked = My.Settings.CheckBoxNoOfDaysRemTimeLimitedRequ
        CheckBoxCycleLimitedRequ.Checked = My.Settings.CheckBoxNoOfDaysRemCycleLimitedRequ
        CheckBoxDaysTillInspection.Checked = My.Settings.ChekBoxNoOfDaysRemIns
        CheckBoxDaysTillReplacement.Checked = My.Settings.ChekBoxNoOfDaysRemRep
        ' A radio whose state changes here raises its handler, which enables RadioCutOffCycles. So
        ' RadioCutOffCycles can end enabled even after being disabled above when days remaining is
        ' unticked.
        RadioMean.Checked = My.Settings.RadMean
        RadioHarmonic_mean.Checked = My.Settings.RadHarmonic_mean
        RadioMedian.Checked = My.Settings.RadMedian
        RadioMax.Checked = My.Settings.RadMax
        RadioMin.Checked = My.Settings.RadMin
        RadioWeightedMovAve.Checked = My.Settings.RadWMA
        RadioExpMovAve.Checked = My.Settings.RadEMA
        ' This flag follows CheckBoxEW1 alone, unlike Load, which also requires days remaining.
        ' While CheckBoxEW1 stays ticked, GetReportType keeps checking the days box even with days
        ' remaining unticked.
        EarlyWarningDaysFromUser = CheckBoxEW1.Checked
    End Sub

    ''' <summary>
    ''' Mirrors the days handler for the cycles options but reloads nothing from My.Settings. The
    ''' label and box Enabled states are written twice, and the second pair, which needs both ticks,
    ''' is what remains. EarlyWarningCyclesFromUser follows CheckBoxEW0 alone.
    ''' </summary>
    Private Sub CheckCyclesRem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckCyclesRem.CheckedChanged

        CheckBoxCyclesTillInspection.Enabled = CheckCyclesRem.Checked
        CheckBoxCyclesTillReplacement.Enabled = CheckCyclesRem.Checked
        CheckBoxCyclesTillRequalification.Enabled = CheckCyclesRem.Checked
        GroupBoxCR.Enabled = CheckCyclesRem.Checked

        CheckBoxEW0.Enabled = CheckCyclesRem.Checked
        CyclesLabel.Enabled = CheckBoxEW0.Checked
        UsersEarlyWarningCyclesBox.Enabled = CheckBoxEW0.Checked
        EarlyWarningCyclesFromUser = CheckBoxEW0.Checked

        UsersEarlyWarningCyclesBox.Enabled = CheckCyclesRem.Checked And CheckBoxEW0.Checked
        CyclesLabel.Enabled = CheckCyclesRem.Checked And CheckBoxEW0.Checked
    End Sub

    ''' <summary>
    ''' Like DisableRadioCyclesDays, but it also locks CheckDaysRem, CheckCyclesRem,
    ''' RadioCutOffCycles and CheckCompID, leaving the early warning cycles tick as the only control
    ''' enabled here. Tick states are not changed.
    ''' </summary>
    Sub allcompRadio()
        CheckBoxEW0.Enabled = True
        CheckDaysRem.Enabled = False
        CheckBoxDaysTillInspection.Enabled = False
        CheckBoxDaysTillReplacement.Enabled = False
        CheckBoxCycleLimitedRequ.Enabled = False
        CheckBoxTimeLimitedRequ.Enabled = False
        CheckBoxCycleLimitedRequ.Enabled = False
        CheckBoxCycleLimitedRequ.Enabled = False
        GroupBoxDR.Enabled = False
        MultiRadioUsageGB.Enabled = False

        CheckCyclesRem.Enabled = False
        CheckBoxCyclesTillInspection.Enabled = False
        CheckBoxCyclesTillReplacement.Enabled = False
        CheckBoxCyclesTillRequalification.Enabled = False
        GroupBoxCR.Enabled = False

        RadioCutOffCycles.Enabled = False
        CheckCompID.Enabled = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the radio being checked and the one being cleared, so any
    ''' change of rate choice enables RadioCutOffCycles. None of these seven handlers disables it.
    ''' </summary>
    Private Sub RadioHarmonic_mean_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioHarmonic_mean.CheckedChanged
        RadioCutOffCycles.Enabled = True
    End Sub

    Private Sub RadioMean_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioMean.CheckedChanged
        RadioCutOffCycles.Enabled = True
    End Sub

    Private Sub RadioMedian_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioMedian.CheckedChanged
        RadioCutOffCycles.Enabled = True
    End Sub

    Private Sub RadioMax_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioMax.CheckedChanged
        RadioCutOffCycles.Enabled = True
    End Sub

    Private Sub RadioMin_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioMin.CheckedChanged
        RadioCutOffCycles.Enabled = True
    End Sub

    Private Sub RadioExpMovAve_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioExpMovAve.CheckedChanged
        RadioCutOffCycles.Enabled = True
    End Sub

    Private Sub RadioWeightedMovAve_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioWeightedMovAve.CheckedChanged
        RadioCutOffCycles.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the cycles label, the box and EarlyWarningCyclesFromUser equal to this tick; the flag
    ''' decides whether GetReportType prompts. The box is enabled here even with cycles remaining
    ''' unticked, since only CheckCyclesRem_CheckedChanged and Load combine the two ticks.
    ''' </summary>
    Private Sub CheckBoxEW0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxEW0.CheckedChanged
        If CheckBoxEW0.Checked = True Then
            CyclesLabel.Enabled = True
            UsersEarlyWarningCyclesBox.Enabled = True
            EarlyWarningCyclesFromUser = True
        Else
            CyclesLabel.Enabled = False
            UsersEarlyWarningCyclesBox.Enabled = False
            EarlyWarningCyclesFromUser = False
        End If
    End Sub

    ''' <summary>
    ''' The same rule applies for days: EarlyWarningDaysFromUser tracks this tick and decides
    ''' whether GetReportType checks UsersEarlyWarningDaysBox.
    ''' </summary>
    Private Sub CheckBoxEW1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxEW1.CheckedChanged
        If CheckBoxEW1.Checked = True Then
            DaysLabel3.Enabled = True
            UsersEarlyWarningDaysBox.Enabled = True
            EarlyWarningDaysFromUser = True
        Else
            DaysLabel3.Enabled = False
            UsersEarlyWarningDaysBox.Enabled = False
            EarlyWarningDaysFromUser = False
        End If
    End Sub

    ''' <summary>
    ''' Closing this form resets the viewer's toggle entry to the translated "Show Settings" text.
    ''' </summary>
    Private Sub PriorityReportSettings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        PriorityReportViewer.HideSettingsToolStripMenuItem.Text = MainForm.TranslateInfoText("Show Settings")
    End Sub

    ''' <summary>
    ''' Sets Enabled states from the ticks the form already holds. It derives both early warning
    ''' flags from the option tick and its remaining-type tick together, so a flag is True only when
    ''' its box can be edited. The translation update runs last, after the states are set.
    ''' </summary>
    Private Sub PriorityReportSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GroupBoxDR.Enabled = CheckDaysRem.Checked
        GroupBoxCR.Enabled = CheckCyclesRem.Checked
        MultiRadioUsageGB.Enabled = CheckDaysRem.Checked
        CheckBoxEW0.Enabled = CheckCyclesRem.Checked
        CheckBoxEW1.Enabled = CheckDaysRem.Checked

        CyclesLabel.Enabled = CheckBoxEW0.Checked And CheckCyclesRem.Checked
        DaysLabel3.Enabled = CheckBoxEW1.Checked And CheckDaysRem.Checked

        UsersEarlyWarningCyclesBox.Enabled = CheckBoxEW0.Checked And CheckCyclesRem.Checked
        UsersEarlyWarningDaysBox.Enabled = CheckBoxEW1.Checked And CheckDaysRem.Checked

        EarlyWarningCyclesFromUser = CheckBoxEW0.Checked And CheckCyclesRem.Checked
        EarlyWarningDaysFromUser = CheckBoxEW1.Checked And CheckDaysRem.Checked
        MainForm.PriorityRepSettingsTranslationUpdate()
    End Sub

    ''' <summary>
    ''' Ticking applies the fixed grouped preset and renames both windows. Unticking re-enables
    ''' every control with AntiGroupCheckBox first, so that PreselectRadioButtons can then disable
    ''' what the saved state calls for, and Me.Update repaints the form.
    ''' </summary>
    Private Sub GroupComponentsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GroupComponentsCheckBox.CheckedChanged
        If GroupComponentsCheckBox.Checked = True Then
            PreselectRadioButtonsForGroupedComponents()
            Me.Text = MainForm.TranslateInfoText("Shopping List Settings")
            PriorityReportViewer.Text = MainForm.TranslateInfoText("Shopping List")

        Else
            Me.Text = MainForm.TranslateInfoText("Component Level Report Settings")
            PriorityReportViewer.Text = MainForm.TranslateInfoText("Component Level Report")
            AntiGroupCheckBox()
            PreselectRadioButtons()
            Me.Update()
        End If
    End Sub

    ''' <summary>
    ''' Forces one fixed layout: both remaining types on, only the replacement box ticked in each,
    ''' Component ID on, and Application ID and the other report options off and locked. The rate
    ''' radios and number boxes come from My.Settings. GetReportType then yields
    ''' NoDR.ReplacementOnly and NoCR.ReplacementOnly, and ReportTypeString ends as "Number of
    ''' Cycles Remaining ".
    ''' </summary>
    Sub PreselectRadioButtonsForGroupedComponents()
        ' Ticking days or cycles remaining reloads and enables their options, so both are set
        ' before the fixed choices below.
        CheckCyclesRem.Enabled = False
        CheckCyclesRem.Checked = True
        CheckDaysRem.Enabled = False
        CheckDaysRem.Checked = True
        CheckAppID.Enabled = False
        CheckAppID.Checked = False
        CheckBoxCycleLimitedRequ.Enabled = False
        CheckBoxCycleLimitedRequ.Checked = False
        CheckBoxCyclesTillInspection.Enabled = False
        CheckBoxCyclesTillInspection.Checked = False
        CheckBoxCyclesTillReplacement.Enabled = False
        CheckBoxCyclesTillReplacement.Checked = True
        CheckBoxCyclesTillRequalification.Enabled = False
        CheckBoxCyclesTillRequalification.Checked = False
        CheckBoxDaysTillInspection.Enabled = False
        CheckBoxDaysTillInspection.Checked = False
        CheckBoxDaysTillReplacement.Enabled = False
        CheckBoxDaysTillReplacement.Checked = True
        CheckBoxEW0.Enabled = True
        ' Unticking the early warning options fires their handlers when the state changes, which
        ' disables the value boxes and leaves both FromUser flags False, so GetReportType skips
        ' its prompts under this preset.
        CheckBoxEW0.Checked = False
        CheckBoxEW1.Enabled = True
        CheckBoxEW1.Checked = False
        CheckBoxTillFirstMIDChanged.Enabled = False
        CheckBoxTillFirstMIDChanged.Checked = False
        CheckBoxTimeLimitedRequ.Enabled = False
        CheckBoxTimeLimitedRequ.Checked = False
        CheckCompID.Enabled = False
        CheckCompID.Checked = True
        CheckEarlyWarning.Enabled = False
        CheckEarlyWarning.Checked = False
        CheckLocation.Enabled = False
        CheckLocation.Checked = False
        CheckRecordDate.Enabled = False
        CheckRecordDate.Checked = False
        CutOffCyclesBox.Enabled = True
        CutOffCyclesBox.Text = My.Settings.IgnorePriorityUsesBelow_Cycles
        CutOffDaysBox.Enabled = True
        CutOffDaysBox.Text = My.Settings.IgnorePriorityDataOlderThan_Days
        GroupBoxEW.Enabled = True
        ' The highlight group is disabled while its box is enabled and refilled from the settings,
        ' so the saved highlight age is what GetReportType reads under this preset.
        HighlightDataOlderThanGroupBox.Enabled = False
        HighlightDaysBox.Enabled = True
        HighlightDaysBox.Text = My.Settings.HighlightPriorityDataOlderThan_Days
        IgnoreDataOlderThanGroupBox.Enabled = True
        MultiRadioUsageGB.Enabled = True
        RadioCutOffCycles.Enabled = True
        RadioExpMovAve.Checked = My.Settings.RadEMA
        RadioHarmonic_mean.Checked = My.Settings.RadHarmonic_mean
        RadioMax.Checked = My.Settings.RadMax
        RadioMean.Checked = My.Settings.RadMean
        RadioMedian.Checked = My.Settings.RadMedian
        RadioMin.Checked = My.Settings.RadMin
        RadioWeightedMovAve.Checked = My.Settings.RadWMA
        ShowBlankADMsCheckBox.Enabled = False
        ShowBlankADMsCheckBox.Checked = False
        ShowSubCyclesCheckBox.Enabled = False
        ShowSubCyclesCheckBox.Checked = False
        ShowSubDaysCheckBox.Enabled = False
        ShowSubDaysCheckBox.Checked = False
        ShowSubDaysCheckBox2.Enabled = False
        ShowSubRatesCheckBox.Enabled = False
        ShowSubRatesCheckBox.Checked = False
        ShowSubCyclesCheckBox.Enabled = False
        ShowSubCyclesCheckBox.Checked = False
        ShowSubCyclesCheckBox2.Enabled = False
        ' The cycles box gets the numeric UsersEarlyWarning, while the days box gets the raw
        ' SetEarlyWarningDaysVal text. Both are made visible even though their ticks were just
        ' cleared.
        UsersEarlyWarningCyclesBox.Text = My.Settings.UsersEarlyWarning
        UsersEarlyWarningCyclesBox.Visible = True
        UsersEarlyWarningDaysBox.Text = My.Settings.SetEarlyWarningDaysVal
        UsersEarlyWarningDaysBox.Visible = True

    End Sub

    ''' <summary>
    ''' Undoes the preset's locks by enabling every control it touched and showing both early
    ''' warning boxes. Tick states are left as the preset set them, and only CutOffDaysBox is
    ''' refilled. PreselectRadioButtons, which the group handler runs straight after, then restores
    ''' the ticks and the other boxes.
    ''' </summary>
    Sub AntiGroupCheckBox()
        CheckAppID.Enabled = True
        CheckBoxCycleLimitedRequ.Enabled = True
        CheckBoxCyclesTillInspection.Enabled = True
        CheckBoxCyclesTillReplacement.Enabled = True
        CheckBoxCyclesTillRequalification.Enabled = True
        CheckBoxDaysTillInspection.Enabled = True
        CheckBoxDaysTillReplacement.Enabled = True
        CheckBoxEW0.Enabled = True
        CheckBoxEW1.Enabled = True
        CheckBoxTillFirstMIDChanged.Enabled = True
        CheckBoxTimeLimitedRequ.Enabled = True
        CheckCompID.Enabled = True
        CheckCyclesRem.Enabled = True
        CheckDaysRem.Enabled = True
        CheckEarlyWarning.Enabled = True
        CheckLocation.Enabled = True
        CheckRecordDate.Enabled = True
        CutOffCyclesBox.Enabled = True
        CutOffDaysBox.Enabled = True
        CutOffDaysBox.Text = My.Settings.IgnorePriorityDataOlderThan_Days
        GroupBoxEW.Enabled = True
        HighlightDataOlderThanGroupBox.Enabled = True
        HighlightDaysBox.Enabled = True
        IgnoreDataOlderThanGroupBox.Enabled = True
        MultiRadioUsageGB.Enabled = True
        RadioCutOffCycles.Enabled = True
        ShowBlankADMsCheckBox.Enabled = True
        ShowSubCyclesCheckBox.Enabled = True
        ShowSubCyclesCheckBox2.Enabled = True
        ShowSubDaysCheckBox.Enabled = True
        ShowSubDaysCheckBox2.Enabled = True
        ShowSubRatesCheckBox.Enabled = True
        UsersEarlyWarningCyclesBox.Enabled = True
        UsersEarlyWarningCyclesBox.Visible = True
        UsersEarlyWarningDaysBox.Enabled = True
        UsersEarlyWarningDaysBox.Visible = True
    End Sub


End Class
