' Builds the priority report grid from journal records. It keeps the records inside a cut-off
' window and passes them to Generate_tempHarvestDataOfBothBody, whose shared list is sorted and
' cut down to one entry per MasterID. From that list it works out cycles remaining and then days
' remaining, using whichever flags are set in the ReportType argument.
' FindDailyUsageRateForEachADM supplies the daily rate, so it runs between those two stages. Each
' ADM's OK-for counts are turned into days, and the ADM is added as a coloured row to
' PriorityReportViewer's grid, reading limits from PriorityReportSettings. A last pass blanks the
' Long.MaxValue and Long.MinValue markers in the numeric columns.
Option Explicit On
Imports System.Data.OleDb

Partial Module Globals
#Region "Priority Report"
    'Proc to evaluate many value for Priority Report based on Current Journal Data
    Public Sub PriorityOrderingAppLevel(ByRef JournalRows As List(Of Globals.JournalBody), ByRef CutOffNo As String, ByRef HighlightNo As String, _
                                        ByRef IgnoreUsesBelow As String, ByRef ReportType As Globals.ReportType)
        Dim RowIndex As Long = 0 'index of the grid row being added
        Dim EarlyWarningCycleLimit As Long 'limit of cycles remaining that is considered Early Warning
        Dim EarlyWarningDayLimit As Long 'limit of days remaining that is considered Early Warning
        Dim PassedToGrid As Boolean = False 'did data pass to datagridview or not
        ' Counts rows actually shown and is handed to ColourTheLine for each row's background. It
        ' grows in step with RowIndex.
        Dim NumOfRowOnPriorityReportViewer As Integer = 0
        ' ADMPriorityList is emptied here and not refilled anywhere in this method.
        ADMPriorityList.Clear()
        ' Holds one entry per MasterID. Every later figure, colour and grid row is worked out from
        ' this list.
        Dim CurrentADMUsageList As New List(Of Globals.PriorityBody)
        ' These module-level lists outlive a single call and are shared with
        ' Generate_tempHarvestDataOfBothBody, so they are emptied first to keep an earlier
        ' report's records out of this one.
        tempHarvestDataOfBothBody.Clear()
        tempADMListFromJournal.Clear()

        'Fill tempADMListFromJournal with the Journal Data records inside the cut off days
        For Each JournalRecord In JournalRows
            ' Keeps a record only when its timestamp is strictly later than today minus CutOffNo
            ' days, compared as OLE Automation day numbers. Date.Today is midnight, so with
            ' CutOffNo "30" a record exactly 30 days before today's midnight is dropped, and one
            ' later that day is kept. CutOffNo goes through CDbl on every record, so a non-numeric
            ' string throws unless JournalRows is empty.
            If Date.Today.ToOADate - CDbl(CutOffNo) < JournalRecord.TimeStamp.ToOADate Then
                tempADMListFromJournal.Add(JournalRecord)
            End If
        Next

        'generate tempHarvestDataOfBothBody base on JournlData
        If tempADMListFromJournal.Count > 0 Then
            ' Everything below runs only when at least one record fell inside the window;
            ' otherwise the grid is left untouched and only the settings are saved. The call is
            ' expected to refill tempHarvestDataOfBothBody, which was cleared above and is read
            ' straight after.
            Generate_tempHarvestDataOfBothBody(tempADMListFromJournal, ReportType)

            'Sort tempHarvestDataOfBothBody by ADM and Time
            tempHarvestDataOfBothBody.Sort(New Globals.ADMcomparerbyMasterIDthenTime_B)
            ' Remembers the previous element in sort order so runs of equal MasterID can be found.
            ' Starting as Nothing means the first element is always kept.
            Dim PrevADM As Globals.PriorityBody = Nothing
            'add only recentedest ADM usage into the final adm usage list
            For Each DataPoint In tempHarvestDataOfBothBody

                If PrevADM IsNot Nothing Then
                    ' An entry is kept only when its MasterID differs from the one just before it,
                    ' so only the first element of each run survives. This relies on the sort
                    ' placing equal MasterIDs side by side. Which timestamp survives is decided by
                    ' that comparer's order within a MasterID: sorted IDs A, A, B keep the first A
                    ' and the B.
                    If DataPoint.MasterID = PrevADM.MasterID Then

                    Else
                        CurrentADMUsageList.Add(DataPoint)
                    End If
                Else
                    CurrentADMUsageList.Add(DataPoint)
                End If
                ' Set for every element, kept or not, so each comparison is always against the
                ' immediate predecessor.
                PrevADM = DataPoint
            Next

            'this part will decide whether or not the record will be marked as old
            For Each FinalDataBody In CurrentADMUsageList
                ' Marks an entry old when its timestamp is more than HighlightNo days before
                ' today's midnight. With HighlightNo "7", a timestamp exactly 7 days back is not
                ' marked. ToOld only affects colouring, and only when no red or orange test trips.
                If Date.Today.ToOADate - CDbl(HighlightNo) > FinalDataBody.TimeStamp.ToOADate Then
                    FinalDataBody.ToOld = True
                End If
            Next

            Dim tempADMcomparer As New Globals.ADMcomparerbyMasterID_B 'object to affect the sort formula
            ' Reordered by the second comparer before any figure is worked out. This is the order
            ' in which rows reach the grid.
            CurrentADMUsageList.Sort(tempADMcomparer)

