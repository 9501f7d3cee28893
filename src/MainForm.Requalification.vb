' Gathers requalification journal entries from each database path in SourcePathsOnLocalHD into
' shared lists, then shows the history of the item picked in ADMsViewListBox in
' OtherReportDataGridView, with column headers that change with the row entered.
' HarvestDataFromRequalJournal splits journal rows into header rows and data rows, and each data
' row keeps the index of the header row accepted most recently before it.
' DisplayRequalificationData filters the data rows by the selected item's SIDstring, sorts them
' into SelectedADMRequalHistory and fills the grid. OtherReportDataGridView_RowEnter then relabels
' the grid columns from the header row that the entered history row points to. The Globals lists
' are shared state, so RequalificationJournalData and ColumnHeadersJournalList must be filled
' before a selection is displayed, and SelectedADMRequalHistory must stay in grid row order for
' the header lookup to match.
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class MainForm

    'Subroutine to receive text data from external programs such as the Universal Reader/Writer software that writes a requalification journal entry
    Function HarvestDataFromRequalJournal()
        ' Set to the 1-based position of the last non-null value among journal fields 5 to 34. It
        ' is declared once for the whole harvest and is not reset per row, so a row whose column
        ' fields are all null keeps the value left by the row read before it.
        Dim SourceColumnNumber As Integer
        ' Replaced by a new RequalBody for every journal row, because each accepted row is added
        ' to a list by reference and must not be overwritten by the next row.
        Dim RequalRow As Globals.RequalBody = New Globals.RequalBody

        'This is new and being tested due to the problem of double tooling in requalifications table
        Globals.RequalificationJournalData.Clear()
        ' The lists are emptied once before any source is read, so rows from all paths build up in
        ' one list, and a header index taken from ColumnHeadersJournalList can point to a header
        ' row that came from an earlier source.
        Globals.ColumnHeadersJournalList.Clear()
        ' Only emptied here, not refilled. DisplayRequalificationData indexes this list by
        ' ADMsViewListBox.SelectedIndex, so the list must be filled to match the list box before a
        ' selection is shown.
        Globals.RequalificationADMListFromJournal.Clear()
        'This cycle goes through all source strings stored in SourcePathsOnLocalHD (each of which may contain a path to eTag database)
        For Each DBLine As String In Globals.SourcePathsOnLocalHD
            ' Each source gets its own readers, connection and command, and all of them are closed
            ' before the loop moves on to the next path.
            Dim DBreader As OleDb.OleDbDataReader
            Dim DBreader_Info As OleDb.OleDbDataReader
            ' The Jet 4.0 OLE DB provider opens the database file named by DBLine, so each entry
            ' in SourcePathsOnLocalHD has to be a file path that Jet can open.
            Dim DBConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DBLine & "; " & "Jet OLEDB:Database Password=YOUR_DATABASE_PASSWORD;"
            Dim DBConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection(DBConnectionString)
            Dim DBCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand

            DBCommand.CommandType = CommandType.Text
            DBCommand.Connection = DBConnection
            ' Reset for every source, so a source whose State table has no CellName row gives its
            ' rows an empty cell name rather than the previous source's name.
            Dim CellName As String = ""
            ' Set from the DBVersion row of State. A null value there gives an empty string, and a
            ' missing row leaves this default text.
            Dim DBEPS_Version As String = "<undefined>"
            Try
                Try
                    ' When Open fails, the Catch below swallows it and CellName stays "". The
                    ' journal query further down then throws on the closed connection, and the
                    ' outer Catch leaves this source out.
                    DBConnection.Open()

                    'Identify the cell name and database version for each source
                    DBCommand.CommandText = "SELECT * FROM State"
                    ' State is read as name and value pairs: field 0 holds the setting name and
                    ' field 1 holds its value.
                    DBreader_Info = DBCommand.ExecuteReader()

                    'check if the reader returns any rows for solving patterns by using override properties Read() and HasRows() of the Framework OleDbDataReader object  
                    If DBreader_Info.HasRows Then
                        ' First have to create an array to hold the values of each read line
                        Dim DB_Info(DBreader_Info.FieldCount - 1) As Object
                        ' If State has several rows with the same name, the last one read wins.
                        While (DBreader_Info.Read())
                            DBreader_Info.GetValues(DB_Info) 'Now put the values of each current record into the generated DB_Info array
                            Select Case DB_Info(0)
                                Case "CellName"
                                    If DB_Info(1) IsNot DBNull.Value Then
                                        ' A null value keeps what CellName already holds, which is
                                        ' the empty string unless an earlier row set it.
                                        CellName = DB_Info(1)
                                    End If
                                Case "DBVersion"
                                    If DB_Info(1) IsNot DBNull.Value Then
                                        DBEPS_Version = DB_Info(1)
                                    Else
                                        DBEPS_Version = ""
                                    End If
                            End Select
                        End While
                    End If

                    ' Closed before DBCommand is reused for the journal query below.
                    DBreader_Info.Close()
                Catch ex As Exception
                End Try

                'Loop through this table to extract entire requalifications history and tooling information
                DBCommand.CommandText = "SELECT * FROM RequalificationJournal ORDER BY [Timestamp]"
                ' Sorting by Timestamp means that, within one source, every data row is read after
                ' the header rows written before it. That order is what gives HeadersSetIndex its
                ' meaning.
                DBreader = DBCommand.ExecuteReader()

                'check if the reader returns any rows for solving patterns by using override properties Read() and HasRows() of the Framework OleDbDataReader object  
                If DBreader.HasRows Then
                    ' First have to create an array to hold the values of each read line
                    Dim DB(DBreader.FieldCount - 1) As Object
                    While (DBreader.Read())
                        ' GetValues fills the array by position: 0 timestamp, 1 SID, 2 MasterID, 3
                        ' operator, 4 header flag, 5 to 34 column0 to column29. A table with fewer
                        ' than 35 fields makes DB(n) throw, and the outer Catch then ends reading
                        ' of this source.
                        DBreader.GetValues(DB) 'Now put the values of each current record into the generated DB array
                        'Clear last row interrogated
                        RequalRow = New Globals.RequalBody


                        'Store the RequalRow data from the current row into a RequalBody()
                        If CellName IsNot Nothing Then
                            ' Every row from this source is stamped with the cell name read from
                            ' its State table.
                            RequalRow.CellName = CellName
                        End If
                        If DB(0) IsNot DBNull.Value Then
                            RequalRow.TimeStamp = DB(0)
                        End If
                        If DB(1) IsNot DBNull.Value Then
                            RequalRow.SIDstring = DB(1)
                        End If
                        If DB(2) IsNot DBNull.Value Then
                            RequalRow.MasterID = DB(2)
                        End If
                        If DB(3) IsNot DBNull.Value Then
                            RequalRow.OperatorsName = DB(3)
                        End If
                        If DB(4) IsNot DBNull.Value Then
                            ' Field 4 is the flag tested further down to tell header rows (True)
                            ' from data rows (False).
                            RequalRow.ColumnNameChanged = DB(4)
                        End If
                        ' Field n fills column(n-5) and sets SourceColumnNumber to n-4. For
                        ' example, a row with fields 5 to 9 set and 10 to 34 null leaves
                        ' SourceColumnNumber at 5.
                        If DB(5) IsNot DBNull.Value Then
                            RequalRow.column0 = DB(5)
                            SourceColumnNumber = 1
                        End If
                        If DB(6) IsNot DBNull.Value Then
                            RequalRow.column1 = DB(6)
                            SourceColumnNumber = 2
                        End If
                        If DB(7) IsNot DBNull.Value Then
                            RequalRow.column2 = DB(7)
                            SourceColumnNumber = 3
                        End If
                        If DB(8) IsNot DBNull.Value Then
                            RequalRow.column3 = DB(8)
                            SourceColumnNumber = 4
                        End If
                        If DB(9) IsNot DBNull.Value Then
                            RequalRow.column4 = DB(9)
                            SourceColumnNumber = 5
                        End If
                        If DB(10) IsNot DBNull.Value Then
                            RequalRow.column5 = DB(10)
                            SourceColumnNumber = 6
                        End If
                        If DB(11) IsNot DBNull.Value Then
                            RequalRow.column6 = DB(11)
                            SourceColumnNumber = 7
                        End If
                        If DB(12) IsNot DBNull.Value Then
                            RequalRow.column7 = DB(12)
                            SourceColumnNumber = 8
                        End If
                        If DB(13) IsNot DBNull.Value Then
                            RequalRow.column8 = DB(13)
                            SourceColumnNumber = 9
                        End If
                        If DB(14) IsNot DBNull.Value Then
                            RequalRow.column9 = DB(14)
                            SourceColumnNumber = 10
                        End If
                        If DB(15) IsNot DBNull.Value Then
                            RequalRow.column10 = DB(15)
                            SourceColumnNumber = 11
                        End If
                        If DB(16) IsNot DBNull.Value Then
                            RequalRow.column11 = DB(16)
                            SourceColumnNumber = 12
                        End If
                        If DB(17) IsNot DBNull.Value Then
                            RequalRow.column12 = DB(17)
                            SourceColumnNumber = 13
                        End If
                        If DB(18) IsNot DBNull.Value Then
                            RequalRow.column13 = DB(18)
                            SourceColumnNumber = 14
                        End If
                        If DB(19) IsNot DBNull.Value Then
                            RequalRow.column14 = DB(19)
                            SourceColumnNumber = 15
                        End If
                        If DB(20) IsNot DBNull.Value Then
                            RequalRow.column15 = DB(20)
                            SourceColumnNumber = 16
                        End If
                        If DB(21) IsNot DBNull.Value Then
                            RequalRow.column16 = DB(21)
                            SourceColumnNumber = 17
                        End If
                        If DB(22) IsNot DBNull.Value Then
                            RequalRow.column17 = DB(22)
                            SourceColumnNumber = 18
                        End If
                        If DB(23) IsNot DBNull.Value Then
                            RequalRow.column18 = DB(23)
                            SourceColumnNumber = 19
                        End If
                        If DB(24) IsNot DBNull.Value Then
                            RequalRow.column19 = DB(24)
                            SourceColumnNumber = 20
                        End If
                        If DB(25) IsNot DBNull.Value Then
                            RequalRow.column20 = DB(25)
                            SourceColumnNumber = 21
                        End If
                        If DB(26) IsNot DBNull.Value Then
                            RequalRow.column21 = DB(26)
                            SourceColumnNumber = 22
                        End If
                        If DB(27) IsNot DBNull.Value Then
                            RequalRow.column22 = DB(27)
                            SourceColumnNumber = 23
                        End If
                        If DB(28) IsNot DBNull.Value Then
                            RequalRow.column23 = DB(28)
                            SourceColumnNumber = 24
                        End If
                        If DB(29) IsNot DBNull.Value Then
                            RequalRow.column24 = DB(29)
                            SourceColumnNumber = 25
                        End If
                        If DB(30) IsNot DBNull.Value Then
                            RequalRow.column25 = DB(30)
                            SourceColumnNumber = 26
                        End If
                        If DB(31) IsNot DBNull.Value Then
                            RequalRow.column26 = DB(31)
                            SourceColumnNumber = 27
                        End If
                        If DB(32) IsNot DBNull.Value Then
                            RequalRow.column27 = DB(32)
                            SourceColumnNumber = 28
                        End If
                        If DB(33) IsNot DBNull.Value Then
                            RequalRow.column28 = DB(33)
                            SourceColumnNumber = 29
                        End If
                        If DB(34) IsNot DBNull.Value Then
                            RequalRow.column29 = DB(34)
                            SourceColumnNumber = 30
                        End If
                        ' Cleared while harvesting; DisplayRequalificationData sets it again
                        ' against the highlight age limit.
                        RequalRow.ToOld = False
                        ' A row with a null timestamp is dropped without a message and without
                        ' setting InconsistentTimestamp.
                        If DB(0) IsNot DBNull.Value Then
                            'Disregard data when today is before the installation date
                            If Today.Date >= Globals.Installer_DOB Then
                                ' The demo build also drops rows dated at or after SWexpirytime.
                                If DemoSoftwareVersion Then
                                    ' Strict comparison: a row stamped exactly at SWexpirytime is
                                    ' treated as expired and only raises InconsistentTimestamp.
                                    If RequalRow.TimeStamp < Globals.SWexpirytime Then
                                        'Test for included history mode and add according to request
                                        If DB(4) = True Then
                                            'Add to ColumnHeaders
                                            Globals.ColumnHeadersJournalList.Add(RequalRow)
                                            ' MaxColumnIndex only grows and is not reset in this
                                            ' method, so HeadersList keeps the widest header row
                                            ' seen so far. For example, with MaxColumnIndex at 3,
                                            ' a header row with SourceColumnNumber 5 raises it to
                                            ' 5 and becomes HeadersList.
                                            If Globals.MaxColumnIndex < SourceColumnNumber Then
                                                Globals.MaxColumnIndex = SourceColumnNumber
                                                Globals.HeadersList = RequalRow
                                            End If

                                        End If
                                        'proportion off reporting rule dealing with history
                                        If DB(4) = False Then
                                            ' Points the data row at the most recent header row
                                            ' accepted so far, or -1 when none has been accepted
                                            ' yet. For example, with the order header, data,
                                            ' header, data, the two data rows get 0 and 1.
                                            RequalRow.HeadersSetIndex = Globals.ColumnHeadersJournalList.Count - 1
                                            Globals.RequalificationJournalData.Add(RequalRow)
                                        End If
                                    Else
                                        ' The row is dropped. The flag is only ever set here and
                                        ' never cleared in this method.
                                        InconsistentTimestamp = True
                                    End If
                                Else
                                    'Test for included history mode and add according to request
                                    If DB(4) = True Then
                                        'Add to ColumnHeaders
                                        Globals.ColumnHeadersJournalList.Add(RequalRow)
                                        ' Same header and data split as the demo branch, without
                                        ' the expiry cut-off.
                                        If Globals.MaxColumnIndex < SourceColumnNumber Then
                                            Globals.MaxColumnIndex = SourceColumnNumber
                                            Globals.HeadersList = RequalRow
                                        End If
                                    End If
                                    'proportion off reporting rule dealing with history
                                    If DB(4) = False Then
                                        RequalRow.HeadersSetIndex = Globals.ColumnHeadersJournalList.Count - 1
                                        Globals.RequalificationJournalData.Add(RequalRow)
                                    End If
                                End If
                            Else
                                ' When today is before Installer_DOB, every timestamped row is
                                ' dropped and the flag is raised.
                                InconsistentTimestamp = True
                            End If
                        End If


                    End While
                End If

                ' Closes the journal reader and then the connection for this source before the
                ' next path is read.
                DBreader.Close()

                DBConnection.Close()
            Catch ex As Exception
                ' A source that cannot be opened or read is left out, and the next one is read.
                DBConnection.Close()
            End Try
        Next

        ' Returns the same shared list that was just filled, so callers can use either the return
        ' value or Globals.RequalificationJournalData.
        Return Globals.RequalificationJournalData

    End Function
    ''' <summary>
    ''' Shows the journal history of the item selected in ADMsViewListBox. ADMSelected works as a
    ''' guard: it is set at entry and cleared only after a selection has been handled, so calls made
    ''' meanwhile do nothing.
    ''' </summary>
    Sub DisplayRequalificationData()
        ' Counts the rows added and is passed to ColourTheLine to choose each row's background
        ' colour.
        Dim ChangeRowColourFlag As Integer = 0
        Dim SelectedADM As Globals.RequalBody

        ' A call made while ADMSelected is already True returns without changing anything.
        If Globals.ADMSelected = False Then

            Globals.ADMSelected = True

            Cursor.Current = Cursors.WaitCursor

            ' With no selection, the service fields, the grid and the picture are left as they
            ' are.
            If ADMsViewListBox.SelectedIndex > -1 Then
                ' Relies on RequalificationADMListFromJournal holding its items in the same order
                ' as ADMsViewListBox; otherwise the wrong item or an out-of-range index results.
                SelectedADM = Globals.RequalificationADMListFromJournal(ADMsViewListBox.SelectedIndex)

                'Clear Service tab info
                MasterIDTextBox.Text = SelectedADM.MasterID
                ' Every service field except MasterID is blanked, so no value from an earlier item
                ' is left showing alongside the requalification history.
                MasterCountTextBox.Text = ""
                LastLocationTextBox.Text = ""
                ReportCellNameTextBox.Text = ""
                DBPathTextBox.Text = ""
                DBVersionTextBox.Text = ""
                TimeStampTextBox.Text = ""
                ViewOffSetTextBox.Text = ""
                NextRequalificationDateTextBox.Text = ""
                IPAddressTextBox.Text = ""
                ViewForceLimitTextBox.Text = ""
                LastForceAlarmTextBox.Text = ""
                CyclesToRequalificationTextBox.Text = ""
                DaysToRequalificationTextBox.Text = ""
                EarlyWarningCyclesTextBox.Text = ""
                EarlyWarningDaysTextBox.Text = ""
                MainOperatorNameTextBox.Text = ""
                OperatorOneNameTextBox.Text = ""
                OperatorTwoNameTextBox.Text = ""
                MainEngineerTimeStampTextBox.Text = ""
                OperatorTimeStampTextBox.Text = ""

                ' The service fields are disabled as well as blanked, so they take no input while
                ' this report is shown.
                MasterCountTextBox.Enabled = False
                LastLocationTextBox.Enabled = False
                ReportCellNameTextBox.Enabled = False
                DBPathTextBox.Enabled = False
                DBVersionTextBox.Enabled = False
                TimeStampTextBox.Enabled = False
                ViewOffSetTextBox.Enabled = False
                NextRequalificationDateTextBox.Enabled = False
                IPAddressTextBox.Enabled = False
                ViewForceLimitTextBox.Enabled = False
                LastForceAlarmTextBox.Enabled = False
                CyclesToRequalificationTextBox.Enabled = False
                DaysToRequalificationTextBox.Enabled = False
                EarlyWarningCyclesTextBox.Enabled = False
                EarlyWarningDaysTextBox.Enabled = False
                MainOperatorNameTextBox.Enabled = False
                OperatorOneNameTextBox.Enabled = False
                OperatorTwoNameTextBox.Enabled = False
                MainEngineerTimeStampTextBox.Enabled = False
                OperatorTimeStampTextBox.Enabled = False


                'Display the selected ADM's service history
                If RequalificationJournalData.Count > 0 Then

                    'Flag records of the selected ADM that are older than the highlight limit
                    For Each tooling_record As Globals.RequalBody In RequalificationJournalData
                        ' Every record is reset first, so only the records of the current
                        ' selection can carry a ToOld flag.
                        tooling_record.ToOld = False
                        If tooling_record.SIDstring = SelectedADM.SIDstring Then
                            ' Text that is not numeric leaves the stored limit unchanged.
                            If IsNumeric(HistoryReportSettings.HighlightDataOlderThanTextBox.Text) Then
                                ' A number in the settings dialog overwrites the stored limit, and
                                ' the Save at the end keeps it for later sessions.
                                My.Settings.HighlightHistoryDataOlderThan_Days = HistoryReportSettings.HighlightDataOlderThanTextBox.Text
                            End If
                            ' Compares OLE Automation day numbers. For example, with today at
                            ' 45000 and a limit of 30, the cutoff is 44970, so a record at 44965.5
                            ' is flagged and one at exactly 44970 is not.
                            If Date.Today.ToOADate - My.Settings.HighlightHistoryDataOlderThan_Days > tooling_record.TimeStamp.ToOADate Then tooling_record.ToOld = True


                        End If
                    Next

                    ' The history is rebuilt from scratch on every call, because RowEnter reads it
                    ' by grid row index.
                    SelectedADMRequalHistory.Clear()

                    If ADMsViewListBox.SelectedIndex > -1 Then
                        'Load data into selected ADM history
                        If SelectedADM IsNot Nothing Then

                            ' Keeps the records whose SIDstring exactly matches the selected
                            ' item's SIDstring.
                            For Each RequalificationRow As Globals.RequalBody In RequalificationJournalData
                                If RequalificationRow.SIDstring = SelectedADM.SIDstring Then
                                    SelectedADMRequalHistory.Add(RequalificationRow)
                                End If
                            Next
                        End If

                    Else
                        MsgBox(TranslateInfoText("Select the report type"))
                    End If

                    ' The sorted order becomes the grid row order, and
                    ' OtherReportDataGridView_RowEnter reads the history list at e.RowIndex.
                    SelectedADMRequalHistory.Sort(New Globals.ADMcomparerbyTimeStamp_R)
                    'Report History of all requal data for selected adm
                    For j = 0 To SelectedADMRequalHistory.Count - 1
                        'Populate the report grid using each row of requalinformation from this ADM
                        Me.OtherReportDataGridView.Rows.Add({SelectedADMRequalHistory(j).TimeStamp, SelectedADMRequalHistory(j).OperatorsName, SelectedADMRequalHistory(j).CellName, SelectedADMRequalHistory(j).column0, SelectedADMRequalHistory(j).column1, SelectedADMRequalHistory(j).column2, SelectedADMRequalHistory(j).column3, SelectedADMRequalHistory(j).column4, SelectedADMRequalHistory(j).column5, SelectedADMRequalHistory(j).column6, SelectedADMRequalHistory(j).column7, SelectedADMRequalHistory(j).column8, SelectedADMRequalHistory(j).column9, SelectedADMRequalHistory(j).column10, SelectedADMRequalHistory(j).column11, SelectedADMRequalHistory(j).column12, SelectedADMRequalHistory(j).column13, SelectedADMRequalHistory(j).column14, SelectedADMRequalHistory(j).column15, SelectedADMRequalHistory(j).column16, SelectedADMRequalHistory(j).column17, SelectedADMRequalHistory(j).column18, SelectedADMRequalHistory(j).column19, SelectedADMRequalHistory(j).column20, SelectedADMRequalHistory(j).column21, SelectedADMRequalHistory(j).column22, SelectedADMRequalHistory(j).column23, SelectedADMRequalHistory(j).column24, SelectedADMRequalHistory(j).column25, SelectedADMRequalHistory(j).column26, SelectedADMRequalHistory(j).column27, SelectedADMRequalHistory(j).column28, SelectedADMRequalHistory(j).column29})
                        'Colour every other row of text
                        Me.OtherReportDataGridView.Rows(j).DefaultCellStyle.BackColor = ColourTheLine(ChangeRowColourFlag) 'Add color to the new line Main or Op name added
                        ' Rows(j) is the row just added only when the grid held no rows before
                        ' this loop. The text colour is set back to black on each row before the
                        ' age check.
                        Me.OtherReportDataGridView.Rows(j).DefaultCellStyle.ForeColor = Color.Black
                        ' Incremented after each row, so ColourTheLine gets 0, 1, 2 and so on in
                        ' row order.
                        ChangeRowColourFlag = ChangeRowColourFlag + 1
                        ' Records older than the highlight limit are shown in brown text instead
                        ' of black.
                        If SelectedADMRequalHistory(j).ToOld = True Then
                            Me.OtherReportDataGridView.Rows(j).DefaultCellStyle.ForeColor = Color.Brown
                        End If
                    Next

                    'Assign reference element type picture...
                    'using reference ADM name
                    If SelectedADM.SIDstring.EndsWith("06") Then
                        ' The picture is chosen by the last two characters of SIDstring. With
                        ' neither suffix, the picture shown before is left in place.
                        ElementPictureBox.Image = My.Resources.eTag_Image
                    End If
                    If SelectedADM.SIDstring.EndsWith("1D") Then
                        ElementPictureBox.Image = My.Resources.ADM_Image
                    End If

                End If 'End test on data availability

                ' Cleared only in this branch, after a selection has been handled.
                Globals.ADMSelected = False

            End If
            'Commit settings changes for next time
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Switches the form to the requalification detail report. It sets the report flags, loads data
    ''' with the wait cursor showing, and then passes on to the shared selection handling.
    ''' </summary>
    Private Sub RequalificationDetailToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RequalificationJournalToolStripMenuItem.Click
        ' The include options are disabled afterwards so this report runs without them.
        PresetHistoryAndConnectionSettings()

        'Disable controls to avoid multifunction
        HistoryReportSettings.IncludeGroupBox.Enabled = False

        HideSettingsToolStripMenuItem.Enabled = False

        ' Only RequalificationReport is True afterwards, and that is the flag
        ' OtherReportDataGridView_RowEnter checks before it relabels columns.
        RequalificationReport = True
        ServiceHistoryReport = False
        ConnectionLogReport = False

        ReportTitleLabel.Text = TranslateInfoText("Requalification detail")

        ' ClickEventsDisabled is True only while the data is gathered and the wait cursor is
        ' showing.
        ClickEventsDisabled = True
        Cursor.Current = Cursors.WaitCursor

        GetAllDataFromEditsJournal()

        ' Releases the DisplayRequalificationData guard, which stays set if an earlier call found
        ' no selection.
        ADMSelected = False

        Cursor.Current = Cursors.Default
        ClickEventsDisabled = False
        ' Marks the report type as "RQ" for the code that handles the report type string.
        HistoryReportTypeString = "RQ"
        LogoPictureBox.Image = LogoPictureBox.InitialImage
        PictureSourceLabel.Text = ""

        ' Runs the same handling as a click on the list, after the flags and title above have been
        ' set.
        MouseClickANDSelectedIndexChangedSub()

    End Sub
    ''' <summary>
    ''' Relabels the grid columns from the header row linked to the history row entered. Columns 0
    ''' to 2 get translated fixed names, and columns 3 to 32 get column0 to column29 of the
    ''' ColumnHeadersJournalList entry at that row's HeadersSetIndex.
    ''' </summary>
    Private Sub OtherReportDataGridView_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles OtherReportDataGridView.RowEnter
        If RequalificationReport Then
            Dim RowIndexHeadersSet As Integer = 0
            ' When RequalificationJournalClicked is True, one RowEnter is used up: the flag is
            ' cleared and the headers stay as they are.
            If Not RequalificationJournalClicked Then
                'Whether row selection is for requalification detail
                ClearHeaders()
                'Identify headers from correct ADM
                For ColumnLoop As Integer = 0 To OtherReportDataGridView.ColumnCount - 1
                    ' Each column has its own Try. An e.RowIndex beyond the history list, or a
                    ' HeadersSetIndex of -1 or beyond the list, makes the lookup throw before any
                    ' header is set, so that column keeps the blank header from ClearHeaders. This
                    ' includes the three fixed columns.
                    Try
                        'Set the RowIndexHeadersSet reference to the index coorrect for the report row in this cycle
                        RowIndexHeadersSet = SelectedADMRequalHistory(e.RowIndex).HeadersSetIndex
                        'Enter headers...
                        If ColumnLoop = 0 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = TranslateInfoText("TimeStamp")
                        If ColumnLoop = 1 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = TranslateInfoText("OperatorsName")
                        If ColumnLoop = 2 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = TranslateInfoText("CellName")
                        ' Grid column k for k from 3 to 32 takes field column(k-3). For example,
                        ' entering a row whose HeadersSetIndex is 1 labels column 5 with
                        ' ColumnHeadersJournalList(1).column2.
                        If ColumnLoop = 3 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column0
                        If ColumnLoop = 4 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column1
                        If ColumnLoop = 5 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column2
                        If ColumnLoop = 6 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column3
                        If ColumnLoop = 7 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column4
                        If ColumnLoop = 8 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column5
                        If ColumnLoop = 9 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column6
                        If ColumnLoop = 10 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column7
                        If ColumnLoop = 11 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column8
                        If ColumnLoop = 12 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column9
                        If ColumnLoop = 13 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column10
                        If ColumnLoop = 14 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column11
                        If ColumnLoop = 15 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column12
                        If ColumnLoop = 16 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column13
                        If ColumnLoop = 17 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column14
                        If ColumnLoop = 18 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column15
                        If ColumnLoop = 19 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column16
                        If ColumnLoop = 20 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column17
                        If ColumnLoop = 21 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column18
                        If ColumnLoop = 22 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column19
                        If ColumnLoop = 23 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column20
                        If ColumnLoop = 24 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column21
                        If ColumnLoop = 25 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column22
                        If ColumnLoop = 26 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column23
                        If ColumnLoop = 27 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column24
                        If ColumnLoop = 28 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column25
                        If ColumnLoop = 29 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column26
                        If ColumnLoop = 30 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column27
                        If ColumnLoop = 31 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column28
                        If ColumnLoop = 32 Then OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ColumnHeadersJournalList(RowIndexHeadersSet).column29
                    Catch ex As Exception
                    End Try
                Next
            Else
                ' Clearing the flag lets the next RowEnter relabel the columns again.
                RequalificationJournalClicked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Blanks every column header in the grid, so any column that the later lookup does not reach
    ''' stays unlabelled rather than keeping a header from an earlier row.
    ''' </summary>
    Sub ClearHeaders()
        For ColumnLoop As Integer = 0 To OtherReportDataGridView.Columns.Count - 1
            Try
                OtherReportDataGridView.Columns(ColumnLoop).HeaderText = ""
            Catch ex As Exception
            End Try
        Next
    End Sub

End Class
