' Defines the record types for snapshot, journal, requalification, priority and component rows, a
' ReportType options holder, and IComparer classes that order lists of those records. Each
' comparer reads one or two public fields and returns -1, 1 or 0, so it can be passed to List(Of
' T).Sort or Array.Sort. The suffixes _S, _J or _j, _R and _B match the record type compared:
' SnapshotBody, JournalBody, RequalBody and PriorityBody. String keys that go through ToUpper
' ignore case and must be non-Nothing, or the comparer throws. Some comparers put later time
' stamps first and others put earlier ones first, so check the direction of each class before
' reusing it.
Option Strict On

Option Explicit On

Partial Module Globals

#Region "Classes, constructors and properties"
    Partial Public Class SnapshotBody

        ''' <summary>
        ''' Groups three parallel sets of mark, interval and OK-for counters as Long fields; every
        ''' counter starts at zero, and only Name has a non-default start.
        ''' </summary>
        Public Class Perishable


            ''' <summary>
            ''' Starts as a single space rather than Nothing, so string calls such as ToUpper on an
            ''' unset Name do not throw.
            ''' </summary>
            Public Name As String = " "

            Public InspectionMark As Long ' modified InspectionMark - modified InspectionOKFor = value
            Public InspectionInterval As Long

            Public InspectionOKFor As Long ' modified value  of times of application
            Public ReplacementMark As Long ' modified ReplacementMark - modified ReplacementOKFor = value
            Public ReplacementInterval As Long
            Public ReplacementOKFor As Long ' modified value  of times of application
            Public RequalificationMark As Long ' modified RequalificationMark - modified RequalificationOKFor = value
            Public RequalificationInterval As Long
            Public RequalificationOKFor As Long ' modified value  of times of application

        End Class


    End Class

    ''' <summary>
    ''' Sorts by SIDstring ascending, then by TimeStamp descending, so within one SIDstring the
    ''' newest snapshot comes first.
    ''' </summary>
    Public Class ADMcomparerbySIDthenTime_S
        Implements IComparer(Of Globals.SnapshotBody)

        Public Function Compare(ByVal x As Globals.SnapshotBody, ByVal y As Globals.SnapshotBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.SnapshotBody).Compare

            ' SIDstring is compared raw, without ToUpper, so unlike the other string comparers
            ' here case does count; under Option Compare Binary, "b" sorts after "A".
            If x.SIDstring < y.SIDstring Then
                Return -1
            End If
            If x.SIDstring > y.SIDstring Then
                Return 1
            End If
            ' The return values are reversed to give descending time: an earlier x yields 1 and
            ' lands after y.
            If x.TimeStamp < y.TimeStamp Then
                Return 1
            End If
            If x.TimeStamp > y.TimeStamp Then
                Return -1
            End If

            ' Rows with the same SIDstring and TimeStamp tie, and an unstable sort such as List(Of
            ' T).Sort may leave them in any order.
            Return 0
        End Function

    End Class

    ''' <summary>
    ''' Orders by MasterID without regard to case: "ab12" and "AB12" both become "AB12" and compare
    ''' as 0.
    ''' </summary>
    Public Class ADMcomparerbyMasterID_S
        Implements IComparer(Of Globals.SnapshotBody)

        Public Function Compare(ByVal x As Globals.SnapshotBody, ByVal y As Globals.SnapshotBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.SnapshotBody).Compare
            ' ToUpper is called on both values before each test, so a Nothing MasterID throws
            ' NullReferenceException; ToUpper also follows the current culture.
            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If
            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If

            Return 0

        End Function

    End Class

    ''' <summary>
    ''' Ascending by MasterCount, smallest first; the explicit &lt; and &gt; tests avoid the
    ''' overflow that subtracting one Long from another could produce.
    ''' </summary>
    Public Class ADMcomparerbyMasterCount_S
        Implements IComparer(Of Globals.SnapshotBody)

        Public Function Compare(ByVal x As Globals.SnapshotBody, ByVal y As Globals.SnapshotBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.SnapshotBody).Compare
            If x.MasterCount < y.MasterCount Then
                Return -1
            End If
            If x.MasterCount > y.MasterCount Then
                Return 1
            End If

            Return 0

        End Function

    End Class

    ''' <summary>
    ''' Ascending by TimeStamp, oldest first, the reverse of the time step in
    ''' ADMcomparerbySIDthenTime_S and of ADMcomparerbyTimeStamp_J.
    ''' </summary>
    Public Class ADMcomparerbyTimeStamp_S
        Implements IComparer(Of Globals.SnapshotBody)

        Public Function Compare(ByVal x As Globals.SnapshotBody, ByVal y As Globals.SnapshotBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.SnapshotBody).Compare

            If x.TimeStamp < y.TimeStamp Then
                Return -1
            End If
            If x.TimeStamp > y.TimeStamp Then
                Return 1
            End If

            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Ascending by LastKnownLocation without regard to case; both values must be set, because
    ''' ToUpper is called on each.
    ''' </summary>
    Public Class ADMcomparerbyLastKnownLocation_S
        Implements IComparer(Of Globals.SnapshotBody)


        Public Function Compare(ByVal x As Globals.SnapshotBody, ByVal y As Globals.SnapshotBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.SnapshotBody).Compare

            If x.LastKnownLocation.ToUpper < y.LastKnownLocation.ToUpper Then
                Return -1
            End If
            If x.LastKnownLocation.ToUpper > y.LastKnownLocation.ToUpper Then
                Return 1
            End If

            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Ascending by CellName without regard to case; a Nothing CellName on either side throws.
    ''' </summary>
    Public Class ADMcomparerbyCellName_S
        Implements IComparer(Of Globals.SnapshotBody)


        Public Function Compare(ByVal x As Globals.SnapshotBody, ByVal y As Globals.SnapshotBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.SnapshotBody).Compare

            If x.CellName.ToUpper < y.CellName.ToUpper Then
                Return -1
            End If
            If x.CellName.ToUpper > y.CellName.ToUpper Then
                Return 1
            End If

            Return 0
        End Function
    End Class

    ''' <summary>
    ''' The key is DBLink, compared without regard to case, whatever the class name suggests.
    ''' </summary>
    Public Class ADMcomparerbyDatabasePath_S
        Implements IComparer(Of Globals.SnapshotBody)


        Public Function Compare(ByVal x As Globals.SnapshotBody, ByVal y As Globals.SnapshotBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.SnapshotBody).Compare

            If x.DBLink.ToUpper < y.DBLink.ToUpper Then
                Return -1
            End If
            If x.DBLink.ToUpper > y.DBLink.ToUpper Then
                Return 1
            End If

            Return 0
        End Function
    End Class

    ''' <summary>
    ''' The fields up to ToOld describe one journal record, and the fields from TotalTime to EMA
    ''' hold usage statistics; Mean is Double here, while the other statistics and the Mean fields
    ''' of PriorityBody and ComponentsBody are Long.
    ''' </summary>
    Public Class JournalBody
        Public TimeStamp As DateTime
        Public Count As Long
        Public CycleRemaining As Long
        Public SIDstring As String
        Public MasterID As String
        Public OperatorsName As String
        Public ServiceEvent As Boolean
        Public ComponentID As String
        Public Field As String
        Public ChangedFrom As String
        Public ChangedTo As String
        Public Reason As String
        Public Archived As Boolean
        Public CellName As String
        Public DBLink As String
        Public DBVersion As String
        Public ToOld As Boolean

        Public TotalTime As Long
        Public TotalCount As Long
        Public DailyUsage As Long
        Public Mean As Double
        Public HarmMean As Long
        Public Median As Long
        Public Min As Long
        Public Max As Long
        Public WMA As Long 'weighted moving average
        Public EMA As Long 'exponential moving average

        ''' <summary>
        ''' Falls back to the literal "&lt;nothing&gt;" so that text conversion and the debugger's
        ''' default display show something when MasterID is unset; an empty MasterID still returns
        ''' the empty string.
        ''' </summary>
        Public Overrides Function ToString() As String
            If MasterID IsNot Nothing Then
                Return MasterID
            Else
                Return "<nothing>"
            End If
        End Function
    End Class

    ''' <summary>
    ''' Descending by TimeStamp: the newest journal entry comes first, because an earlier x returns
    ''' 1.
    ''' </summary>
    Public Class ADMcomparerbyTimeStamp_J
        Implements IComparer(Of Globals.JournalBody)

        Public Function Compare(ByVal x As Globals.JournalBody, ByVal y As Globals.JournalBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.JournalBody).Compare

            If x.TimeStamp < y.TimeStamp Then
                Return 1
            End If
            If x.TimeStamp > y.TimeStamp Then
                Return -1
            End If

            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Ascending by MasterID without regard to case; a Nothing MasterID throws.
    ''' </summary>
    Public Class ADMcomparerbyMasterID_J
        Implements IComparer(Of Globals.JournalBody)

        Public Function Compare(ByVal x As Globals.JournalBody, ByVal y As Globals.JournalBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.JournalBody).Compare

            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If
            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If

            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Groups by MasterID without regard to case, then orders each group oldest first, the opposite
    ''' time direction to ADMcomparerbyMasterIDthenTime_B.
    ''' </summary>
    Public Class ADMcomparerbyMasterIDthenTime_j
        Implements IComparer(Of Globals.JournalBody)

        Public Function Compare(ByVal x As Globals.JournalBody, ByVal y As Globals.JournalBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.JournalBody).Compare

            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If
            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If

            ' Here a later x returns 1, so the earliest entry of each MasterID comes first in its
            ' run.
            If x.TimeStamp > y.TimeStamp Then
                Return 1
            End If
            If x.TimeStamp < y.TimeStamp Then
                Return -1
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Holds one row as thirty separate text fields, column0 to column29, instead of an array, so
    ''' code that walks them has to name each field; ColumnNameChanged and HeadersSetIndex travel
    ''' with the row.
    ''' </summary>
    Public Class RequalBody
        Public TimeStamp As DateTime
        Public SIDstring As String
        Public MasterID As String
        Public OperatorsName As String
        Public ColumnNameChanged As Boolean
        Public CellName As String
        Public column0 As String
        Public column1 As String
        Public column2 As String
        Public column3 As String
        Public column4 As String
        Public column5 As String
        Public column6 As String
        Public column7 As String
        Public column8 As String
        Public column9 As String
        Public column10 As String
        Public column11 As String
        Public column12 As String
        Public column13 As String
        Public column14 As String
        Public column15 As String
        Public column16 As String
        Public column17 As String
        Public column18 As String
        Public column19 As String
        Public column20 As String
        Public column21 As String
        Public column22 As String
        Public column23 As String
        Public column24 As String
        Public column25 As String
        Public column26 As String
        Public column27 As String
        Public column28 As String
        Public column29 As String
        Public ToOld As Boolean
        Public HeadersSetIndex As Integer
        ''' <summary>
        ''' Same fallback as JournalBody.ToString: "&lt;nothing&gt;" only when MasterID is Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            If MasterID IsNot Nothing Then
                Return MasterID
            Else
                Return "<nothing>"
            End If
        End Function
    End Class

    ''' <summary>
    ''' Combines journal-style record fields (up to ToOld), a group of _s fields, nine Perishable
    ''' slots and computed figures such as remaining cycles and days, early-warning values and
    ''' statistics; the comparers with suffix _B sort lists of this type.
    ''' </summary>
    Public Class PriorityBody
        Public TimeStamp As DateTime
        Public Count As Long
        Public SIDstring As String
        Public MasterID As String
        Public OperatorsName As String
        Public ServiceEvent As Boolean
        Public ComponentID As String
        Public Field As String
        Public ChangedFrom As String
        Public ChangedTo As String
        Public Reason As String
        Public Archived As Boolean
        Public CellName As String
        Public DBLink As String
        Public DBVersion As String
        Public ToOld As Boolean


        'v1.0.11
        Public SIDstring_s As String    'for computations will replace the older winare entries and contain ONLY the newest entry per MasterID for computations
        Public MasterID_s As String
        Public MasterCount_s As Long
        Public Location_s As String
        Public CellName_s As String
        Public DBLink_s As String
        Public DBVersion_s As String
        Public TimeStamp_S As DateTime
        ''' <summary>
        ''' Unlike SnapshotBody.Perishable, Name starts as Nothing and every counter starts at an
        ''' extreme Long value, so an unassigned field can be told apart from a real zero.
        ''' </summary>
        Public Class Perishable
            Public Name As String

            ''' <summary>
            ''' Marks and intervals start at Long.MinValue and OK-for values at Long.MaxValue. Any
            ''' real value compares larger than MinValue and smaller than MaxValue. Subtracting from
            ''' MinValue, or adding to MaxValue, falls outside the Long range, so arithmetic has to
            ''' test for these starting values first.
            ''' </summary>
            Public InspectionMark_comp As Long = Long.MinValue ' modified InspectionMark - modified InspectionOKFor = value
            Public InspectionInterval_comp As Long = Long.MinValue
            Public InspectionOKFor_comp As Long = Long.MaxValue ' modified value  of times of application
            Public ReplacementMark_comp As Long = Long.MinValue ' modified ReplacementMark - modified ReplacementOKFor = value
            Public ReplacementInterval_comp As Long = Long.MinValue
            Public ReplacementOKFor_comp As Long = Long.MaxValue ' modified value  of times of application
            Public RequalificationMark_comp As Long = Long.MinValue ' modified RequalificationMark - modified RequalificationOKFor = value
            Public RequalificationInterval_comp As Long = Long.MinValue
            Public RequalificationOKFor_comp As Long = Long.MaxValue ' modified value  of times of application

            ''' <summary>
            ''' CyclesRemaining starts at MaxValue but DaysRemaining starts at MinValue, so these
            ''' two unset markers sit at opposite ends of the range.
            ''' </summary>
            Public CyclesRemaining As Long = Long.MaxValue
            Public DaysRemaining As Long = Long.MinValue

            ''' <summary>
            ''' The day-based OK-for values also start at MaxValue, so in a comparison with any real
            ''' day count an unset field is the larger.
            ''' </summary>
            Public InspOkForDays_comp As Long = Long.MaxValue
            Public ReplOkForDays_comp As Long = Long.MaxValue
            Public RequalCycleBasedOkForDays_comp As Long = Long.MaxValue

        End Class
        ''' <summary>
        ''' Nine slots, 0 to 8, each Nothing until filled, so code that indexes it, such as
        ''' ADMcomparerbyComponentID_B, needs the slot filled first.
        ''' </summary>
        Public component_s(8) As Perishable

        'instances in application v1.0.7
        Public InspectionMark_app As Long
        Public InspectionInterval_app As Long
        ''' <summary>
        ''' In this group only the OK-for fields start at Long.MaxValue; marks, intervals and day
        ''' counts start at zero, so a zero there may be either a real value or an unset one.
        ''' </summary>
        Public InspectionOKFor_app As Long = Long.MaxValue
        Public InspeOKForDays As Long

        Public ReplacementMark_app As Long
        Public ReplacementInterval_app As Long
        Public ReplacementOKFor_app As Long = Long.MaxValue
        Public ReplOKForDays As Long

        Public RequalificationCyclesMark_app As Long
        Public RequalificationCyclesInterval_app As Long
        Public RequalificationCyclesOKFor_app As Long = Long.MaxValue
        Public RequalCyclesBasedOKForDays As Long

        Public RTS_Interval As Long
        Public RTS_Due As Long

        'for computations:
        Public Force_Limit As Long
        ''' <summary>
        ''' EarlyWarningCycles and EarlyWarningDays are the primary keys of the two early-warning
        ''' comparers below.
        ''' </summary>
        Public EarlyWarningCycles As Long
        Public EarlyWarningDays As Long

        ''' <summary>
        ''' LastRecorded is the time key of ADMcomparerbyMasterIDthenTime_B and
        ''' ADMcomparerbyRecordDate_B; no _B comparer reads TimeStamp.
        ''' </summary>
        Public LastRecorded As DateTime

        ''' <summary>
        ''' Unlike Perishable.CyclesRemaining and DaysRemaining, these start at zero; they are the
        ''' keys of ADMcomparerbyCycleRemaining_B and ADMcomparerbyDaysRemaining_B.
        ''' </summary>
        Public CyclesRemaining As Long
        Public DaysRemaining As Long
        Public AtDailyUsageRate As Long
        Public Mean As Long
        Public HarmMean As Long
        Public Median As Long
        Public Min As Long
        Public Max As Long
        Public WMA As Long 'weighted moving average
        Public EMA As Long 'exponential moving average


        Public Overrides Function ToString() As String
            If MasterID IsNot Nothing Then
                Return MasterID
            Else
                Return "<nothing>"
            End If
        End Function
    End Class

    ''' <summary>
    ''' Per-component summary row with cycle and day figures, usage statistics, RTS_Due and a
    ''' location; ToString and ComparerbyComponentName both key on ComponentName.
    ''' </summary>
    Public Class ComponentsBody

        Public ComponentName As String
        Public UsageInstances As Long


        Public HistoricalUsageRatePerYear As Long
        Public NextAcanwedUsageDays As Long
        Public ProjectedUsageRate As Long
        Public ApplicatorName As String

        Public CyclesRemaining As Long
        Public InspOKForCycles As Long
        Public ReplOKForCycles As Long
        Public RequalOKForCycles As Long
        Public EarlyWarningCyclesValue As Long
        Public DaysRemaining As Long
        Public DailyUsageRate As Long
        Public InspOKForDays As Long
        Public ReplOKForDays As Long
        Public RequalOKForDays As Long
        Public EarlyWarningDaysValue As Long

        Public Mean As Long
        Public HarmMean As Long
        Public Median As Long
        Public Min As Long
        Public Max As Long
        Public WMA As Long 'weighted moving average
        Public EMA As Long 'exponential moving average

        Public RTS_Due As Long

        Public Location As String

        Public LastRecorded As DateTime

        Public Overrides Function ToString() As String
            If ComponentName IsNot Nothing Then
                Return ComponentName
            Else
                Return "<nothing>"
            End If
        End Function

    End Class

    ''' <summary>
    ''' Ascending by ComponentName without regard to case; a Nothing name throws here, even though
    ''' ToString accepts it.
    ''' </summary>
    Public Class ComparerbyComponentName
        Implements Generic.IComparer(Of Globals.ComponentsBody)

        Public Function Compare(ByVal x As Globals.ComponentsBody, ByVal y As Globals.ComponentsBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.ComponentsBody).Compare
            If x.ComponentName.ToUpper < y.ComponentName.ToUpper Then
                Return -1
            End If
            If x.ComponentName.ToUpper > y.ComponentName.ToUpper Then
                Return 1
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Groups by MasterID, then puts the newest LastRecorded first, so after sorting the first
    ''' element of each MasterID run is its latest record.
    ''' </summary>
    Public Class ADMcomparerbyMasterIDthenTime_B
        Implements IComparer(Of Globals.PriorityBody)


        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare
            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If
            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If

            ' An earlier x returns 1 and goes after y; for example, two "AB12" rows recorded a
            ' week apart sort with the more recent one first.
            If x.LastRecorded < y.LastRecorded Then
                Return 1
            End If
            If x.LastRecorded > y.LastRecorded Then
                Return -1
            End If

            Return 0 'same applicator id, same time stamp
        End Function

    End Class

    ''' <summary>
    ''' Ascending by EarlyWarningCycles, smallest first; for example, 50 sorts before 200, and two
    ''' rows both at 50 fall back to MasterID.
    ''' </summary>
    Public Class ADMcomparerbyEarlyWarningCyclesRemainingThenMasterID_B
        Implements IComparer(Of Globals.PriorityBody)

        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare

            If x.EarlyWarningCycles < y.EarlyWarningCycles Then
                Return -1
            End If

            If x.EarlyWarningCycles > y.EarlyWarningCycles Then
                Return 1
            End If

            ' MasterID only breaks ties, so rows with equal EarlyWarningCycles come out in
            ' MasterID order, without regard to case.
            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If

            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If

            'same applicator id, same number of cycles left 
            Return 0

        End Function


    End Class

    ''' <summary>
    ''' Same pattern keyed on EarlyWarningDays: ascending, smallest first, with MasterID breaking
    ''' ties.
    ''' </summary>
    Public Class ADMcomparerbyEarlyWarningDaysRemainingThenMasterID_B
        Implements IComparer(Of Globals.PriorityBody)

        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare

            If x.EarlyWarningDays < y.EarlyWarningDays Then
                Return -1
            End If

            If x.EarlyWarningDays > y.EarlyWarningDays Then
                Return 1
            End If

            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If

            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If


            'same applicator id, same number of days left 
            Return 0

        End Function

    End Class

    ''' <summary>
    ''' Ascending by LastRecorded, oldest first, the opposite time direction to
    ''' ADMcomparerbyMasterIDthenTime_B.
    ''' </summary>
    Public Class ADMcomparerbyRecordDate_B
        Implements IComparer(Of Globals.PriorityBody)

        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare

            If x.LastRecorded < y.LastRecorded Then
                Return -1
            End If

            If x.LastRecorded > y.LastRecorded Then
                Return 1
            End If

            Return 0

        End Function
    End Class

    Public Class ADMcomparerbyLocationThenMasterID_B
        Implements IComparer(Of Globals.PriorityBody)

        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare
            ' Location_s is compared first, so rows group by location and then by MasterID within
            ' a location; PriorityBody gives Location_s no default, so it must be set on both rows
            ' or ToUpper throws.
            If x.Location_s.ToUpper < y.Location_s.ToUpper Then Return -1
            If x.Location_s.ToUpper > y.Location_s.ToUpper Then Return 1

            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If
            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If
            Return 0
        End Function
    End Class

    Public Class ADMcomparerbyMasterID_B
        Implements IComparer(Of Globals.PriorityBody)

        ''' <summary>
        ''' Ascending by MasterID without regard to case, with no time key; rows sharing a MasterID
        ''' tie.
        ''' </summary>
        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare

            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If
            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If

            Return 0

        End Function
    End Class

    ''' <summary>
    ''' Only slot 0 of component_s is read, so the other eight slots never affect the order.
    ''' </summary>
    Public Class ADMcomparerbyComponentID_B
        Implements Generic.IComparer(Of Globals.PriorityBody)

        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare
            ' Both rows need component_s(0) assigned and its Name set, because
            ' PriorityBody.Perishable.Name starts as Nothing.
            If x.component_s(0).Name.ToUpper < y.component_s(0).Name.ToUpper Then
                Return -1
            End If
            If x.component_s(0).Name.ToUpper > y.component_s(0).Name.ToUpper Then
                Return 1
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Ascending by CyclesRemaining, fewest first; for example, 10 sorts before 500.
    ''' </summary>
    Public Class ADMcomparerbyCycleRemaining_B
        Implements IComparer(Of Globals.PriorityBody)

        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare
            If x.CyclesRemaining < y.CyclesRemaining Then
                Return -1
            End If
            If x.CyclesRemaining > y.CyclesRemaining Then
                Return 1
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Ascending by DaysRemaining, fewest first; equal values tie with no secondary key.
    ''' </summary>
    Public Class ADMcomparerbyDaysRemaining_B
        Implements IComparer(Of Globals.PriorityBody)

        Public Function Compare(ByVal x As Globals.PriorityBody, ByVal y As Globals.PriorityBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.PriorityBody).Compare
            If x.DaysRemaining < y.DaysRemaining Then
                Return -1
            End If
            If x.DaysRemaining > y.DaysRemaining Then
                Return 1
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Newest RequalBody first: an earlier x returns 1, mirroring ADMcomparerbyTimeStamp_J.
    ''' </summary>
    Public Class ADMcomparerbyTimeStamp_R
        Implements IComparer(Of Globals.RequalBody)

        Public Function Compare(ByVal x As Globals.RequalBody, ByVal y As Globals.RequalBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.RequalBody).Compare

            If x.TimeStamp < y.TimeStamp Then
                Return 1
            End If
            If x.TimeStamp > y.TimeStamp Then
                Return -1
            End If

            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Ascending by MasterID without regard to case; a Nothing MasterID throws.
    ''' </summary>
    Public Class ADMcomparerbyMasterID_R
        Implements IComparer(Of Globals.RequalBody)

        Public Function Compare(ByVal x As Globals.RequalBody, ByVal y As Globals.RequalBody) As Integer Implements System.Collections.Generic.IComparer(Of Globals.RequalBody).Compare
            If x.MasterID.ToUpper < y.MasterID.ToUpper Then
                Return -1
            End If
            If x.MasterID.ToUpper > y.MasterID.ToUpper Then
                Return 1
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Holds report options as public fields with defaults. Numeric settings such as
    ''' HighlightDataOlderThanDays, IgnoreUsesBelow, IgnoreDataOlderThan and GlobalThresholdCycles
    ''' are stored as strings, so readers must parse them and handle text that is not a number.
    ''' </summary>
    Public Class ReportType
        Public ReportTypeString As String
        Public HighlightDataOlderThanDays As String = "365"

        ''' <summary>
        ''' Nothing in this class keeps these flags exclusive, so more than one Focus option can be
        ''' True at the same time.
        ''' </summary>
        Public FocusOnApplicators As Boolean = False
        Public FocusOnAllDetails As Boolean = False
        Public FocusOnComponents As Boolean = False

        Public NoDRReport As Boolean = False
        ''' <summary>
        ''' NoDR is created together with the ReportType, and its nested ReportType and
        ''' CalculationRate objects are created with it, so no further setup is needed before
        ''' setting flags.
        ''' </summary>
        Public NoDR As New NumberOfDaysRemainingClass

        Public Class NumberOfDaysRemainingClass 'grouping class

            ''' <summary>
            ''' Fifteen flags, one for each nonempty combination of the four checks named in the
            ''' first four flags. Inside these grouping classes the name Type refers to this nested
            ''' class, not System.Type.
            ''' </summary>
            Public Class Type
                Public InspectionOnly As Boolean = False
                Public ReplacementOnly As Boolean = False
                Public CycleLimitedRequalificationOnly As Boolean = False
                Public TimeLimitedRequalificationOnly As Boolean = False
                Public InspectionANDReplacement As Boolean = False
                Public InspectionAndCLR As Boolean = False
                Public InspectionAndTLR As Boolean = False
                Public ReplacementAndCLR As Boolean = False
                Public ReplacementAndTLR As Boolean = False
                Public CLRandTLR As Boolean = False
                Public InspectionANDReplacementAndCLR As Boolean = False
                Public InspectionANDReplacementAndTLR As Boolean = False
                Public InspectionAndCLRandTLR As Boolean = False
                Public ReplacementAndCLRandTLR As Boolean = False
                Public InspectionANDReplacementAndCLRandTLR As Boolean = False

            End Class

            Public ReportType As New Type

            Public Class Rate
                ''' <summary>
                ''' Seven choices that match the Mean, HarmMean, Median, Max, Min, WMA and EMA
                ''' fields of the record classes; none is True by default, and nothing limits how
                ''' many are set.
                ''' </summary>
                Public ArithmeticMean As Boolean = False
                Public HarmonicMean As Boolean = False
                Public Median As Boolean = False
                Public Max As Boolean = False
                Public Min As Boolean = False
                Public WMA As Boolean = False
                Public EMA As Boolean = False

                ''' <summary>
                ''' These two limits are kept as text, like the other numeric options here.
                ''' </summary>
                Public IgnoreUsesBelow As String = "100"
                Public IgnoreDataOlderThan As String = "1050"
                Public LastMasterIDChange As Boolean = False

            End Class

            Public CalculationRate As New Rate

        End Class

        Public NoCRReport As Boolean = False
        ''' <summary>
        ''' NoCR is also created eagerly, so NoCR.ReportType is ready to set.
        ''' </summary>
        Public NoCR As New NumberOfCyclesRemainingClass

        Public Class NumberOfCyclesRemainingClass 'grouping class

            ''' <summary>
            ''' Seven flags, one for each nonempty combination of inspection, replacement and
            ''' requalification.
            ''' </summary>
            Public Class Type
                Public InspectionOnly As Boolean = False
                Public ReplacementOnly As Boolean = False
                Public RequalificationOnly As Boolean = False
                Public InspectionANDReplacement As Boolean = False
                Public InspectionAndRequalification As Boolean = False
                Public ReplacementAndRequalification As Boolean = False
                Public InspectionANDReplacementAndRequalification As Boolean = False
            End Class

            Public ReportType As New Type

        End Class

        Public AppID As Boolean = False
        Public CompID As Boolean = False
        Public EWReport As Boolean = False

        ''' <summary>
        ''' Created eagerly like NoDR and NoCR, so EW.ReportType exists as soon as the ReportType
        ''' does.
        ''' </summary>
        Public EW As New EarlyWarningClass

        Public Class EarlyWarningClass 'grouping class

            Public Class Type
                Public EarlyWarningForCyclesRemaining As Boolean = False
                Public EarlyWarningForDaysRemaining As Boolean = False
            End Class

            Public ReportType As New Type
        End Class

        Public Location As Boolean = False
        Public RecordDate As Boolean = False

        ''' <summary>
        ''' GlobalThresholdCycles is text like the other numeric options, and
        ''' OverrideIndividualADMCyclesWarningThresholds starts False.
        ''' </summary>
        Public GlobalThresholdCycles As String = "2000"
        Public OverrideIndividualADMCyclesWarningThresholds As Boolean = False

    End Class


#End Region

End Module
