' Holds application-wide state shared across the program: the configured database paths and their
' local copies, report and form flags, and the lists of journal, snapshot, priority and
' requalification records. LoadSourcePaths reads the saved DataPaths setting, copies each database
' into the application folder and records the original and local path of each copy that succeeds.
' Paths whose copy fails are queued through CollectAllUnlinkedDBs, and RemoveUnlinkedDB then drops
' them from the saved settings. SaveSourcePaths writes SourcePaths back to the settings, so
' SourcePaths is the list whose edits persist.
Imports System.IO
Imports System.Data.OleDb
Partial Module Globals


#Region "Public variables"

    ''' <summary>
    ''' Original paths of databases that copied successfully in the last load; SaveSourcePaths
    ''' persists exactly this list.
    ''' </summary>
    Public SourcePaths As New List(Of String)

    ''' <summary>
    ''' Local copies in the application folder, added in the same order as SourcePaths during a load
    ''' that finds DataPaths set.
    ''' </summary>
    Public SourcePathsOnLocalHD As New List(Of String)

    Public SWexpirytime As Date
    Public Installer_DOB As Date

    Public DemoSoftwareVersion As Boolean

    Public MaxDBConnectionLimit As Short

    Public SoftwareVersion As String

    Public EnableHistAndPrioRep As Boolean

    Public EnablePurchasingRep As Boolean


    Public ProdVersion As String

    Public LocationVisualizationPath As String
    Public logodropfile As String
    Public RTFString As String

    ''' <summary>
    ''' Alternates row colours by parity: for row 4, 4/2 - 4\2 = 2 - 2 = 0 gives LemonChiffon; for
    ''' row 5, 2.5 - 2 = 0.5 gives LightBlue. For negative odd rows, for example -3, the result is
    ''' -1.5 - (-1) = -0.5, so neither branch runs and the default Color is returned.
    ''' </summary>
    Public Function ColourTheLine(ByVal RowNumber As Integer)
        Dim HalfRemainder As Double = (RowNumber / 2) - RowNumber \ 2
        Dim changecolour As Color
        If HalfRemainder = 0 Then
            changecolour = Color.LemonChiffon
        End If
        If HalfRemainder = 0.5 Then
            changecolour = Color.LightBlue
        End If
        Return changecolour
    End Function

#End Region

#Region "Subs"

    ''' <summary>
    ''' Reload discards unsaved in-memory setting changes, so the paths read are those last saved.
    ''' DBCollection is cleared first so failures from an earlier load are not removed again.
    ''' </summary>
    Public Sub LoadSourcePaths()
        MainForm.ToolStripStatusLabel1.Visible = True
        MainForm.ToolStripStatusLabel1.Text = "The databases reconnection in progress. Please wait..."
        DBCollection.Clear()
        SourcePathsOnLocalHD.Clear()
        Cursor.Current = Cursors.WaitCursor
        My.Settings.Reload()
        Dim Enumeration As System.Collections.Specialized.StringEnumerator
        Dim SourcePath As String
        Dim onlyname As String

        ' When no DataPaths setting exists, SourcePaths keeps its previous contents while
        ' SourcePathsOnLocalHD has already been emptied.
        If Not My.Settings.DataPaths Is Nothing Then
            SourcePaths.Clear()
            Enumeration = My.Settings.DataPaths.GetEnumerator
            While Enumeration.MoveNext
                SourcePath = Enumeration.Current
                Try
                    ' Flattens the full path into one file name in the application folder, for
                    ' example C:\Data\a.mdb becomes C$Data$a.mdb, and /data/a.mdb becomes $data$a.mdb.
                    onlyname = SourcePath.Replace(":\", "$")
                    onlyname = onlyname.Replace("\", "$")
                    onlyname = onlyname.Replace("/", "$")
                    ' A leftover copy with the same flattened name is deleted first, because
                    ' CopyFile without overwrite throws when the target exists. A failed delete is
                    ' ignored, so the copy then fails and the path is dropped.
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & onlyname) Then
                        Try
                            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\" & onlyname, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                        Catch ex As Exception

                        End Try
                    End If
                    Try
                        ' Both lists are extended only after the copy succeeds, so a failing path
                        ' appears in neither.
                        My.Computer.FileSystem.CopyFile(SourcePath, My.Application.Info.DirectoryPath & "\" & onlyname)
                        SourcePathsOnLocalHD.Add(My.Application.Info.DirectoryPath & "\" & onlyname)
                        SourcePaths.Add(SourcePath)
                    Catch ex As Exception
                        MsgBox("The FTO Software could not connect to: '" & SourcePath & "' file. This database file will be excluded from the Data Sources List.", MsgBoxStyle.Exclamation, "File could not be find")
                        ' The path is only queued here; removal from the settings waits until the
                        ' loop ends, so DataPaths is not changed while its enumerator is in use.
                        CollectAllUnlinkedDBs(SourcePath)
                    End Try
                Catch ex As Exception

                End Try
            End While

        End If
        ' Removes every queued path from DataPaths and saves, if any copy failed.
        RemoveUnlinkedDB()
        Cursor.Current = Cursors.Default
        MainForm.ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Paths that failed to copy during the current LoadSourcePaths run.
    ''' </summary>
    Private DBCollection As New System.Collections.Specialized.StringCollection
    Public Sub CollectAllUnlinkedDBs(s As String)
        DBCollection.Add(s)
    End Sub

    ''' <summary>
    ''' Saves only when something was queued. The queue is not cleared here, so a repeated call
    ''' removes the same strings again, which changes nothing once they are gone.
    ''' </summary>
    Public Sub RemoveUnlinkedDB()
        If DBCollection.Count > 0 Then
            Dim Enumeration As System.Collections.Specialized.StringEnumerator
            Dim itemtoremove As String
            Enumeration = DBCollection.GetEnumerator
            While Enumeration.MoveNext
                itemtoremove = Enumeration.Current
                My.Settings.DataPaths.Remove(itemtoremove)
            End While
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the whole saved list with SourcePaths, creating the collection if it has never been
    ''' stored.
    ''' </summary>
    Public Sub SaveSourcePaths()
        Cursor.Current = Cursors.WaitCursor
        If My.Settings.DataPaths Is Nothing Then
            My.Settings.DataPaths = New System.Collections.Specialized.StringCollection
        End If
        If Not My.Settings.DataPaths Is Nothing Then
            My.Settings.DataPaths.Clear()
        End If
        For Each SourcePath As String In SourcePaths
            My.Settings.DataPaths.Add(SourcePath)
        Next
        My.Settings.Save()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "ADMlist from Snapshot"
    Public FactoryADMListFromSnapshot As New List(Of SnapshotBody)

