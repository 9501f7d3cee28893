' Sorts the shared applicator list and builds the journal lists that the reports read.
' HarvestDataFromAllSources_Journal empties FactoryJournalData, FactoryADMListFromJournal and
' ConnectedLogsForDailyUsage, then refills the first and the last from each database in
' SourcePathsOnLocalHD. HistoryAndConnectionLogOrdering then appends one entry per MasterID to
' FactoryADMListFromJournal, so the harvest must run first or entries pile up across calls.
' RequalificationLogOrdering does the same for requalification rows. OrderADMListBy_S re-sorts
' FactoryADMListFromSnapshot in place for the menu item clicked and updates the label and tick
' images on MainForm, while both ordering subs store numeric day limits in My.Settings.
Option Explicit On

Imports System.Data.OleDb

Partial Module Globals


#Region "Applicator list ordering"
    ''' <summary>
    ''' The menu item is matched by reference identity, and the If blocks are independent: a Master
    ''' ID sort usually runs first as a base order, and any later matching block sorts again, which
    ''' leaves the chosen order in place.
    ''' </summary>
    Public Sub OrderADMListBy_S(ByRef SelectedOption As Object, ByRef ServiceReportSettings As ReportType)
        ClearTickBoxes()
        ' Only the Master ID sorts are wrapped in Try; a comparer exception there is ignored and
        ' leaves the label and tick unchanged, while exceptions from the other sorts below reach
        ' the caller.
        If SelectedOption Is MainForm.ADMasterIDToolStripMenuItem Or SelectedOption Is PriorityReportViewer.MainReportViewToolStripMenuItem Then
            Try
                Dim ADMcomparerbyMasterID_S As New ADMcomparerbyMasterID_S
                FactoryADMListFromSnapshot.Sort(ADMcomparerbyMasterID_S)
                MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by Master ID")
                MainForm.ADMasterIDToolStripMenuItem.Image = My.Resources.tickboxclear
            Catch ex As Exception
                'Something with Sorting of Master ID went wrong
            End Try
        Else

            ' For any other option the list is still sorted by Master ID first unless
            ' EngineeringReport or PurchasingReport is set; for example, picking Cell Name
            ' normally sorts twice, and the Master ID label is overwritten by the block below.
            If Not (EngineeringReport = True Or PurchasingReport = True) Then
                Try
                    Dim ADMcomparerbyMasterID_S As New ADMcomparerbyMasterID_S
                    FactoryADMListFromSnapshot.Sort(ADMcomparerbyMasterID_S)
                    MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by Master ID")
                    MainForm.ADMasterIDToolStripMenuItem.Image = My.Resources.tickboxclear
                Catch ex As Exception
                    'Something with Sorting of Master ID went wrong
                End Try
            End If
        End If

        ' Each block below overrides the base sort, so it clears the Master ID tick that the block
        ' above may have just set.
        If SelectedOption Is MainForm.ADMasterCountToolStripMenuItem Then 'If user clicks on ADMaster count
            Dim ADMcomparerbyMasterCount_S As New ADMcomparerbyMasterCount_S
            FactoryADMListFromSnapshot.Sort(ADMcomparerbyMasterCount_S)
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by Master Count")
            MainForm.ADMasterCountToolStripMenuItem.Image = My.Resources.tickboxclear
            'For second option we need to clear MasterID image
            MainForm.ADMasterIDToolStripMenuItem.Image = Nothing
        End If
        If SelectedOption Is MainForm.ADTimestampToolStripMenuItem Then 'If user clicks on ADMaster timestamp
            Dim ADMcomparerbyTimeStamp_S As New ADMcomparerbyTimeStamp_S
            FactoryADMListFromSnapshot.Sort(ADMcomparerbyTimeStamp_S)
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by Timestamp")
            MainForm.ADTimestampToolStripMenuItem.Image = My.Resources.tickboxclear
            'For second option we need to clear MasterID image
            MainForm.ADMasterIDToolStripMenuItem.Image = Nothing
        End If
        If SelectedOption Is MainForm.ADLastKnownLocationToolStripMenuItem Then 'If user clicks on ADMaster Last Known location
            Dim ADMcomparerbyLastKnownLocation_S As New ADMcomparerbyLastKnownLocation_S
            FactoryADMListFromSnapshot.Sort(ADMcomparerbyLastKnownLocation_S)
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by Last Known Location")
            MainForm.ADLastKnownLocationToolStripMenuItem.Image = My.Resources.tickboxclear
            'For second option we need to clear MasterID image
            MainForm.ADMasterIDToolStripMenuItem.Image = Nothing

        End If
        If SelectedOption Is MainForm.ADCellNameToolStripMenuItem Then 'If user clicks on ADMaster Cell Name
            Dim ADMcomparerbyCellName_S As New ADMcomparerbyCellName_S
            FactoryADMListFromSnapshot.Sort(ADMcomparerbyCellName_S)
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by Cell Name")
            MainForm.ADCellNameToolStripMenuItem.Image = My.Resources.tickboxclear
            'For second option we need to clear MasterID image
            MainForm.ADMasterIDToolStripMenuItem.Image = Nothing
        End If
        If SelectedOption Is MainForm.ADDatabasePathToolStripMenuItem Then 'If user clicks on ADMaster Database Path
            Dim ADMcomparerbyDatabasePath_S As New ADMcomparerbyDatabasePath_S
            FactoryADMListFromSnapshot.Sort(ADMcomparerbyDatabasePath_S)
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by Database Path")
            MainForm.ADDatabasePathToolStripMenuItem.Image = My.Resources.tickboxclear
            'For second option we need to clear MasterID image
            MainForm.ADMasterIDToolStripMenuItem.Image = Nothing
        End If


        ' No sort is done for this option; the list keeps whatever order the block above or an
        ' earlier call left.
        If SelectedOption Is MainForm.ReportToolStripMenuItem Then 'If user clicks on Daily Report
            'Something for Daily/Summary report
            ' Both variables now point to the same list object, not a copy. Any later sort of
            ' FactoryADMListFromSnapshot also reorders tempADMListFromSnapshot.
            tempADMListFromSnapshot = FactoryADMListFromSnapshot
            MainForm.ADMasterIDToolStripMenuItem.Image = Nothing
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List sorted by chosen priority")
        End If
    End Sub

#End Region

#Region "Journal harvest and ordering"

    ''' <summary>
    ''' Declared with no return type, so it returns Object; the value returned is the
    ''' FactoryJournalData list itself.
    ''' </summary>
    Public Function HarvestDataFromAllSources_Journal()
        '################ THIS FUNCTION CONNECTS TO EACH DATABASE AND GETS DATA IN LIST VARIABLE FACTORYJOURNALDATA 


        Dim FJD_Object As New JournalBody
        Dim DBVersion_ID As String = Nothing
        FactoryJournalData.Clear()
        FactoryADMListFromJournal.Clear()
        ConnectedLogsForDailyUsage.Clear()

        For Each DatabasePath In SourcePathsOnLocalHD

            'Set Connection to ADM DB
            Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabasePath & "; Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
            Dim cn As New OleDbConnection(cs)
            Dim cmd As New OleDbCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            Dim dtrStateReader As OleDbDataReader

            'find out CELLNAME 
            Dim cellName As String = ""
            ' "<undefined>" remains when the State table has no DBVersion row or cannot be read,
            ' and it fails the check below; a DBVersion row with a null value becomes "" and
            ' passes.
            DBVersion_ID = "<undefined>"
            Try

                cn.Open()
                cmd.CommandText = "SELECT * FROM State"
                dtrStateReader = cmd.ExecuteReader()

                If dtrStateReader.HasRows Then
                    Dim myobjArray(dtrStateReader.FieldCount - 1) As Object
                    Do While dtrStateReader.Read
                        dtrStateReader.GetValues(myobjArray)
                        ' State rows are key/value pairs, with column 0 naming the setting and
                        ' column 1 holding its value; other keys are ignored, and a repeated key
                        ' keeps the last row's value.
                        Select Case myobjArray(0)
                            Case "CellName"
                                If myobjArray(1) IsNot DBNull.Value Then cellName = CStr(myobjArray(1))
                            Case "DBVersion"
                                If myobjArray(1) IsNot DBNull.Value Then
                                    DBVersion_ID = CStr(myobjArray(1))
                                Else
                                    DBVersion_ID = ""
                                End If
                        End Select
                    Loop

                End If

                dtrStateReader.Close()

            Catch ex As Exception
            End Try
            cn.Close()

            ' For example, "5", "6" and "" go on to read the journal, while "4" or "<undefined>"
            ' shows the message and skips this path.
            If DBVersion_ID <> "" And DBVersion_ID <> "5" And DBVersion_ID <> "6" Then
                MsgBox(DatabasePath & " is not a valid ADM database", MsgBoxStyle.Critical)
            Else  'OK, so database version matches current code

                'Set Connection to ADM DB
                Dim cmd2 As New OleDbCommand
                cmd2.CommandType = CommandType.Text
                cmd2.Connection = cn
                ' This Open sits outside any Try, so a database that cannot be opened here raises
                ' out of the function with the lists only partly filled.
                cn.Open()

                'Read from ToolingEditsJournal
                Try
                    ' The ORDER BY keeps each database's rows in time order; rows from different
                    ' databases are only appended in path order, not merged by time.
                    cmd2.CommandText = "SELECT * FROM ToolingEditsJournal ORDER BY [Timestamp]"
                    Dim dtrToolingEditsJournalReader As OleDbDataReader
                    dtrToolingEditsJournalReader = cmd2.ExecuteReader()
                    If dtrToolingEditsJournalReader.HasRows Then
                        Dim myobjArray(dtrToolingEditsJournalReader.FieldCount - 1) As Object
                        Do While dtrToolingEditsJournalReader.Read
                            dtrToolingEditsJournalReader.GetValues(myobjArray)
                            ' A fresh object per row is needed because the lists hold references;
                            ' reusing one object would make every entry the same row.
                            FJD_Object = New JournalBody
                            'Read all the data from the ToolingEditsJournal row to a new data Object

                            If myobjArray(1) IsNot DBNull.Value Then FJD_Object.TimeStamp = CDate(myobjArray(1))
                            ' Columns are read by position, with column 0 unused; a table with
                            ' fewer than 14 columns throws on the first row before the Add, the
                            ' Catch below swallows it, and that database adds no rows.
                            If myobjArray(2) IsNot DBNull.Value Then FJD_Object.Count = CLng(myobjArray(2))
                            If myobjArray(3) IsNot DBNull.Value Then FJD_Object.CycleRemaining = CLng(myobjArray(3))
                            If myobjArray(4) IsNot DBNull.Value Then FJD_Object.SIDstring = CStr(myobjArray(4))
                            If myobjArray(5) IsNot DBNull.Value Then FJD_Object.MasterID = CStr(myobjArray(5))
                            If myobjArray(6) IsNot DBNull.Value Then FJD_Object.OperatorsName = CStr(myobjArray(6))
                            If myobjArray(7) IsNot DBNull.Value Then FJD_Object.ServiceEvent = CBool(myobjArray(7))
                            If myobjArray(8) IsNot DBNull.Value Then FJD_Object.ComponentID = CStr(myobjArray(8))
                            If myobjArray(9) IsNot DBNull.Value Then FJD_Object.Field = CStr(myobjArray(9))
                            If myobjArray(12) IsNot DBNull.Value Then FJD_Object.Reason = CStr(myobjArray(12))
                            If myobjArray(10) IsNot DBNull.Value Then FJD_Object.ChangedFrom = CStr(myobjArray(10))
                            If myobjArray(11) IsNot DBNull.Value Then FJD_Object.ChangedTo = CStr(myobjArray(11))
                            If myobjArray(13) IsNot DBNull.Value Then FJD_Object.Archived = CBool(myobjArray(13))
                            ' cellName and DBVersion_ID are Strings, which never refer to
                            ' DBNull.Value, so both checks pass and both fields are always copied
                            ' from the State read.
                            If cellName IsNot DBNull.Value Then FJD_Object.CellName = cellName
                            If DatabasePath IsNot DBNull.Value Then FJD_Object.DBLink = DatabasePath
                            If DBVersion_ID IsNot DBNull.Value Then FJD_Object.DBVersion = DBVersion_ID
                            FJD_Object.ToOld = False

                            ' Rows with a null Timestamp are read but never added to any list.
                            If myobjArray(1) IsNot DBNull.Value Then

                                ' If today is before Installer_DOB, every row is dropped and
                                ' InconsistentTimestamp is raised; that flag is only ever set True
                                ' here, never cleared.
                                If Today.Date >= Installer_DOB Then 'if current date is not before the Installer_DOB:
                                    If DemoSoftwareVersion = True Then
                                        ' In demo mode only rows stamped strictly before
                                        ' SWexpirytime are kept; a row stamped at the expiry
                                        ' instant itself is rejected and raises the flag.
                                        If FJD_Object.TimeStamp < SWexpirytime Then
                                            FactoryJournalData.Add(FJD_Object)
                                            ' CONNECTED rows go into both lists as the same
                                            ' object, so a later ToOld change shows in both.
                                            If FJD_Object.Field = "CONNECTED" Then
                                                ConnectedLogsForDailyUsage.Add(FJD_Object)
                                            End If
                                        Else
                                            InconsistentTimestamp = True
                                        End If
                                    Else
                                        FactoryJournalData.Add(FJD_Object)
                                        If FJD_Object.Field = "CONNECTED" Then
                                            ConnectedLogsForDailyUsage.Add(FJD_Object)
                                        End If
                                    End If
                                Else
                                    InconsistentTimestamp = True
                                End If

                            End If
                        Loop

                    End If
                    dtrToolingEditsJournalReader.Close()
                Catch ex As Exception
                End Try
                cn.Close()
            End If
        Next

        Return (FactoryJournalData)

    End Function
    ''' <summary>
    ''' Flags entries older than HighlightNo days, drops entries older than CutOffNo days, then
    ''' keeps one entry per MasterID. Results are appended to FactoryADMListFromJournal, which is
    ''' not cleared here. Text that is not a number, such as a blank, turns either limit off.
    ''' </summary>
    Public Sub HistoryAndConnectionLogOrdering(ByRef JournalRows As List(Of JournalBody), ByRef CutOffNo As String, ByRef HighlightNo As String)
        Dim tempFactoryADMListFromJournal As New List(Of JournalBody)

        Dim LastADM As JournalBody = Nothing

        For Each ADM In JournalRows
            ADM.ToOld = False
            If IsNumeric(HighlightNo) Then
                ' CLng rounds ("2.5" is stored as 2) while the comparison below uses the exact
                ' CDbl value. If JournalRows is empty, neither setting is updated, but Save still runs.
                My.Settings.HighlightHistoryDataOlderThan_Days = CLng(HighlightNo)
                ' Example: if today's OADate is 45000 and HighlightNo is "30", the limit is 44970;
                ' a row at 44969.5 is flagged, but one at exactly 44970.0 is not, because the test
                ' is strict and Date.Today is midnight.
                If (Date.Today.ToOADate - CDbl(HighlightNo)) > ADM.TimeStamp.ToOADate Then
                    ADM.ToOld = True
                End If
            End If
            If Not IsNumeric(CutOffNo) Then
                tempFactoryADMListFromJournal.Add(ADM)
            Else
                My.Settings.IgnoreHistoryDataOlderThan_Days = CLng(CutOffNo)
                ' With CutOffNo "90" and today at 45000, rows after 44910 are kept and a row
                ' stamped exactly 44910 is dropped; highlighting and cutoff are independent, so a
                ' flagged row can still be kept.
                If (Date.Today.ToOADate - CDbl(CutOffNo)) < ADM.TimeStamp.ToOADate Then
                    tempFactoryADMListFromJournal.Add(ADM)
                End If
            End If
        Next
        Dim ADMcomparerbyMasterID_J As New ADMcomparerbyMasterID_J
        ' List.Sort is not stable, so which row of a given MasterID comes first, and is therefore
        ' kept, depends on how ADMcomparerbyMasterID_J breaks ties.
        tempFactoryADMListFromJournal.Sort(ADMcomparerbyMasterID_J)

        For Each ADM In tempFactoryADMListFromJournal
            If Not (ADM.MasterID = " " Or ADM.MasterID = "") Then
                If Not (ADM.SIDstring = " " Or ADM.SIDstring = "") Then
                    ' Each row is compared only with the last accepted row, so duplicates collapse
                    ' only when the comparer places equal MasterIDs next to each other; blank rows
                    ' skipped above don't update LastADM, so they don't split a run of equal IDs.
                    If LastADM IsNot Nothing Then
                        If ADM.MasterID <> LastADM.MasterID Then
                            FactoryADMListFromJournal.Add(ADM)
                        End If
                    Else
                        FactoryADMListFromJournal.Add(ADM)
                    End If
                    LastADM = ADM
                End If
            End If
        Next
        ' Save runs even when neither limit was numeric, so it then writes back unchanged
        ' settings.
        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Applies the same cutoff, highlight and one-per-MasterID pass to RequalBody rows, appending
    ''' to RequalificationADMListFromJournal; that list isn't cleared here, so a second call adds
    ''' each MasterID again.
    ''' </summary>
    Public Sub RequalificationLogOrdering(ByRef RequalRows As List(Of RequalBody), ByRef CutOffNo As String, ByRef HighlightNo As String)
        Dim tempRequalificationADMListFromJournal As New List(Of RequalBody)
        Dim LastRequal As RequalBody = Nothing

        For Each Requal In RequalRows
            Requal.ToOld = False
            If IsNumeric(HighlightNo) Then
                My.Settings.HighlightHistoryDataOlderThan_Days = CLng(HighlightNo)
                If (Date.Today.ToOADate - CDbl(HighlightNo)) > Requal.TimeStamp.ToOADate Then
                    Requal.ToOld = True
                End If
            End If
            If Not IsNumeric(CutOffNo) Then
                tempRequalificationADMListFromJournal.Add(Requal)
            Else
                My.Settings.IgnoreHistoryDataOlderThan_Days = CLng(CutOffNo)
                If (Date.Today.ToOADate - CDbl(CutOffNo)) < Requal.TimeStamp.ToOADate Then
                    tempRequalificationADMListFromJournal.Add(Requal)
                End If
            End If
        Next
        ' The same tie-breaking caveat holds: the surviving row per MasterID depends on how
        ' ADMcomparerbyMasterID_R orders equal IDs.
        tempRequalificationADMListFromJournal.Sort(New ADMcomparerbyMasterID_R)

        For Each Requal In tempRequalificationADMListFromJournal
            ' Unlike the journal ordering, MasterID "InitialValue" is excluded here as well as
            ' blanks.
            If Not (Requal.MasterID = " " Or Requal.MasterID = "" Or Requal.MasterID = "InitialValue") Then
                If Not (Requal.SIDstring = " " Or Requal.SIDstring = "") Then
                    If LastRequal IsNot Nothing Then
                        If Requal.MasterID <> LastRequal.MasterID Then
                            RequalificationADMListFromJournal.Add(Requal)
                        End If
                    Else
                        RequalificationADMListFromJournal.Add(Requal)
                    End If
                    LastRequal = Requal
                End If
            End If

        Next
        My.Settings.Save()

    End Sub
#End Region

End Module
