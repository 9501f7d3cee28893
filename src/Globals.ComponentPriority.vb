' Builds a component-level priority report from journal records. Records newer than the cut-off
' are reduced to one record per MasterID, and the nine component slots of each are given a
' cycles-remaining and a days-remaining figure chosen by the report type. The results become
' colour-coded grid rows or, in grouped mode, a list handed to PurchasingPredictionReport. State
' is shared through the module lists tempADMListFromJournal and tempHarvestDataOfBothBody, the
' ReportTypeCyclesString and ReportTypeDaysString fields and the settings forms. Long.MaxValue and
' Long.MinValue act as markers that the warning tests skip and the final pass blanks in the grid.
Imports System.Data.OleDb
Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO

Partial Module Globals

   ''' <summary>
   ''' Builds the priority grid, or the grouped purchasing list, from the journal records in JournalRows.
   ''' CutOffNo and HighlightNo are day counts held as strings and converted implicitly when used in
   ''' arithmetic, so text that is not a number throws. With no record inside the cut-off window,
   ''' nothing is computed and only the settings are saved.
   ''' </summary>
   Public Sub PriorityOrderingComponentLevel(ByRef JournalRows As List(Of JournalBody), _
                                   ByRef CutOffNo As String, ByRef HighlightNo As String, _
                                     ByRef IgnoreUsesBelow As String, ByRef ReportType As ReportType)

      Dim RowIndex As Long = 0
      Dim ADMOKForOKForFound As Boolean = False
      Dim counter As Integer = 0
      ' Warning thresholds for the tool being emitted; both are set again at the start of every
      ' pass of the output loop, either from the settings boxes or from that tool's own defaults.
      Dim UsersEarlyWarningCycles As Long
      Dim UsersEarlyWarningDays As Long
      ' Holds one PriorityBody per MasterID after de-duplication; all later calculation and output
      ' works on this list, not on the harvested data.
      Dim TmpADMPriorityList As New List(Of PriorityBody)
      ' Collects the expired or warning components found in grouped mode, for the purchasing
      ' report at the end.
      Dim TMPlistOfComponentBody As New List(Of ComponentsBody)

      ' Empties the shared priority list; nothing below adds to it again, so it stays empty after
      ' this method.
      ADMPriorityList.Clear()

      ' Both shared working lists are cleared first, so records from an earlier run cannot leak
      ' into this one.
      tempHarvestDataOfBothBody.Clear()
      tempADMListFromJournal.Clear()
      For Each item As JournalBody In JournalRows

         ' CutOffNo is converted to a number of days and subtracted from today's OLE date, and
         ' only records stamped after that point are kept. For example, with today at 45000 and
         ' CutOffNo "30" the limit is 44970, so a record at 44970.25 is kept and one at 44969.5 is
         ' dropped.
         If Today.ToOADate - CutOffNo < item.TimeStamp.ToOADate Then
            tempADMListFromJournal.Add(item)

         End If

      Next

      ' With no record inside the window, the whole calculation and all grid output are skipped,
      ' and only the settings save at the end runs.
      If tempADMListFromJournal.Count > 0 Then

         ' Called with the filtered records and the report type; tempHarvestDataOfBothBody, which
         ' was emptied above, is the list sorted and walked next.
         Generate_tempHarvestDataOfBothBody(tempADMListFromJournal, ReportType)

         Dim comparerOfADM As New ADMcomparerbyMasterIDthenTime_B

         ' The de-duplication below only merges neighbouring records, so records with the same
         ' MasterID must be adjacent before it runs.
         tempHarvestDataOfBothBody.Sort(comparerOfADM)

         Dim tempADM As PriorityBody = Nothing
         ' Keeps the first record of each run of equal MasterID in sorted order and drops the
         ' rest. Unsorted input A, A, B, A would keep two A records; after sorting it keeps one A
         ' and one B. Which of a tool's records survives depends on the order the comparer gives.
         For Each com As PriorityBody In tempHarvestDataOfBothBody
            If tempADM Is Nothing Then
               TmpADMPriorityList.Add(com)
            Else
               If com.MasterID <> tempADM.MasterID Then
                  TmpADMPriorityList.Add(com)
               End If
            End If
            tempADM = com
         Next

         ' Runs on the de-duplicated list, so the AtDailyUsageRate read below belongs to the
         ' record that was kept for each tool.
         FindDailyUsageRateForEachADM(TmpADMPriorityList, ReportType)

         For Each i As PriorityBody In TmpADMPriorityList
            ' Marks a record as old when its stamp lies more than HighlightNo days before today.
            ' With HighlightNo "7", a record 8 days old is flagged. The flag only affects the
            ' brown row colour in the ungrouped grid.
            If Today.ToOADate - HighlightNo > i.TimeStamp.ToOADate Then
               i.ToOld = True
            End If

         Next

         ' Rows are emitted in this order, so this sort decides the order of grid rows and of
         ' purchasing entries.
         TmpADMPriorityList.Sort(New ADMcomparerbyComponentID_B)

         ' In grouped mode the report-type flags are ignored: cycles and days are always taken
         ' from the replacement limit.
         If PriorityReportSettings.GroupComponentsCheckBox.Checked = True Then
            For Each ADMPrr As PriorityBody In TmpADMPriorityList

               ' The component_s array is read at indexes 0 through 8 here and below, so it must
               ' hold at least nine entries.
               For lup As Int16 = 0 To 8
                  ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp
               Next
            Next

            For Each ADMPrr As PriorityBody In TmpADMPriorityList

               For lup As Int16 = 0 To 8
                  If ADMPrr.AtDailyUsageRate > 0 Then
                     ' Integer division truncates: 1000 replacement cycles at a rate of 30 a day
                     ' gives 33 days. A rate of zero or less would give no meaningful figure, so
                     ' Long.MinValue is stored as a marker that the warning tests skip.
                     ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp \ ADMPrr.AtDailyUsageRate
                  Else
                     ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                  End If
               Next
            Next

         Else
            ' The cycles flags are tested one after another rather than as exclusive cases. If
            ' more than one is set, the later block overwrites both CyclesRemaining and
            ' ReportTypeCyclesString. If none is set, CyclesRemaining keeps whatever value it
            ' already had.
            If ReportType.NoCR.ReportType.InspectionOnly Then
               ReportTypeCyclesString = "IOc"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp
                  Next
               Next
            End If

            If ReportType.NoCR.ReportType.ReplacementOnly Then
               ReportTypeCyclesString = "ROc"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp
                  Next
               Next
            End If

            If ReportType.NoCR.ReportType.RequalificationOnly Then
               ReportTypeCyclesString = "RqOc"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     ' Unlike the combined types, the requalification-only case uses the
                     ' tool-level RequalificationCyclesOKFor_app for all nine slots rather than
                     ' each component's own requalification limit.
                     ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.RequalificationCyclesOKFor_app
                  Next
               Next
            End If
            If ReportType.NoCR.ReportType.InspectionANDReplacement Then
               ReportTypeCyclesString = "IARc"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     ' Takes the smaller of the inspection and replacement limits. When the two
                     ' are equal the Else branch stores the same number.
                     If ADMPrr.component_s(lup).InspectionOKFor_comp > ADMPrr.component_s(lup).ReplacementOKFor_comp Then
                        ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp
                     Else
                        ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp
                     End If
                  Next
               Next
            End If
            If ReportType.NoCR.ReportType.InspectionAndRequalification Then
               ReportTypeCyclesString = "IARqc"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     ' Smaller of the inspection and requalification limits, with the same tie
                     ' behaviour.
                     If ADMPrr.component_s(lup).InspectionOKFor_comp > ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                        ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).RequalificationOKFor_comp
                     Else
                        ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp
                     End If
                  Next
               Next
            End If
            If ReportType.NoCR.ReportType.ReplacementAndRequalification Then
               ReportTypeCyclesString = "RARc"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     ' Smaller of the replacement and requalification limits.
                     If ADMPrr.component_s(lup).ReplacementOKFor_comp > ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                        ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).RequalificationOKFor_comp
                     Else
                        ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp
                     End If
                  Next
               Next
            End If
            If ReportType.NoCR.ReportType.InspectionANDReplacementAndRequalification Then
               ReportTypeCyclesString = "IARARc"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList
                  Dim temp As Long = 0

                  For lup As Int16 = 0 To 8


                     ' Minimum of three limits in two steps. For example, inspection 500,
                     ' replacement 300 and requalification 800 give temp 300, and since 500 > 300
                     ' the result is 300.
                     If ADMPrr.component_s(lup).ReplacementOKFor_comp > ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                        temp = ADMPrr.component_s(lup).RequalificationOKFor_comp
                     Else
                        temp = ADMPrr.component_s(lup).ReplacementOKFor_comp
                     End If

                        If ADMPrr.component_s(lup).InspectionOKFor_comp > temp Then
                           ADMPrr.component_s(lup).CyclesRemaining = temp
                        Else
                           ADMPrr.component_s(lup).CyclesRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp
                        End If
                     Next

               Next
            End If
            ' this is to reset some values
            FindDailyUsageRateForEachADM(TmpADMPriorityList, ReportType)
            '''''''''' DAYS REMAINING '''''''''''''
            If ReportType.NoDR.ReportType.InspectionOnly Then
               ' The days flags follow the same overwrite rule as the cycles flags, so the last
               ' matching block wins. The usage rate was calculated again just before this
               ' section, so these divisions use the fresh rate.
               ReportTypeDaysString = "IOd"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                        If ADMPrr.AtDailyUsageRate > 0 Then
                           ' With an inspection limit of 450 cycles and a rate of 20 a day this
                           ' stores 22 days.
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp \ ADMPrr.AtDailyUsageRate
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                        End If
                     Next
               Next
            End If
            If ReportType.NoDR.ReportType.ReplacementOnly Then
               ReportTypeDaysString = "ROd"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     If ADMPrr.AtDailyUsageRate > 0 Then
                        ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp \ ADMPrr.AtDailyUsageRate
                     Else
                        ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                     End If
                  Next
               Next
            End If
            If ReportType.NoDR.ReportType.CycleLimitedRequalificationOnly Then
               ReportTypeDaysString = "CLROd"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     If ADMPrr.AtDailyUsageRate > 0 Then

                        ' The cycle-based requalification limit is turned into days in the same
                        ' way as the other cycle limits.
                        ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).RequalificationOKFor_comp \ ADMPrr.AtDailyUsageRate
                     Else
                        ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                     End If
                  Next

               Next
            End If
            If ReportType.NoDR.ReportType.TimeLimitedRequalificationOnly Then
               ReportTypeDaysString = "TLROd"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     ' The time-based requalification figure is copied unchanged to all nine slots
                     ' and does not depend on the usage rate, so this case never stores the
                     ' Long.MinValue marker.
                     ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                  Next
               Next
            End If
            If ReportType.NoDR.ReportType.InspectionANDReplacement Then
               ReportTypeDaysString = "IARd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8


                        If ADMPrr.AtDailyUsageRate > 0 Then
                           ' Days come from whichever limit runs out first. Because both are
                           ' divided by the same rate, the smaller cycle count gives the smaller
                           ' day count.
                           If ADMPrr.component_s(lup).InspectionOKFor_comp >= ADMPrr.component_s(lup).ReplacementOKFor_comp Then
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp \ ADMPrr.AtDailyUsageRate
                           Else
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp \ ADMPrr.AtDailyUsageRate
                           End If
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                        End If
                     Next

               Next
            End If
            If ReportType.NoDR.ReportType.InspectionAndCLR Then
               ReportTypeDaysString = "IACLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8


                        If ADMPrr.AtDailyUsageRate > 0 Then
                           ' Same pattern as the case above, with the requalification limit in
                           ' place of the replacement limit.
                           If ADMPrr.component_s(lup).InspectionOKFor_comp >= ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).RequalificationOKFor_comp \ ADMPrr.AtDailyUsageRate
                           Else
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp \ ADMPrr.AtDailyUsageRate
                           End If
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                        End If
                     Next

               Next
            End If
            If ReportType.NoDR.ReportType.InspectionAndTLR Then
               ReportTypeDaysString = "IATLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     If ADMPrr.AtDailyUsageRate > 0 Then


                           ' Turns RTS_Due from days into cycles at the current rate and compares
                           ' it with the inspection limit. With RTS_Due 20 and a rate of 10, that
                           ' is 200 cycles: an inspection limit of 250 leaves RTS_Due (20 days) as
                           ' the earlier limit, while 150 gives 150 \ 10 = 15 days.
                           If ADMPrr.component_s(lup).InspectionOKFor_comp >= ADMPrr.RTS_Due * ADMPrr.AtDailyUsageRate Then
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                           Else
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).InspectionOKFor_comp \ ADMPrr.AtDailyUsageRate
                           End If
                        Else
                           ' With no usable rate, the cycle limit cannot be turned into days, so
                           ' the time-based RTS_Due is used alone instead of the Long.MinValue
                           ' marker.
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                        End If
                     Next

               Next
            End If
            If ReportType.NoDR.ReportType.ReplacementAndCLR Then
               ReportTypeDaysString = "RACLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     If ADMPrr.AtDailyUsageRate > 0 Then


                           ' Smaller of the replacement and requalification limits, turned into
                           ' days.
                           If ADMPrr.component_s(lup).ReplacementOKFor_comp >= ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).RequalificationOKFor_comp \ ADMPrr.AtDailyUsageRate
                           Else
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp \ ADMPrr.AtDailyUsageRate
                           End If
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                        End If
                     Next

               Next
            End If
            If ReportType.NoDR.ReportType.ReplacementAndTLR Then
               ReportTypeDaysString = "RATLRd"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     If ADMPrr.AtDailyUsageRate > 0 Then


                           ' Same cycles-versus-RTS_Due comparison as the inspection case, applied
                           ' to the replacement limit.
                           If ADMPrr.component_s(lup).ReplacementOKFor_comp >= ADMPrr.RTS_Due * ADMPrr.AtDailyUsageRate Then
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                           Else
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).ReplacementOKFor_comp \ ADMPrr.AtDailyUsageRate
                           End If
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                        End If
                     Next

               Next
            End If
            If ReportType.NoDR.ReportType.CLRandTLR Then
               ReportTypeDaysString = "CLRATLRd"
               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     If ADMPrr.AtDailyUsageRate > 0 Then


                           ' Compares the cycle-based requalification limit with RTS_Due turned
                           ' into cycles, and stores whichever gives the earlier day.
                           If ADMPrr.component_s(lup).RequalificationOKFor_comp >= ADMPrr.RTS_Due * ADMPrr.AtDailyUsageRate Then
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                           Else
                              ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).RequalificationOKFor_comp \ ADMPrr.AtDailyUsageRate
                           End If
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                        End If
                     Next
               Next
            End If
            If ReportType.NoDR.ReportType.InspectionANDReplacementAndCLR Then
               ReportTypeDaysString = "IARACLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     If ADMPrr.AtDailyUsageRate > 0 Then
                        Dim temp As Long = 0
                        ' temp takes the smaller of inspection and replacement, and is then
                        ' compared with the requalification limit. All three values are still in
                        ' cycles at that point; only the winner is divided by the rate.
                        If ADMPrr.component_s(lup).InspectionOKFor_comp >= ADMPrr.component_s(lup).ReplacementOKFor_comp Then
                           temp = ADMPrr.component_s(lup).ReplacementOKFor_comp
                        Else
                           temp = ADMPrr.component_s(lup).InspectionOKFor_comp
                        End If

                        If temp >= ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.component_s(lup).RequalificationOKFor_comp \ ADMPrr.AtDailyUsageRate
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = temp \ ADMPrr.AtDailyUsageRate
                        End If
                     Else
                        ADMPrr.component_s(lup).DaysRemaining = Long.MinValue
                     End If
                  Next

               Next
            End If
            If ReportType.NoDR.ReportType.InspectionANDReplacementAndTLR Then
               ReportTypeDaysString = "IARATLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     If ADMPrr.AtDailyUsageRate > 0 Then

                        Dim temp As Long = 0
                        ' temp takes the smaller of inspection and replacement in cycles and is
                        ' then weighed against RTS_Due turned into cycles, as in the two-limit
                        ' time-based cases.
                        If ADMPrr.component_s(lup).InspectionOKFor_comp >= ADMPrr.component_s(lup).ReplacementOKFor_comp Then
                           temp = ADMPrr.component_s(lup).ReplacementOKFor_comp
                        Else
                           temp = ADMPrr.component_s(lup).InspectionOKFor_comp
                        End If

                        If temp >= ADMPrr.RTS_Due * ADMPrr.AtDailyUsageRate Then
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = temp \ ADMPrr.AtDailyUsageRate
                        End If
                     Else
                        ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                     End If
                  Next

               Next
            End If
            If ReportType.NoDR.ReportType.InspectionAndCLRandTLR Then
               ReportTypeDaysString = "IACLRATLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     If ADMPrr.AtDailyUsageRate > 0 Then

                        Dim temp As Long = 0
                        ' Same two-step minimum, with requalification taking the place of
                        ' replacement in the first step.
                        If ADMPrr.component_s(lup).InspectionOKFor_comp >= ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                           temp = ADMPrr.component_s(lup).RequalificationOKFor_comp
                        Else
                           temp = ADMPrr.component_s(lup).InspectionOKFor_comp
                        End If

                        If temp >= ADMPrr.RTS_Due * ADMPrr.AtDailyUsageRate Then
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = temp \ ADMPrr.AtDailyUsageRate
                        End If
                     Else
                        ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                     End If
                  Next

               Next
            End If
            If ReportType.NoDR.ReportType.ReplacementAndCLRandTLR Then
               ReportTypeDaysString = "RACLRATLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8

                     If ADMPrr.AtDailyUsageRate > 0 Then
                        Dim temp As Long = 0
                        ' First step picks the smaller of replacement and requalification; the
                        ' second weighs it against RTS_Due.
                        If ADMPrr.component_s(lup).ReplacementOKFor_comp >= ADMPrr.component_s(lup).RequalificationOKFor_comp Then
                           temp = ADMPrr.component_s(lup).RequalificationOKFor_comp
                        Else
                           temp = ADMPrr.component_s(lup).ReplacementOKFor_comp
                        End If

                        If temp >= ADMPrr.RTS_Due * ADMPrr.AtDailyUsageRate Then
                           ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = temp \ ADMPrr.AtDailyUsageRate
                        End If
                     Else
                        ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                     End If
                  Next

               Next
            End If
            If ReportType.NoDR.ReportType.InspectionANDReplacementAndCLRandTLR Then
               ReportTypeDaysString = "IARACLRATLRd"

               For Each ADMPrr As PriorityBody In TmpADMPriorityList

                  For lup As Int16 = 0 To 8
                     If ADMPrr.AtDailyUsageRate > 0 Then
                        Dim temp As Long = 0
                        Dim temp1 As Long = 0
                        ' Here both halves are turned into days before they are compared. temp is
                        ' the earlier of the inspection and replacement limits, and temp1 is the
                        ' earlier of the cycle-based requalification limit and RTS_Due. With
                        ' inspection 600, replacement 400 and a rate of 20, temp is 20. With
                        ' requalification 1000 and RTS_Due 30, 1000 is at least 30 × 20 = 600, so
                        ' temp1 is 30 and the stored value is 20.
                        If ADMPrr.component_s(lup).InspectionOKFor_comp >= ADMPrr.component_s(lup).ReplacementOKFor_comp Then
                           temp = ADMPrr.component_s(lup).ReplacementOKFor_comp \ ADMPrr.AtDailyUsageRate
                        Else
                           temp = ADMPrr.component_s(lup).InspectionOKFor_comp \ ADMPrr.AtDailyUsageRate
                        End If

                        If ADMPrr.component_s(lup).RequalificationOKFor_comp >= ADMPrr.RTS_Due * ADMPrr.AtDailyUsageRate Then
                           temp1 = ADMPrr.RTS_Due
                        Else
                           temp1 = ADMPrr.component_s(lup).RequalificationOKFor_comp \ ADMPrr.AtDailyUsageRate
                        End If

                        If temp >= temp1 Then
                           ADMPrr.component_s(lup).DaysRemaining = temp1
                        Else
                           ADMPrr.component_s(lup).DaysRemaining = temp
                        End If
                     Else
                        ' As in the other time-based combinations, a missing rate falls back to
                        ' RTS_Due.
                        ADMPrr.component_s(lup).DaysRemaining = ADMPrr.RTS_Due
                     End If

                  Next

               Next
            End If
         End If
         ' RowIndex is the index of the next grid row to style. It starts at 0, so the
         ' styling hits the rows just added only when the grid is empty on entry; this method does
         ' not clear it.
         RowIndex = 0
         ' Emits nine component slots per tool, in the order set by the component sort above.
         For Counter1 As Integer = 0 To TmpADMPriorityList.Count - 1

            ' Both thresholds are read again for every tool, because the defaults come from that
            ' tool's own record.
            If EarlyWarningCyclesFromUser = True Then
               ' Applies the same threshold to every tool. The box text is converted implicitly;
               ' GetReportType unticks the option when it holds no number.
               UsersEarlyWarningCycles = PriorityReportSettings.UsersEarlyWarningCyclesBox.Text
            Else
               UsersEarlyWarningCycles = TmpADMPriorityList(Counter1).EarlyWarningCycles 'default
            End If

            If EarlyWarningDaysFromUser = True Then
               UsersEarlyWarningDays = PriorityReportSettings.UsersEarlyWarningDaysBox.Text
            Else
               ' The per-tool default is used when the user has not chosen an override.
               UsersEarlyWarningDays = TmpADMPriorityList(Counter1).EarlyWarningDays
            End If

            For componentCounter As Int16 = 0 To 8
               ' Day-based limits are only derived from a positive rate that is not the
               ' Long.MaxValue marker. Otherwise all three day fields get Long.MaxValue, which the
               ' final pass blanks.
               If TmpADMPriorityList(Counter1).AtDailyUsageRate > 0 And TmpADMPriorityList(Counter1).AtDailyUsageRate <> Long.MaxValue Then
                  ' Days Remaining taken from a limit that is the Long.MaxValue marker is no day count
                  ' either, and is blanked like the day counts below.
                  If TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining = Long.MaxValue \ TmpADMPriorityList(Counter1).AtDailyUsageRate Then TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining = Long.MaxValue
                  ' A cycle limit that is zero, negative or the marker gives Long.MaxValue days
                  ' rather than 0. For example, 450 inspection cycles at 20 a day gives 22, but 0
                  ' cycles shows as a blank cell.
                  If TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp > 0 And TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp <> Long.MaxValue Then

                     TmpADMPriorityList(Counter1).component_s(componentCounter).InspOkForDays_comp = TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp \ TmpADMPriorityList(Counter1).AtDailyUsageRate
                  Else
                     TmpADMPriorityList(Counter1).component_s(componentCounter).InspOkForDays_comp = Long.MaxValue
                  End If

                  If TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp > 0 And TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <> Long.MaxValue Then
                     ' Replacement days follow the same rule as inspection days.
                     TmpADMPriorityList(Counter1).component_s(componentCounter).ReplOkForDays_comp = TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp \ TmpADMPriorityList(Counter1).AtDailyUsageRate
                  Else
                     TmpADMPriorityList(Counter1).component_s(componentCounter).ReplOkForDays_comp = Long.MaxValue
                  End If
                  If TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp > 0 And TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp <> Long.MaxValue Then
                     ' Cycle-based requalification days follow the same rule.
                     TmpADMPriorityList(Counter1).component_s(componentCounter).RequalCycleBasedOkForDays_comp = TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp \ TmpADMPriorityList(Counter1).AtDailyUsageRate
                  Else
                     TmpADMPriorityList(Counter1).component_s(componentCounter).RequalCycleBasedOkForDays_comp = Long.MaxValue
                  End If
               Else
                  TmpADMPriorityList(Counter1).component_s(componentCounter).InspOkForDays_comp = Long.MaxValue
                  TmpADMPriorityList(Counter1).component_s(componentCounter).ReplOkForDays_comp = Long.MaxValue
                  TmpADMPriorityList(Counter1).component_s(componentCounter).RequalCycleBasedOkForDays_comp = Long.MaxValue
               End If

               If PriorityReportSettings.ShowBlankADMsCheckBox.Checked = False Then
                  If TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp = Long.MaxValue And TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp = Long.MaxValue And TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp = Long.MaxValue Then
                     ADMOKForOKForFound = False
                  End If
               End If

               ' Slots whose name is empty or a single space produce neither a grid row nor a
               ' purchasing entry.
               If TmpADMPriorityList(Counter1).component_s(componentCounter).Name <> "" And TmpADMPriorityList(Counter1).component_s(componentCounter).Name <> " " Then
                  If PriorityReportSettings.GroupComponentsCheckBox.Checked Then
                     ' Expired means a known replacement limit of zero or less, or a known days
                     ' figure of zero or less. The Long.MaxValue and Long.MinValue markers are
                     ' excluded, so a component with no limit or no rate is never counted as
                     ' expired through that value.
                     Dim ComponentExpired As Boolean = (TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <= 0) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <> Long.MinValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <= 0)
                     ' Warning compares the same two values with the tool's thresholds. For
                     ' example, a replacement limit of 40 cycles with a threshold of 50 qualifies
                     ' even when the days figure is unknown.
                     Dim ComponentInWarning As Boolean = (TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <= UsersEarlyWarningCycles) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <> Long.MinValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <= UsersEarlyWarningDays)
                     If ComponentExpired Or ComponentInWarning Then
                           ' The entry copies the same values, in the same order, as a grid row in
                           ' ungrouped mode, including the thresholds that were in force for this
                           ' tool.
                           Dim TMPcomponentBody As New ComponentsBody
                           TMPcomponentBody.ComponentName = TmpADMPriorityList(Counter1).component_s(componentCounter).Name
                           TMPcomponentBody.ApplicatorName = TmpADMPriorityList(Counter1).MasterID
                           TMPcomponentBody.CyclesRemaining = TmpADMPriorityList(Counter1).component_s(componentCounter).CyclesRemaining
                           TMPcomponentBody.InspOKForCycles = TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp
                           TMPcomponentBody.ReplOKForCycles = TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp
                           TMPcomponentBody.RequalOKForCycles = TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp
                           TMPcomponentBody.EarlyWarningCyclesValue = UsersEarlyWarningCycles
                           TMPcomponentBody.DaysRemaining = TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining
                           TMPcomponentBody.DailyUsageRate = TmpADMPriorityList(Counter1).AtDailyUsageRate
                           TMPcomponentBody.Mean = TmpADMPriorityList(Counter1).Mean
                           TMPcomponentBody.HarmMean = TmpADMPriorityList(Counter1).HarmMean
                           TMPcomponentBody.Median = TmpADMPriorityList(Counter1).Median
                           TMPcomponentBody.Min = TmpADMPriorityList(Counter1).Min
                           TMPcomponentBody.Max = TmpADMPriorityList(Counter1).Max
                           TMPcomponentBody.WMA = TmpADMPriorityList(Counter1).WMA
                           TMPcomponentBody.EMA = TmpADMPriorityList(Counter1).EMA
                           TMPcomponentBody.InspOKForDays = TmpADMPriorityList(Counter1).component_s(componentCounter).InspOkForDays_comp
                           TMPcomponentBody.ReplOKForDays = TmpADMPriorityList(Counter1).component_s(componentCounter).ReplOkForDays_comp
                           TMPcomponentBody.RequalOKForDays = TmpADMPriorityList(Counter1).component_s(componentCounter).RequalCycleBasedOkForDays_comp
                           TMPcomponentBody.RTS_Due = TmpADMPriorityList(Counter1).RTS_Due
                           TMPcomponentBody.EarlyWarningDaysValue = UsersEarlyWarningDays
                           TMPcomponentBody.Location = TmpADMPriorityList(Counter1).Location_s
                           TMPcomponentBody.LastRecorded = TmpADMPriorityList(Counter1).LastRecorded
                           TMPlistOfComponentBody.Add(TMPcomponentBody)

                        End If
                  Else
                     ' The values are passed by position, so their order must match the column
                     ' order of PriorityReportDataGridView; adding or moving a column needs the
                     ' same change here.
                     PriorityReportViewer.PriorityReportDataGridView.Rows.Add( _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).Name, _
                     TmpADMPriorityList(Counter1).MasterID, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).CyclesRemaining, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp, _
                     UsersEarlyWarningCycles, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining, _
                     TmpADMPriorityList(Counter1).AtDailyUsageRate, _
                     TmpADMPriorityList(Counter1).Mean, _
                     TmpADMPriorityList(Counter1).HarmMean, _
                     TmpADMPriorityList(Counter1).Median, _
                     TmpADMPriorityList(Counter1).Min, _
                     TmpADMPriorityList(Counter1).Max, _
                     TmpADMPriorityList(Counter1).WMA, _
                     TmpADMPriorityList(Counter1).EMA, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).InspOkForDays_comp, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).ReplOkForDays_comp, _
                     TmpADMPriorityList(Counter1).component_s(componentCounter).RequalCycleBasedOkForDays_comp, _
                     TmpADMPriorityList(Counter1).RTS_Due, _
                     UsersEarlyWarningDays, _
                     TmpADMPriorityList(Counter1).Location_s, _
                     TmpADMPriorityList(Counter1).LastRecorded)

                     ' The background comes from ColourTheLine using counter, the number of rows
                     ' added so far. The text starts as black and is only replaced if one of the
                     ' tests below matches.
                     PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.BackColor = ColourTheLine(counter)
                     PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Black
                     counter += 1

                     ' for changing row color of the components which that remaining cyclees and inspection okfor and replacement okfor has value of 0 or negative number
                     'for changing row color of the components for which the days remaining is older than highlight no
                     If (TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp <= 0) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <= 0) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp <= 0) _
                     Or TmpADMPriorityList(Counter1).component_s(componentCounter).CyclesRemaining <= 0 _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <> Long.MinValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <= 0) Then
                        ' Red takes priority. It is used when any known limit is zero or below,
                        ' when CyclesRemaining is zero or below, or when a known days figure is
                        ' zero or below. Unlike the limits, CyclesRemaining has no marker
                        ' exclusion.
                        PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Red
                     ElseIf (TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).InspectionOKFor_comp <= UsersEarlyWarningCycles) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).ReplacementOKFor_comp <= UsersEarlyWarningCycles) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp <> Long.MaxValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).RequalificationOKFor_comp <= UsersEarlyWarningCycles) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).CyclesRemaining <= UsersEarlyWarningCycles AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).CyclesRemaining > 0) _
                     Or (TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <> Long.MinValue AndAlso TmpADMPriorityList(Counter1).component_s(componentCounter).DaysRemaining <= UsersEarlyWarningDays) Then
                        ' Orange is only tested when red did not match, and applies when any value
                        ' falls within the thresholds. For example, an inspection limit of 80
                        ' cycles with a threshold of 100 is orange. The CyclesRemaining > 0 guard
                        ' matches the red test above.
                        PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Orange
                     ElseIf TmpADMPriorityList(Counter1).ToOld Then 'to print them in lower priority color
                        ' Brown marks records older than HighlightNo days, but only when neither
                        ' red nor orange applied.
                        PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Brown
                     End If

                     ' Advances only when a row was added, keeping RowIndex in step with the row
                     ' that was just appended.
                     RowIndex += 1
                  End If
               End If
            Next
         Next

         ' The purchasing report is called only in grouped mode, and also runs when no component
         ' qualified and the list is empty.
         If PriorityReportSettings.GroupComponentsCheckBox.Checked Then
            PurchasingPredictionReport(TMPlistOfComponentBody)
         End If

         ' The blanking pass runs over every row in the grid, including rows present before this
         ' call, and it also runs in grouped mode.
         For Each r As DataGridViewRow In PriorityReportViewer.PriorityReportDataGridView.Rows
            For Each c As DataGridViewColumn In PriorityReportViewer.PriorityReportDataGridView.Columns
               ' Only these numeric columns can hold the markers; any other column is left
               ' unchanged.
               If (c.Name = "Cycles Remaining" _
               Or c.Name = "Inspection OKFor (Cycles)" _
               Or c.Name = "Replacement OKFor (Cycles)" _
               Or c.Name = "Requalification OKFor (Cycles)" _
               Or c.Name = "Days Remaining" _
               Or c.Name = "At Daily Usage Rate" _
               Or c.Name = "Inspection OKFor (Days)" _
               Or c.Name = "Replacement OKFor (Days)" _
               Or c.Name = "Requalification OKFor (Days)" _
               Or c.Name = "Mean" _
               Or c.Name = "HarmMean" _
               Or c.Name = "Median" _
               Or c.Name = "Min" _
               Or c.Name = "Max" _
               Or c.Name = "WMA" _
               Or c.Name = "EMA") _
               AndAlso (r.Cells(c.Name).Value = Long.MaxValue _
               Or r.Cells(c.Name).Value = Long.MinValue) Then
                  ' A cell holding either marker is emptied and shaded light grey, so "no limit"
                  ' or "no rate" reads as a blank cell rather than a huge number. The comparison
                  ' is late-bound on the cell's Object value, and an empty cell compares as zero
                  ' and is left unchanged.
                  r.Cells(c.Name).Value = Nothing

                  r.Cells(c.Name).Style.BackColor = Color.LightGray


               End If
            Next
         Next


      End If


      ' Runs whether or not any record fell inside the cut-off window, so the current application
      ' settings are saved after every call.
      My.Settings.Save()
   End Sub


End Module