#Region "Priority Report Calculation"
            ' The cycles blocks are separate Ifs, not ElseIfs. When several flags are set, every
            ' matching block runs, and the last one leaves its value in CyclesRemaining and its
            ' code in ReportTypeCyclesString. When no flag is set, CyclesRemaining keeps whatever
            ' the entry already held.
            If ReportType.NoCR.ReportType.InspectionOnly Then
                ReportTypeCyclesString = "IOc"
                For Each FinalDataBody In CurrentADMUsageList
                    FinalDataBody.CyclesRemaining = FinalDataBody.InspectionOKFor_app
                Next
            End If

            If ReportType.NoCR.ReportType.ReplacementOnly Then
                ReportTypeCyclesString = "ROc"
                For Each FinalDataBody In CurrentADMUsageList
                    FinalDataBody.CyclesRemaining = FinalDataBody.ReplacementOKFor_app
                Next
            End If

            If ReportType.NoCR.ReportType.RequalificationOnly Then
                ReportTypeCyclesString = "RqOc"
                For Each FinalDataBody In CurrentADMUsageList
                    FinalDataBody.CyclesRemaining = FinalDataBody.RequalificationCyclesOKFor_app
                Next
            End If

            ' Takes the smaller of the two limits: inspection 500 and replacement 200 give 200. On
            ' a tie the else branch returns the inspection value, which is the same number.
            If ReportType.NoCR.ReportType.InspectionANDReplacement Then
                ReportTypeCyclesString = "IARc"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.InspectionOKFor_app > FinalDataBody.ReplacementOKFor_app Then
                        FinalDataBody.CyclesRemaining = FinalDataBody.ReplacementOKFor_app
                    Else
                        FinalDataBody.CyclesRemaining = FinalDataBody.InspectionOKFor_app
                    End If
                Next
            End If

            If ReportType.NoCR.ReportType.InspectionAndRequalification Then
                ReportTypeCyclesString = "IARqc"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.InspectionOKFor_app > FinalDataBody.RequalificationCyclesOKFor_app Then
                        FinalDataBody.CyclesRemaining = FinalDataBody.RequalificationCyclesOKFor_app
                    Else
                        FinalDataBody.CyclesRemaining = FinalDataBody.InspectionOKFor_app
                    End If
                Next
            End If

            If ReportType.NoCR.ReportType.ReplacementAndRequalification Then
                ReportTypeCyclesString = "RARc"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.ReplacementOKFor_app > FinalDataBody.RequalificationCyclesOKFor_app Then
                        FinalDataBody.CyclesRemaining = FinalDataBody.RequalificationCyclesOKFor_app
                    Else
                        FinalDataBody.CyclesRemaining = FinalDataBody.ReplacementOKFor_app
                    End If
                Next
            End If

            ' A three-way minimum built in two steps: first the smaller of replacement and
            ' requalification, then that against inspection. Inspection 120, replacement 300 and
            ' requalification 90 give tempNoToCompare 90 and CyclesRemaining 90.
            If ReportType.NoCR.ReportType.InspectionANDReplacementAndRequalification Then
                ReportTypeCyclesString = "IARARc"
                For Each FinalDataBody In CurrentADMUsageList
                    Dim tempNoToCompare As Long
                    If FinalDataBody.ReplacementOKFor_app > FinalDataBody.RequalificationCyclesOKFor_app Then
                        tempNoToCompare = FinalDataBody.RequalificationCyclesOKFor_app
                    Else
                        tempNoToCompare = FinalDataBody.ReplacementOKFor_app
                    End If
                    If FinalDataBody.InspectionOKFor_app > tempNoToCompare Then
                        FinalDataBody.CyclesRemaining = tempNoToCompare
                    Else
                        FinalDataBody.CyclesRemaining = FinalDataBody.InspectionOKFor_app
                    End If
                Next
            End If
            ' Must run before the days blocks, which all read AtDailyUsageRate; the cycles blocks
            ' above do not use it.
            FindDailyUsageRateForEachADM(CurrentADMUsageList, ReportType)
            'NoDR
            If ReportType.NoDR.ReportType.InspectionOnly Then
                ReportTypeDaysString = "IOd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        FinalDataBody.DaysRemaining = FinalDataBody.InspectionOKFor_app \ FinalDataBody.AtDailyUsageRate
                    Else
                        FinalDataBody.DaysRemaining = Long.MinValue
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.ReplacementOnly Then
                ReportTypeDaysString = "ROd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        FinalDataBody.DaysRemaining = FinalDataBody.ReplacementOKFor_app \ FinalDataBody.AtDailyUsageRate
                    Else
                        FinalDataBody.DaysRemaining = Long.MinValue
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.CycleLimitedRequalificationOnly Then
                ReportTypeDaysString = "CLROd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        FinalDataBody.DaysRemaining = FinalDataBody.RequalificationCyclesOKFor_app \ FinalDataBody.AtDailyUsageRate
                    Else
                        FinalDataBody.DaysRemaining = Long.MinValue
                    End If
                Next
            End If

            ' RTS_Due is used as the day count directly with no rate involved, so it is set even
            ' when AtDailyUsageRate is zero.
            If ReportType.NoDR.ReportType.TimeLimitedRequalificationOnly Then
                ReportTypeDaysString = "TLROd"
                For Each FinalDataBody In CurrentADMUsageList
                    FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                Next

            End If

            ' Smaller of inspection and replacement, divided by the rate. On a tie the replacement
            ' branch runs, which gives the same days.
            If ReportType.NoDR.ReportType.InspectionANDReplacement Then
                ReportTypeDaysString = "IARd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        If FinalDataBody.InspectionOKFor_app >= FinalDataBody.ReplacementOKFor_app Then
                            FinalDataBody.DaysRemaining = FinalDataBody.ReplacementOKFor_app \ FinalDataBody.AtDailyUsageRate
                        Else
                            FinalDataBody.DaysRemaining = FinalDataBody.InspectionOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = Long.MinValue
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.InspectionAndCLR Then
                ReportTypeDaysString = "IACLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        If FinalDataBody.InspectionOKFor_app >= FinalDataBody.RequalificationCyclesOKFor_app Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RequalificationCyclesOKFor_app \ FinalDataBody.AtDailyUsageRate
                        Else
                            FinalDataBody.DaysRemaining = FinalDataBody.InspectionOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = Long.MinValue
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.InspectionAndTLR Then
                ReportTypeDaysString = "IATLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        ' RTS_Due times the rate turns the time limit into cycles, so both limits
                        ' are compared in one unit. With RTS_Due 10 and rate 5 that is 50 cycles:
                        ' inspection 60 keeps RTS_Due, giving 10 days, while inspection 40 gives
                        ' 40 \ 5 = 8 days. Without a positive rate the time limit alone is used
                        ' rather than Long.MinValue.
                        If FinalDataBody.InspectionOKFor_app >= FinalDataBody.RTS_Due * FinalDataBody.AtDailyUsageRate Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                        Else
                            FinalDataBody.DaysRemaining = FinalDataBody.InspectionOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.ReplacementAndCLR Then
                ReportTypeDaysString = "RACLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        If FinalDataBody.ReplacementOKFor_app >= FinalDataBody.RequalificationCyclesOKFor_app Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RequalificationCyclesOKFor_app \ FinalDataBody.AtDailyUsageRate
                        Else
                            FinalDataBody.DaysRemaining = FinalDataBody.ReplacementOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = Long.MinValue
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.ReplacementAndTLR Then
                ReportTypeDaysString = "RATLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        If FinalDataBody.ReplacementOKFor_app >= FinalDataBody.RTS_Due * FinalDataBody.AtDailyUsageRate Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                        Else
                            FinalDataBody.DaysRemaining = FinalDataBody.ReplacementOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.CLRandTLR Then
                ReportTypeDaysString = "CLRATLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        If FinalDataBody.RequalificationCyclesOKFor_app >= FinalDataBody.RTS_Due * FinalDataBody.AtDailyUsageRate Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                        Else
                            FinalDataBody.DaysRemaining = FinalDataBody.RequalificationCyclesOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                    End If
                Next
            End If

            ' Finds the smaller of inspection and replacement, compares it with the cycle-limited
            ' requalification, and divides only the final minimum by the rate.
            If ReportType.NoDR.ReportType.InspectionANDReplacementAndCLR Then
                ReportTypeDaysString = "IARACLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        Dim TempNoToCompare As Long = 0
                        If FinalDataBody.InspectionOKFor_app >= FinalDataBody.ReplacementOKFor_app Then
                            TempNoToCompare = FinalDataBody.ReplacementOKFor_app
                        Else
                            TempNoToCompare = FinalDataBody.InspectionOKFor_app
                        End If
                        If TempNoToCompare >= FinalDataBody.RequalificationCyclesOKFor_app Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RequalificationCyclesOKFor_app \ FinalDataBody.AtDailyUsageRate
                        Else
                            FinalDataBody.DaysRemaining = TempNoToCompare \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = Long.MinValue
                    End If
                Next
            End If

            ' Same two-step minimum, but the second step compares against the time limit converted
            ' to cycles. The result is either RTS_Due or the cycle minimum divided by the rate.
            If ReportType.NoDR.ReportType.InspectionANDReplacementAndTLR Then
                ReportTypeDaysString = "IARATLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        Dim TempNoToCompare As Long = 0
                        If FinalDataBody.InspectionOKFor_app >= FinalDataBody.ReplacementOKFor_app Then
                            TempNoToCompare = FinalDataBody.ReplacementOKFor_app
                        Else
                            TempNoToCompare = FinalDataBody.InspectionOKFor_app
                        End If
                        If TempNoToCompare >= FinalDataBody.RTS_Due * FinalDataBody.AtDailyUsageRate Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                        Else
                            FinalDataBody.DaysRemaining = TempNoToCompare \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.InspectionAndCLRandTLR Then
                ReportTypeDaysString = "IACLRATLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        Dim TempNoToCompare As Long = 0
                        If FinalDataBody.InspectionOKFor_app >= FinalDataBody.RequalificationCyclesOKFor_app Then
                            TempNoToCompare = FinalDataBody.RequalificationCyclesOKFor_app
                        Else
                            TempNoToCompare = FinalDataBody.InspectionOKFor_app
                        End If
                        If TempNoToCompare >= FinalDataBody.RTS_Due * FinalDataBody.AtDailyUsageRate Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                        Else
                            FinalDataBody.DaysRemaining = TempNoToCompare \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                    End If
                Next
            End If

            If ReportType.NoDR.ReportType.ReplacementAndCLRandTLR Then
                ReportTypeDaysString = "RACLRATLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        Dim TempNoToCompare As Long = 0
                        If FinalDataBody.ReplacementOKFor_app >= FinalDataBody.RequalificationCyclesOKFor_app Then
                            TempNoToCompare = FinalDataBody.RequalificationCyclesOKFor_app
                        Else
                            TempNoToCompare = FinalDataBody.ReplacementOKFor_app
                        End If
                        If TempNoToCompare >= FinalDataBody.RTS_Due * FinalDataBody.AtDailyUsageRate Then
                            FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                        Else
                            FinalDataBody.DaysRemaining = TempNoToCompare \ FinalDataBody.AtDailyUsageRate
                        End If
                    Else
                        FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                    End If
                Next
            End If

            ' Unlike the other combined blocks, both halves are turned into days before comparing.
            ' The first is the smaller of inspection and replacement over the rate; the second is
            ' RTS_Due or requalification over the rate, whichever is sooner. For rate 10,
            ' inspection 200, replacement 150, requalification 300 and RTS_Due 20, the halves are
            ' 15 and 20, so 15 days is stored.
            If ReportType.NoDR.ReportType.InspectionANDReplacementAndCLRandTLR Then
                ReportTypeDaysString = "IARACLRATLRd"
                For Each FinalDataBody In CurrentADMUsageList
                    If FinalDataBody.AtDailyUsageRate > 0 Then
                        Dim TempNoToCompare As Long = 0
                        Dim TempNoToCompareFinal As Long = 0
                        If FinalDataBody.InspectionOKFor_app >= FinalDataBody.ReplacementOKFor_app Then
                            TempNoToCompare = FinalDataBody.ReplacementOKFor_app \ FinalDataBody.AtDailyUsageRate
                        Else
                            TempNoToCompare = FinalDataBody.InspectionOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                        If FinalDataBody.RequalificationCyclesOKFor_app >= FinalDataBody.RTS_Due * FinalDataBody.AtDailyUsageRate Then
                            TempNoToCompareFinal = FinalDataBody.RTS_Due
                        Else
                            TempNoToCompareFinal = FinalDataBody.RequalificationCyclesOKFor_app \ FinalDataBody.AtDailyUsageRate
                        End If
                        If TempNoToCompare >= TempNoToCompareFinal Then
                            FinalDataBody.DaysRemaining = TempNoToCompareFinal
                        Else
                            FinalDataBody.DaysRemaining = TempNoToCompare
                        End If
                    Else
                        FinalDataBody.DaysRemaining = FinalDataBody.RTS_Due
                    End If
                Next
            End If