#End Region

#Region "ADMlist from Journal"

    Public FactoryJournalData As New List(Of JournalBody)
    Public FactoryADMListFromJournal As New List(Of JournalBody)

#End Region

#Region "Connection log data from Journal"

    ''' <summary>
    ''' Unlike the neighbouring lists this one starts as Nothing and must be assigned before use.
    ''' </summary>
    Public ConnectionLogFromJournal As List(Of JournalBody)
    Public ConnectedLogsForDailyUsage As New List(Of JournalBody)

#End Region

#Region "Selected ADM History"

    Public SelectedADMHistory As New List(Of JournalBody)

#End Region

#Region "Requalification History"

    Public HeadersList As RequalBody
    Public MaxColumnIndex As Integer

#End Region

#Region "Journal script requalification"

    Public RequalificationJournalData As New List(Of RequalBody)
    Public ColumnHeadersJournalList As New List(Of RequalBody)
    Public RequalificationADMListFromJournal As New List(Of RequalBody)
#End Region

#Region "Selected ADM Requalification"
    Public SelectedADMRequalHistory As New List(Of RequalBody)
#End Region

#Region "Temp ADMlist from Snapshot"
    Public tempADMListFromSnapshot As New List(Of SnapshotBody)

#End Region

#Region "Temp ADMlist from Journal"
    Public tempADMListFromJournal As New List(Of JournalBody)

#End Region

#Region "Temp list for the priority report"
    Public tempHarvestDataOfBothBody As New List(Of PriorityBody)
#End Region

#Region "List of applicators due to : Prioritized , Urgent Prioritized, Overdue etc"

    Public ADMPriorityList As New List(Of String)

    Private CutOffDaysVal As Long

    Private CutOffCyclesVal As Long

#End Region
#Region "Offline Forms Checks"
    Public InconsistentTimestamp As Boolean
    Public WrongDBVersion As Boolean
    Public ADMSelected As Boolean
    Public ApplicatorsDetailsReports As Boolean

    Public ServiceHistoryReport As Boolean
    Public ConnectionLogReport As Boolean
    Public EngineeringReport As Boolean
    Public PurchasingReport As Boolean
    Public CutOffDate As DateTime
    Public FocusOnAppPlusShowAllDetails As Boolean
    Public FocusOnComponents As Boolean
    Public ClickEventsDisabled As Boolean
    Public EarlyWarningCyclesFromUser As Boolean
    Public EarlyWarningDaysFromUser As Boolean
    Public ReportTypeDaysString As String
    Public ReportTypeCyclesString As String
    Public PrioritySettingsString As String
    Public HistoryReportTypeString As String

    Public RequalificationReport As Boolean
    Public RequalificationJournalClicked As Boolean
    Public Event RaiseWarnings(ByVal WarningLevel As Integer)
#End Region

End Module
