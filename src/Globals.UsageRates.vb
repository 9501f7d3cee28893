' Builds per-component usage statistics and report rows for a purchasing and priority report.
' Generate_tempHarvestDataOfBothBody joins snapshot records with journal records on a shared key
' and appends combined PriorityBody entries to tempHarvestDataOfBothBody.
' FindDailyUsageRateForEachADM walks the module-level ConnectedLogsForDailyUsage one MasterID
' group at a time and turns consecutive count readings into daily rates. From those rates it
' writes the mean, harmonic mean, median, min, max, WMA, EMA and the selected rate back onto
' matching PriorityBody entries. PurchasingPredictionReport collapses a component list to one row
' per name with an occurrence count and fills the report grid, calling
' ReplacedComponentCalculation for each row. Several steps sort shared lists in place and read
' settings controls directly.
Partial Module Globals

    ''' <summary>
    ''' Collapses CompList into one entry per component name by counting equal names that the sort
    ''' has made adjacent, so grouping is correct only if ComparerbyComponentName places equal names
    ''' next to each other. UsageInstances is written onto the list's own items, and the last item
    ''' of each run is the one kept. Example: sorted names A, A, B give A with 2 and B with 1.
    ''' </summary>
    Public Sub PurchasingPredictionReport(ByVal CompList As List(Of ComponentsBody))
        Dim RowIndex As Long = 0
        Dim k As Long
        Dim PrevComponent As New ComponentsBody
        Dim TempList As New List(Of ComponentsBody)
        Dim ComparerByName As New ComparerbyComponentName
        ' CompList is sorted in place, so the caller's list order changes.
        CompList.Sort(ComparerByName)

        Dim NumCounter As Integer
        For Each item In CompList
            k = k + 1
            ' A one-item list skips the run logic and is added directly with a count of 1, even if
            ' its name is blank.
            If CompList.Count = 1 Then
                If NumCounter = 0 Then
                    NumCounter = 1
                End If
                item.UsageInstances = NumCounter
                TempList.Add(item)
                NumCounter = 1
            Else
                ' On the first pass PrevComponent is the new ComponentsBody. If its name is empty
                ' or Nothing, which VB compares equal to an empty string, it is either matched or
                ' dropped by the blank check below, so nothing is emitted for it.
                If PrevComponent.ComponentName = item.ComponentName Then
                    NumCounter = NumCounter + 1
                Else
                    ' Names that are empty or a single space are never emitted. The run is still
                    ' closed and the counter restarts at 1 for the new name.
                    If PrevComponent.ComponentName <> "" And PrevComponent.ComponentName <> " " Then
                        ' This guard keeps any emitted count at least 1.
                        If NumCounter = 0 Then
                            NumCounter = 1
                        End If
                        PrevComponent.UsageInstances = NumCounter
                        TempList.Add(PrevComponent)
                    End If
                    NumCounter = 1
                End If
            End If
            PrevComponent = item
            ' The open run at the end has no following name to close it, so it is flushed here.
            ' The one-item case was already added above and is excluded so that it is not added
            ' twice.
            If CompList.Count = k Then
                If CompList.Count <> 1 Then
                    If PrevComponent.ComponentName <> "" And PrevComponent.ComponentName <> " " Then
                        If NumCounter = 0 Then
                            NumCounter = 1
                        End If
                        PrevComponent.UsageInstances = NumCounter
                        TempList.Add(PrevComponent)
                    End If
                End If
            End If
        Next

        Dim i As Integer
        ' Each row gets 25 values: the name, seven zero placeholders, the daily usage rate and
        ' seven statistics, seven more zeros, the occurrence count and the replacement count. This
        ' order must match the grid's column order.
        For i = 0 To TempList.Count - 1
            ' HarvestDataFromAllSources_Journal() sits inside the argument list, so the journal is
            ' harvested again for every row.
            PriorityReportViewer.PriorityReportDataGridView.Rows.Add(TempList(i).ComponentName, 0, 0, 0, 0, 0, 0, 0, TempList(i).DailyUsageRate, TempList(i).Mean, TempList(i).HarmMean, TempList(i).Median, TempList(i).Min, TempList(i).Max, TempList(i).WMA, TempList(i).EMA, 0, 0, 0, 0, 0, 0, 0, TempList(i).UsageInstances, ReplacedComponentCalculation(HarvestDataFromAllSources_Journal(), TempList(i).ComponentName))
            ' RowIndex is the index of the row just added, and ColourTheLine sets its colour.
            PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.BackColor = ColourTheLine(RowIndex)
            PriorityReportViewer.PriorityReportDataGridView.Rows(RowIndex).DefaultCellStyle.ForeColor = Color.Black
            ' RowIndex counts only the rows added by this call, so it equals the new row's index
            ' only when the grid held no rows beforehand.
            RowIndex = RowIndex + 1
        Next

    End Sub

    ''' <summary>
    ''' Counts journal entries for ComponentName whose Field starts with Replaced and whose time
    ''' stamp falls within the last 365 days. The window is measured in OLE Automation days from the
    ''' current moment, so its boundary falls at the current time of day. Any exception ends the
    ''' loop silently and returns the count reached so far, which is 0 if JournalData is Nothing.
    ''' </summary>
    Public Function ReplacedComponentCalculation(ByVal JournalData As List(Of JournalBody), ByVal ComponentName As String) As Long
        Dim Replaced As Long

        Try

            For Each entry As JournalBody In JournalData

                If (entry.TimeStamp.ToOADate >= DateTime.Now.ToOADate - 365) Then
                    If (entry.ComponentID = ComponentName) Then
                        ' Left takes at most eight characters, and a Like pattern with no wildcard
                        ' characters matches only that exact text, so the field must begin with
                        ' Replaced. Whether case matters depends on the Option Compare setting.
                        If (Left(entry.Field, 8) Like "Replaced") Then
                            Replaced = Replaced + 1
                        End If
                    End If
                End If

            Next


        Catch
        End Try


        Return (Replaced)

    End Function

    ''' <summary>
    ''' Computes usage-rate statistics per MasterID from ConnectedLogsForDailyUsage, a shared list
    ''' sorted here in place by a comparer named for MasterID then time. A group is processed only
    ''' once its end is detected, either when the next entry has a different MasterID or when the
    ''' last entry is reached. Results go to the last DataOfBothBody entry with the same MasterID,
    ''' and groups with no matching entry are discarded. Long.MinValue marks a statistic with no
    ''' usable value.
    ''' </summary>
    Public Sub FindDailyUsageRateForEachADM(ByRef DataOfBothBody As List(Of PriorityBody), ByRef RType As ReportType)

        Dim m, DifferenceCount, DifferenceTime, DailyUsageRate As Long
        Dim TotalCycles As Long
        Dim TotalDays As Long
        Dim DailyCount As Long = 0
        DifferenceCount = 0
        DifferenceTime = 0

        Dim DailyUsageRateTemp As New List(Of Long)

        Dim MinRate As Long = Long.MaxValue
        Dim Max As Long = 0
        Dim ComponentPosition As Integer = -1


        Dim divider As Double = 0
        Dim HarmonicTotal As Double = 0
        Dim i As Long = 0
        Dim MasterIDCheck As Boolean = False


        Dim EMA_2 As Double

        Dim eDivider As Double
        Dim eDividerTotal As Double

        Dim EMA As Double
        Dim EMA_1 As Double
        Dim EMA_Divisor As Double
        Dim WMA_2 As Long

        'this loop will go through the collective/compromised_journal and create a mean and average rate
        'for all items based on the ActiveDayCount and the CountCount
        'in other words it will find the usage rate based in the time between changes and the amount of changes per change interval

        Dim ArraySum As Long
        ' An empty log list leaves DataOfBothBody untouched.
        If ConnectedLogsForDailyUsage.Count > 0 Then
            Dim ADMcomparerbyMasterIDthenTime_j As New ADMcomparerbyMasterIDthenTime_j
            ConnectedLogsForDailyUsage.Sort(ADMcomparerbyMasterIDthenTime_j)
            Dim ADM_Prev_MasterID As String = Nothing
            Dim ADM_Prev_Body As JournalBody = Nothing
            For Each ADM In ConnectedLogsForDailyUsage
                i += 1
                MasterIDCheck = False
                ' The first entry only seeds the previous-entry variables, because an interval
                ' needs two readings.
                If Not (ADM_Prev_MasterID Is Nothing) Then

                    ' Two consecutive entries of the same MasterID form one interval, and the rise
                    ' in Count over the days between them is that interval's rate.
                    If (ADM.MasterID = ADM_Prev_Body.MasterID) Then
                        Dim TodayOADate As Long = Math.Round(DateTime.Now.ToOADate())
                        ' A box without a number falls back to 1095 days. The cutoff is today's
                        ' rounded OADate minus these days, so only intervals ending inside that
                        ' window count.
                        If Not IsNumeric(PriorityReportSettings.CutOffDaysBox.Text) Then
                            CutOffDaysVal = 1095
                        Else
                            CutOffDaysVal = CLng(PriorityReportSettings.CutOffDaysBox.Text)
                        End If
                        Dim CutOffDaysTotal As Long = TodayOADate - CutOffDaysVal
                        ' CutOffCyclesVal is the lowest rate accepted, and a box without a number
                        ' gives 1. Both cutoffs are written to variables declared outside this
                        ' method and are read again from the settings form for each same-MasterID
                        ' pair.
                        If Not IsNumeric(PriorityReportSettings.CutOffCyclesBox.Text) Then
                            CutOffCyclesVal = 1
                        Else
                            CutOffCyclesVal = CLng(PriorityReportSettings.CutOffCyclesBox.Text)
                        End If
                        DifferenceCount = ADM.Count - ADM_Prev_Body.Count
                        ' The day difference is rounded, so 1.4 days counts as 1 and 0.4 days as
                        ' 0. A result of 0 fails the check below and drops the interval.
                        DifferenceTime = Math.Round(ADM.TimeStamp.ToOADate - ADM_Prev_Body.TimeStamp.ToOADate)
                        If (DifferenceCount >= 1 And DifferenceTime >= 1) Then 'and if the active cycle count is one day and above
                            If (ADM.TimeStamp.ToOADate >= CutOffDaysTotal) Then
                                'calculating the daily usage rate if the recorded date (ADM.TimeStamp) is higher than
                                'todays date minus the amount of days in the Usage rate settings form.
                                DailyUsageRate = Math.Round(DifferenceCount / DifferenceTime)
                                ' Math.Round rounds halves to even, so 25 cycles over 10 days
                                ' gives 2.5 and becomes 2. An accepted interval adds its raw
                                ' cycles and days to the totals used for Mean, and its rounded
                                ' rate to the list used for the other statistics.
                                If (DailyUsageRate >= CutOffCyclesVal) Then
                                    TotalCycles += DifferenceCount
                                    TotalDays += DifferenceTime
                                    DailyUsageRateTemp.Add(DailyUsageRate)
                                    DailyCount = DailyUsageRateTemp.Count

                                    ' MinRate holds the smallest accepted rate of at least 1 in
                                    ' this group. It is written to Min below, while the Median
                                    ' property comes from a list position.
                                    If (DailyUsageRate < MinRate And DailyUsageRate >= 1) Then
                                        MinRate = DailyUsageRate
                                    End If

                                    If (DailyUsageRate > Max) Then
                                        Max = DailyUsageRate
                                    End If
                                End If
                            End If
                        End If
                        ' The final entry closes its group here because no later entry will show a
                        ' change of MasterID.
                        If (i = ConnectedLogsForDailyUsage.Count) Then
                            MasterIDCheck = True
                        End If
                    Else
                        ' A new MasterID closes the previous group, so the statistics below are
                        ' for ADM_Prev_MasterID, not for the current entry.
                        MasterIDCheck = True
                    End If

                    If (MasterIDCheck = True) Then

                        ' The loop does not stop on a match, so when several entries share the
                        ' MasterID the last one receives the results.
                        For t As Long = 0 To DataOfBothBody.Count - 1
                            'If the both body is equal to the priority and snapshot components from this 


                            If (DataOfBothBody.Item(t).MasterID = ADM_Prev_MasterID) Then
                                ComponentPosition = t
                            End If
                        Next

                        If (ComponentPosition > -1) Then



                            ' Worked example for the statistics below: intervals of 10 cycles in 2
                            ' days and 30 cycles in 3 days give rates 5 and 10, in time order.
                            If (DailyCount > 0) Then

                                If (TotalCycles > 0 And TotalDays > 0) Then ' as well if the daily count is higher than 0
                                    ' Mean divides total cycles by total days rather than
                                    ' averaging the rates, so the example gives 40 / 5 = 8.
                                    DataOfBothBody(ComponentPosition).Mean = Math.Round(TotalCycles / TotalDays)
                                Else
                                    DataOfBothBody(ComponentPosition).Mean = Long.MinValue
                                End If
                                ' Any result below 1 is replaced by Long.MinValue, and the same
                                ' rule follows each statistic below.
                                If (DataOfBothBody(ComponentPosition).Mean < 1) Then
                                    DataOfBothBody(ComponentPosition).Mean = Long.MinValue
                                End If

                                ' The harmonic mean is the count divided by the sum of
                                ' reciprocals. In the example, 2 / (1/5 + 1/10) is about 6.67,
                                ' rounded to 7. A zero rate adds nothing to the sum but still
                                ' counts in DailyCount.
                                For w As Short = 0 To DailyCount - 1
                                    If (DailyUsageRateTemp(w) > 0) Then
                                        divider = 1 / DailyUsageRateTemp(w)
                                    Else
                                        divider = 0
                                    End If

                                    HarmonicTotal = HarmonicTotal + divider

                                Next

                                If HarmonicTotal > 0 Then
                                    DataOfBothBody(ComponentPosition).HarmMean = Math.Round(DailyCount / HarmonicTotal)
                                Else
                                    DataOfBothBody(ComponentPosition).HarmMean = -1
                                End If
                                If (DataOfBothBody(ComponentPosition).HarmMean < 1) Then
                                    DataOfBothBody(ComponentPosition).HarmMean = Long.MinValue
                                End If

                                ' An odd count n takes index (n - 1) / 2, and an even count
                                ' averages indices n/2 - 1 and n/2, of a sorted copy of the rates:
                                ' DailyUsageRateTemp stays in time order for WMA and EMA.
                                Dim SortedRates As New List(Of Long)(DailyUsageRateTemp) : SortedRates.Sort()
                                If (DailyCount Mod 2 > 0) Then
                                    DataOfBothBody(ComponentPosition).Median = SortedRates(Math.Round((DailyCount / 2) - 0.5))
                                Else
                                    ' In the example the sorted rates 5 and 10 average to 7.5,
                                    ' which Math.Round turns into 8 by rounding the half to even.
                                    DataOfBothBody(ComponentPosition).Median = Math.Round((SortedRates(Math.Round((DailyCount / 2) - 1)) + SortedRates(Math.Round(DailyCount / 2))) / 2)
                                End If
                                If (DataOfBothBody(ComponentPosition).Median < 1) Then
                                    DataOfBothBody(ComponentPosition).Median = Long.MinValue
                                End If


                                m = DailyUsageRateTemp.Count

                                ' Weights rise with position, so later rates count more. In the
                                ' example, (1*5 + 2*10) / 3 = 25/3, rounded to 8.
                                For u As Long = 1 To m
                                    ArraySum = ArraySum + (u * DailyUsageRateTemp(u - 1))
                                Next

                                For u2 As Long = 1 To m
                                    ' This divisor sums the weights u, which is 1 + 2 + 3 = 6 for
                                    ' m = 3, so a single rate gives that rate.
                                    WMA_2 = WMA_2 + u2
                                Next

                                If WMA_2 > 0 Then
                                    DataOfBothBody(ComponentPosition).WMA = (Math.Round(ArraySum / WMA_2))
                                Else
                                    DataOfBothBody(ComponentPosition).WMA = Long.MinValue
                                End If

                                If (m > 0) Then

                                    ' The smoothing factor depends on the number of rates. With m
                                    ' = 2 it is 2/3, so the older rate 5 gets weight 1/3 and the
                                    ' result is (10 + 5/3) / (4/3) = 8.75, rounded to 9. With m =
                                    ' 1 the loop does not run and EMA equals the single rate.
                                    EMA_1 = 2 / (m + 1)
                                    EMA_Divisor = 1

                                    For q As Long = 1 To m - 1
                                        EMA_Divisor = EMA_Divisor * (1 - EMA_1)

                                        ' The rate q places back from the latest is weighted by
                                        ' (1 - EMA_1)^q. The latest rate is added with weight 1
                                        ' below, and eDividerTotal is the sum of all weights.
                                        EMA_2 = EMA_2 + (EMA_Divisor * DailyUsageRateTemp(m - 1 - q))

                                        eDivider = eDivider + EMA_Divisor

                                    Next
                                    EMA = DailyUsageRateTemp(m - 1) + EMA_2

                                    eDividerTotal = 1 + eDivider

                                    If eDividerTotal > 0 Then
                                        DataOfBothBody(ComponentPosition).EMA = Math.Round(EMA / eDividerTotal)
                                    Else
                                        DataOfBothBody(ComponentPosition).EMA = Long.MinValue
                                    End If

                                End If


                                ' Max starts at 0 for each group, so a group whose accepted rates
                                ' are all 0 gets Long.MinValue here.
                                If (Max < 1) Then
                                    Max = Long.MinValue
                                End If

                                If (MinRate < 1) Then
                                    MinRate = Long.MinValue
                                End If


                                DataOfBothBody(ComponentPosition).Max = Max
                                DataOfBothBody(ComponentPosition).Min = MinRate

                            Else
                                ' A matched group with no accepted interval gets Long.MinValue for
                                ' every statistic, but the selection below still runs and copies
                                ' one of them.
                                DataOfBothBody(ComponentPosition).Mean = Long.MinValue
                                DataOfBothBody(ComponentPosition).HarmMean = Long.MinValue
                                DataOfBothBody(ComponentPosition).Median = Long.MinValue
                                DataOfBothBody(ComponentPosition).Max = Long.MinValue
                                DataOfBothBody(ComponentPosition).Min = Long.MinValue
                                DataOfBothBody(ComponentPosition).WMA = Long.MinValue
                                DataOfBothBody(ComponentPosition).EMA = Long.MinValue


                            End If

                            ' The flags are checked in a fixed order and each true flag overwrites
                            ' the previous choice. If several are set, the last one in this order
                            ' wins; if none is set, AtDailyUsageRate keeps its prior value.
                            If (RType.NoDR.CalculationRate.ArithmeticMean) Then
                                DataOfBothBody(ComponentPosition).AtDailyUsageRate = DataOfBothBody(ComponentPosition).Mean
                            End If

                            If (RType.NoDR.CalculationRate.HarmonicMean) Then
                                DataOfBothBody(ComponentPosition).AtDailyUsageRate = DataOfBothBody(ComponentPosition).HarmMean
                            End If

                            If (RType.NoDR.CalculationRate.Median) Then
                                DataOfBothBody(ComponentPosition).AtDailyUsageRate = DataOfBothBody(ComponentPosition).Median
                            End If
                            If (RType.NoDR.CalculationRate.Max) Then
                                DataOfBothBody(ComponentPosition).AtDailyUsageRate = DataOfBothBody(ComponentPosition).Max
                            End If
                            If (RType.NoDR.CalculationRate.Min) Then
                                DataOfBothBody(ComponentPosition).AtDailyUsageRate = DataOfBothBody(ComponentPosition).Min
                            End If

                            If (RType.NoDR.CalculationRate.WMA) Then
                                DataOfBothBody(ComponentPosition).AtDailyUsageRate = DataOfBothBody(ComponentPosition).WMA
                            End If

                            If (RType.NoDR.CalculationRate.EMA) Then
                                DataOfBothBody(ComponentPosition).AtDailyUsageRate = DataOfBothBody(ComponentPosition).EMA
                            End If

                        End If

                        ' All per-group accumulators are reset here. MinRate goes back to
                        ' Long.MaxValue and Max to 0 because they are a running minimum and
                        ' maximum.
                        TotalCycles = 0
                        TotalDays = 0
                        DailyCount = 0
                        ComponentPosition = -1
                        DailyUsageRateTemp.Clear()
                        MasterIDCheck = False
                        HarmonicTotal = 0
                        ArraySum = 0
                        WMA_2 = 0
                        EMA_2 = 0
                        eDivider = 0
                        MinRate = Long.MaxValue
                        Max = 0
                    End If
                End If
                ' The previous entry is updated on every pass, including the pass that closed a
                ' group, so the current entry starts the next group.
                ADM_Prev_MasterID = ADM.MasterID
                ADM_Prev_Body = ADM
            Next
        End If

    End Sub

    ''' <summary>
    ''' Pairs every snapshot in tempADMListFromSnapshot with every journal entry in JournalList that
    ''' has the same key, and appends one combined PriorityBody per pair to
    ''' tempHarvestDataOfBothBody. That list is not cleared here, so repeated calls add to earlier
    ''' results. A key shared by several journal entries gives several output entries for the same
    ''' snapshot.
    ''' </summary>
    Public Sub Generate_tempHarvestDataOfBothBody(ByRef JournalList As List(Of JournalBody), ByRef ReportType As ReportType)
        'this subroutine will add all matching entries from the tempADMListFromSnapshot into the tempHarvestDataOfBothBody list
        Dim tempADM As New PriorityBody
        Dim ADMcomparerbyMasterID_S As New ADMcomparerbyMasterID_S

        ' The shared snapshot list is sorted in place, which also changes its order for any other
        ' code that reads it.
        tempADMListFromSnapshot.Sort(ADMcomparerbyMasterID_S)

        Dim ADMcomparerbyMasterID_J As New ADMcomparerbyMasterID_J

        ' The list passed in is sorted in place. Sorting sets the output order only; matching
        ' does not depend on it.
        JournalList.Sort(ADMcomparerbyMasterID_J)

        Dim SnapshotKey As String
        Dim JournalKey As String


        For Each Snap As SnapshotBody In tempADMListFromSnapshot

            For Each Journal As JournalBody In JournalList

                ' The flag picks the join key: SIDstring when LastMasterIDChange is set, and
                ' MasterID otherwise.
                If (ReportType.NoDR.CalculationRate.LastMasterIDChange = True) Then
                    SnapshotKey = Snap.SIDstring
                    JournalKey = Journal.SIDstring
                Else
                    SnapshotKey = Snap.MasterID
                    JournalKey = Journal.MasterID
                End If


                If (SnapshotKey = JournalKey) Then
                    tempADM = New PriorityBody
                    ' The combined time stamp is the later of the two records. The snapshot's own
                    ' time stamp is still kept in TimeStamp_S and LastRecorded.
                    If Journal.TimeStamp.ToOADate > Snap.TimeStamp.ToOADate Then
                        tempADM.TimeStamp = Journal.TimeStamp
                    Else
                        tempADM.TimeStamp = Snap.TimeStamp
                    End If
                    tempADM.Count = Journal.Count
                    tempADM.SIDstring = Journal.SIDstring
                    tempADM.MasterID = Journal.MasterID
                    tempADM.OperatorsName = Journal.OperatorsName
                    tempADM.ServiceEvent = Journal.ServiceEvent
                    tempADM.ComponentID = Journal.ComponentID
                    tempADM.Field = Journal.Field
                    tempADM.ChangedFrom = Journal.ChangedFrom
                    tempADM.ChangedTo = Journal.ChangedTo
                    tempADM.Reason = Journal.Reason
                    tempADM.Archived = Journal.Archived
                    tempADM.CellName = Journal.CellName
                    tempADM.DBLink = Journal.DBLink
                    tempADM.DBVersion = Journal.DBVersion
                    tempADM.ToOld = Journal.ToOld

                    tempADM.SIDstring_s = Snap.SIDstring
                    tempADM.MasterID_s = Snap.MasterID
                    tempADM.MasterCount_s = Snap.MasterCount
                    tempADM.Location_s = Snap.LastKnownLocation
                    tempADM.CellName_s = Snap.CellName
                    tempADM.DBLink_s = Snap.DBLink
                    tempADM.DBVersion_s = Snap.DBVersion
                    tempADM.TimeStamp_S = Snap.TimeStamp
                    ' Exactly nine component slots, indices 0 to 8, are created and filled, so
                    ' Snap.component must have at least nine entries.
                    For c = 0 To 8
                        tempADM.component_s(c) = New PriorityBody.Perishable
                    Next
                    For i = 0 To 8

                        tempADM.component_s(i).Name = Snap.component(i).Name
                        ' The appliance-level inspection values follow a running minimum. A
                        ' positive component value smaller than the current InspectionOKFor_app
                        ' replaces it, together with that component's mark and interval, so
                        ' components are compared in index order.
                        If Snap.component(i).InspectionOKFor > 0 Then
                            If tempADM.InspectionOKFor_app > Snap.component(i).InspectionOKFor Then
                                tempADM.InspectionOKFor_app = Snap.component(i).InspectionOKFor
                                tempADM.InspectionMark_app = Snap.component(i).InspectionMark
                                tempADM.InspectionInterval_app = Snap.component(i).InspectionInterval
                            End If

                            tempADM.component_s(i).InspectionOKFor_comp = Snap.component(i).InspectionOKFor
                            tempADM.component_s(i).InspectionMark_comp = Snap.component(i).InspectionMark
                            tempADM.component_s(i).InspectionInterval_comp = Snap.component(i).InspectionInterval

                        End If

                        ' A component is overdue when the count since its mark exceeds a positive
                        ' interval. With MasterCount 1000, mark 200 and interval 500, 800 exceeds
                        ' 500 and the value becomes Long.MaxValue. A MasterCount of 0 or less sets
                        ' Long.MaxValue on every pass, so the appliance value and every slot end
                        ' at Long.MaxValue. Otherwise a later component with a smaller positive
                        ' value can lower the appliance value again.
                        If (Snap.MasterCount > 0) Then

                            If (Snap.MasterCount - Snap.component(i).InspectionMark > Snap.component(i).InspectionInterval And Snap.component(i).InspectionInterval > 0) Then
                                tempADM.InspectionOKFor_app = Long.MaxValue
                            End If
                        Else
                            tempADM.InspectionOKFor_app = Long.MaxValue
                        End If


                        If (Snap.MasterCount > 0) Then
                            If (Snap.MasterCount - Snap.component(i).InspectionMark > Snap.component(i).InspectionInterval And Snap.component(i).InspectionInterval > 0) Then
                                tempADM.component_s(i).InspectionOKFor_comp = Long.MaxValue
                            End If
                        Else
                            tempADM.component_s(i).InspectionOKFor_comp = Long.MaxValue
                        End If

                        ' Replacement values follow the same running minimum and overdue rule as
                        ' the inspection values above.
                        If Snap.component(i).ReplacementOKFor > 0 Then
                            If tempADM.ReplacementOKFor_app > Snap.component(i).ReplacementOKFor Then
                                tempADM.ReplacementOKFor_app = Snap.component(i).ReplacementOKFor
                                tempADM.ReplacementMark_app = Snap.component(i).ReplacementMark
                                tempADM.ReplacementInterval_app = Snap.component(i).ReplacementInterval
                            End If

                            tempADM.component_s(i).ReplacementOKFor_comp = Snap.component(i).ReplacementOKFor
                            tempADM.component_s(i).ReplacementMark_comp = Snap.component(i).ReplacementMark
                            tempADM.component_s(i).ReplacementInterval_comp = Snap.component(i).ReplacementInterval
                        End If
                        If (Snap.MasterCount > 0) Then

                            If (Snap.MasterCount - Snap.component(i).ReplacementMark > Snap.component(i).ReplacementInterval And Snap.component(i).ReplacementInterval > 0) Then
                                tempADM.ReplacementOKFor_app = Long.MaxValue
                            End If
                        Else
                            tempADM.ReplacementOKFor_app = Long.MaxValue
                        End If
                        If (Snap.MasterCount > 0) Then

                            If (Snap.MasterCount - Snap.component(i).ReplacementMark > Snap.component(i).ReplacementInterval And Snap.component(i).ReplacementInterval > 0) Then
                                tempADM.component_s(i).ReplacementOKFor_comp = Long.MaxValue
                            End If
                        Else
                            tempADM.component_s(i).ReplacementOKFor_comp = Long.MaxValue
                        End If

                        ' Requalification is a snapshot-level value, so each pass writes the same
                        ' values. A value of 0 or less sets every slot to Long.MaxValue and leaves
                        ' RequalificationCyclesOKFor_app unchanged.
                        If Snap.RequalificationOKFor > 0 Then

                            tempADM.RequalificationCyclesOKFor_app = Snap.RequalificationOKFor

                            tempADM.component_s(i).RequalificationOKFor_comp = Snap.RequalificationOKFor

                        Else

                            tempADM.component_s(i).RequalificationOKFor_comp = Long.MaxValue
                        End If

                    Next
                    tempADM.RequalificationCyclesMark_app = Snap.RequalificationMark
                    tempADM.RequalificationCyclesInterval_app = Snap.RequalificationInterval

                    tempADM.EarlyWarningCycles = Snap.EarlyWarningCycles
                    tempADM.RTS_Interval = Snap.RTServiceInterval
                    tempADM.RTS_Due = Snap.RTServiceOKForDays
                    tempADM.Force_Limit = Snap.Force_Limit

                    tempADM.LastRecorded = Snap.TimeStamp
                    tempADM.EarlyWarningDays = Snap.EarlyWarningDays
                    ' tempADM is a new object for each pair, so entries added earlier are not
                    ' changed by later passes.
                    tempHarvestDataOfBothBody.Add(tempADM)
                End If
            Next
        Next
    End Sub

End Module