#End Region
            ' Counts rows added by this call and doubles as the grid row index. The grid is
            ' therefore expected to hold no earlier rows when this runs.
            RowIndex = 0

            For ADMIndex As Integer = 0 To CurrentADMUsageList.Count - 1

                ' Limits are chosen per ADM. A value typed on the settings form overrides every
                ' ADM's own EarlyWarningCycles; otherwise each row uses its own.
                If EarlyWarningCyclesFromUser = True Then
                    ' GetReportType unticks the option when the box holds no number. The box is
                    ' read again for every tool.
                    EarlyWarningCycleLimit = CLng(PriorityReportSettings.UsersEarlyWarningCyclesBox.Text)
                Else
                    EarlyWarningCycleLimit = CurrentADMUsageList(ADMIndex).EarlyWarningCycles
                End If

                ' Same choice for the day limit. CLng throws when the text is not a number.
                If EarlyWarningDaysFromUser = True Then
                    EarlyWarningDayLimit = CLng(PriorityReportSettings.UsersEarlyWarningDaysBox.Text)
                Else
                    EarlyWarningDayLimit = CurrentADMUsageList(ADMIndex).EarlyWarningDays
                End If

                ' Day conversions need a real rate. Zero, a negative rate or the Long.MaxValue
                ' marker sends the ADM to the else branch, where all three OK-for day columns
                ' become Long.MaxValue and later show blank.
                If CurrentADMUsageList(ADMIndex).AtDailyUsageRate > 0 And CurrentADMUsageList(ADMIndex).AtDailyUsageRate <> Long.MaxValue Then
                    ' Days Remaining taken from a limit that is the Long.MaxValue marker is no day count
                    ' either, and is blanked like the day counts below.
                    If CurrentADMUsageList(ADMIndex).DaysRemaining = Long.MaxValue \ CurrentADMUsageList(ADMIndex).AtDailyUsageRate Then CurrentADMUsageList(ADMIndex).DaysRemaining = Long.MaxValue
                    ' Each OK-for cycle count becomes whole days at the current rate: 300 cycles
                    ' at 7 a day give 42 days. A count at or below zero, or the Long.MaxValue
                    ' marker, gets Long.MaxValue. An overdue count therefore shows a blank day
                    ' cell while its cycle cell still drives the red colouring.
                    If CurrentADMUsageList(ADMIndex).InspectionOKFor_app > 0 And CurrentADMUsageList(ADMIndex).InspectionOKFor_app <> Long.MaxValue Then
                        CurrentADMUsageList(ADMIndex).InspeOKForDays = CurrentADMUsageList(ADMIndex).InspectionOKFor_app \ CurrentADMUsageList(ADMIndex).AtDailyUsageRate
                    Else
                        CurrentADMUsageList(ADMIndex).InspeOKForDays = Long.MaxValue
                    End If

                    If CurrentADMUsageList(ADMIndex).ReplacementOKFor_app > 0 And CurrentADMUsageList(ADMIndex).ReplacementOKFor_app <> Long.MaxValue Then
                        CurrentADMUsageList(ADMIndex).ReplOKForDays = CurrentADMUsageList(ADMIndex).ReplacementOKFor_app \ CurrentADMUsageList(ADMIndex).AtDailyUsageRate
                    Else
                        CurrentADMUsageList(ADMIndex).ReplOKForDays = Long.MaxValue
                    End If

                    If CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app > 0 And CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app <> Long.MaxValue Then
                        CurrentADMUsageList(ADMIndex).RequalCyclesBasedOKForDays = CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app \ CurrentADMUsageList(ADMIndex).AtDailyUsageRate
                    Else
                        CurrentADMUsageList(ADMIndex).RequalCyclesBasedOKForDays = Long.MaxValue
                    End If

                Else

                    CurrentADMUsageList(ADMIndex).InspeOKForDays = Long.MaxValue
                    CurrentADMUsageList(ADMIndex).ReplOKForDays = Long.MaxValue
                    CurrentADMUsageList(ADMIndex).RequalCyclesBasedOKForDays = Long.MaxValue

                End If

                ' Every ADM is shown by default; the check below is the only filter.
                PassedToGrid = True
                'everything passed, transfer data into the datagridview
                If PriorityReportSettings.ShowBlankADMsCheckBox.Checked = False Then
                    ' With the show-blank option off, an ADM is left out only when all three
                    ' OK-for values are the Long.MaxValue marker; one real limit is enough to show
                    ' it. A skipped ADM advances neither RowIndex nor the row counter, keeping
                    ' both in step with the grid.
                    If CurrentADMUsageList(ADMIndex).InspectionOKFor_app = Long.MaxValue And
                        CurrentADMUsageList(ADMIndex).ReplacementOKFor_app = Long.MaxValue And
                        CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app = Long.MaxValue Then
                        PassedToGrid = False
                    End If
                End If
                If PassedToGrid = True Then
                    ' The values are positional, so their order must match the grid's column
                    ' order. DaysRemaining, the statistics and the day columns may still hold
                    ' Long.MaxValue or Long.MinValue here, and the last loop blanks them. The two
                    ' limit columns show the limits actually used for this row.
                    PriorityReportViewer.PriorityReportDataGridView.Rows.Add(CurrentADMUsageList(ADMIndex).MasterID, CurrentADMUsageList(ADMIndex).CyclesRemaining, CurrentADMUsageList(ADMIndex).InspectionOKFor_app, CurrentADMUsageList(ADMIndex).ReplacementOKFor_app, CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app, EarlyWarningCycleLimit, CurrentADMUsageList(ADMIndex).DaysRemaining, CurrentADMUsageList(ADMIndex).AtDailyUsageRate, CurrentADMUsageList(ADMIndex).Mean,
                                                                                     CurrentADMUsageList(ADMIndex).HarmMean,
                                                                                     CurrentADMUsageList(ADMIndex).Median,
                                                                                     CurrentADMUsageList(ADMIndex).Min,
                                                                                     CurrentADMUsageList(ADMIndex).Max,
                                                                                     CurrentADMUsageList(ADMIndex).WMA,
                                                                                     CurrentADMUsageList(ADMIndex).EMA, CurrentADMUsageList(ADMIndex).InspeOKForDays, CurrentADMUsageList(ADMIndex).ReplOKForDays, CurrentADMUsageList(ADMIndex).RequalCyclesBasedOKForDays, CurrentADMUsageList(ADMIndex).RTS_Due, EarlyWarningDayLimit, CurrentADMUsageList(ADMIndex).Location_s, CurrentADMUsageList(ADMIndex).LastRecorded)
                    'SettingUp the ColorCoding
                    PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.BackColor = ColourTheLine(NumOfRowOnPriorityReportViewer)
                    ' The text colour is reset to black before the tests, so a row that trips none
                    ' of them stays black.
                    PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Black
                    ' Counted before the colour tests, so it reflects every row shown whatever its
                    ' colour.
                    NumOfRowOnPriorityReportViewer += 1
                    ' Each If yields 1 when its condition trips, and Or-ing the integers colours
                    ' the row red if any term is 1. An OK-for value other than the Long.MaxValue
                    ' none marker, or a CyclesRemaining, at or below zero trips it,
                    ' and so does a DaysRemaining at or below zero unless it is the Long.MinValue
                    ' no-rate marker. Red is tested first, so an overdue row never shows as orange
                    ' or brown.
                    If (If(CurrentADMUsageList(ADMIndex).InspectionOKFor_app = Long.MaxValue OrElse CurrentADMUsageList(ADMIndex).InspectionOKFor_app > 0, 0, 1) Or
                        If(CurrentADMUsageList(ADMIndex).ReplacementOKFor_app = Long.MaxValue OrElse CurrentADMUsageList(ADMIndex).ReplacementOKFor_app > 0, 0, 1) Or
                        If(CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app = Long.MaxValue OrElse CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app > 0, 0, 1) Or
                        If(CurrentADMUsageList(ADMIndex).CyclesRemaining <= 0, 1, 0) Or
                        If(CurrentADMUsageList(ADMIndex).DaysRemaining = Long.MinValue OrElse CurrentADMUsageList(ADMIndex).DaysRemaining > 0, 0, 1)) <> 0 Then
                        PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Red
                    ElseIf (If(CurrentADMUsageList(ADMIndex).InspectionOKFor_app = Long.MaxValue OrElse CurrentADMUsageList(ADMIndex).InspectionOKFor_app > EarlyWarningCycleLimit, 0, 1) Or
                        If(CurrentADMUsageList(ADMIndex).ReplacementOKFor_app = Long.MaxValue OrElse CurrentADMUsageList(ADMIndex).ReplacementOKFor_app > EarlyWarningCycleLimit, 0, 1) Or
                        If(CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app = Long.MaxValue OrElse CurrentADMUsageList(ADMIndex).RequalificationCyclesOKFor_app > EarlyWarningCycleLimit, 0, 1) Or
                        If(CurrentADMUsageList(ADMIndex).CyclesRemaining > EarlyWarningCycleLimit OrElse CurrentADMUsageList(ADMIndex).CyclesRemaining <= 0, 0, 1) Or
                        If(CurrentADMUsageList(ADMIndex).DaysRemaining = Long.MinValue OrElse CurrentADMUsageList(ADMIndex).DaysRemaining > EarlyWarningDayLimit, 0, 1)) <> 0 Then
                        ' Reached when no red term tripped. Orange covers any OK-for count at or
                        ' below the cycle limit, a CyclesRemaining from 1 up to the limit, or a
                        ' DaysRemaining at or below the day limit. With a cycle limit of 100, a
                        ' CyclesRemaining of 80 is orange, 0 would already be red, and
                        ' Long.MaxValue days never trip the day test.
                        PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Orange
                    ElseIf CurrentADMUsageList(ADMIndex).ToOld Then
                        ' Brown applies only when neither red nor orange did and the entry was
                        ' marked old earlier.
                        PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Brown
                    End If
                    ' Advanced only for rows actually added, so it keeps pointing at the next new
                    ' grid row.
                    RowIndex += 1
                End If
            Next

            ' Walks every row in the grid, not just the rows this call added, and blanks marker
            ' values in the numeric columns.
            For Each GridRow As DataGridViewRow In PriorityReportViewer.PriorityReportDataGridView.Rows
                For Each GridColumn As DataGridViewColumn In PriorityReportViewer.PriorityReportDataGridView.Columns
                    ' Column names are matched as exact strings. A renamed grid column would
                    ' simply stop being blanked.
                    If GridColumn.Name = "Cycles Remaining" Or GridColumn.Name = "Inspection OKFor (Cycles)" Or
                       GridColumn.Name = "Replacement OKFor (Cycles)" Or GridColumn.Name = "Requalification OKFor (Cycles)" Or
                       GridColumn.Name = "Days Remaining" Or GridColumn.Name = "At Daily Usage Rate" Or
                       GridColumn.Name = "Inspection OKFor (Days)" Or GridColumn.Name = "Replacement OKFor (Days)" Or
                       GridColumn.Name = "Requalification OKFor (Days)" Or GridColumn.Name = "Time Limited Requalification (Days)" Or
                       GridColumn.Name = "Mean" Or GridColumn.Name = "HarmMean" Or GridColumn.Name = "Median" Or
                       GridColumn.Name = "Min" Or GridColumn.Name = "Max" Or GridColumn.Name = "WMA" Or GridColumn.Name = "EMA" Then
                        ' Long.MaxValue marks no limit and Long.MinValue marks no rate. The cell
                        ' is emptied and greyed so it reads as not applicable rather than as a
                        ' huge number.
                        If GridRow.Cells(GridColumn.Name).Value = Long.MaxValue Or GridRow.Cells(GridColumn.Name).Value = Long.MinValue Then
                            GridRow.Cells(GridColumn.Name).Value = Nothing
                            GridRow.Cells(GridColumn.Name).Style.BackColor = Color.LightGray
                        End If
                    End If
                Next
            Next
        End If
        ' Sits outside the If, so the settings are saved even when no journal record fell inside
        ' the cut-off window.
        My.Settings.Save()
    End Sub
#End Region
End Module
