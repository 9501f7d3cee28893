' Collects tooling snapshot records from every database in SourcePathsOnLocalHD into
' FactoryADMListFromSnapshot, then passes the caller's options to OrderADMListBy_S. For each
' database the State table supplies a cell name and a layout version. Version "" or "5" is read
' from a table with one row per attribute, whose rows are grouped by SID into one SnapshotBody;
' version "6" is read from a flat table with one row per record. Both paths apply the same date
' cut-off, which can set InconsistentTimestamp, before adding to a local list that is then sorted,
' filtered and reduced to one record per SID. ExtractedPath turns the encoded database file name
' back into the path stored as DBLink.
Imports System.Data.OleDb
Partial Module Globals

    ''' <summary>
    ''' Each call rebuilds the global FactoryADMListFromSnapshot from scratch. A database that
    ''' cannot be opened or read adds nothing and gives no message. A database whose version is not
    ''' accepted is reported in a message box and skipped. The parameters are not used here; they
    ''' are passed on unchanged to OrderADMListBy_S.
    ''' </summary>
    Public Sub HarvestDataFromAllSources_Snapshot(ByRef SelectedOption As Object, ByRef ServiceReportSettings As ReportType)
        Cursor.Current = Cursors.WaitCursor
        My.Settings.Reload()
        Dim DbSID As String = Nothing 'flag used to detect a change in the SID 
        ' The record under construction is shared by both layouts. In the grouped layout it stays
        ' open across rows until its SID changes, so it must outlive each row.
        Dim record As New SnapshotBody
        Dim Reader As OleDbDataReader

        Dim ADMList As New List(Of SnapshotBody)
        ' The global list and the flag are reset so that results and flags from an earlier harvest
        ' do not carry over. InconsistentTimestamp is set again only by the date cut-offs below.
        FactoryADMListFromSnapshot.Clear()
        InconsistentTimestamp = False
        WrongDBVersion = False
        For Each AdmDbPath In SourcePathsOnLocalHD
            ' Each path is opened as its own Jet database. The same connection object is closed
            ' after the State read and opened again for the snapshot read.
            Dim connString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AdmDbPath & "; Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            Dim connection As New OleDbConnection(connString)
            Dim command As New OleDbCommand
            command.CommandType = CommandType.Text
            command.Connection = connection
            Dim CellName As String = ""
            ' This value is kept when no DBVersion row is found or reading State fails before
            ' reaching it, so such a database is rejected by the version test below.
            Dim DBversion As String = "<undefined>"
            Try
                connection.Open()
                ' State holds name/value pairs: column 0 is the key and column 1 the value. Only
                ' the CellName and DBVersion keys are used; other keys are ignored.
                command.CommandText = "SELECT * FROM State"
                Reader = command.ExecuteReader
                If Reader.HasRows Then

                    ' The buffer is sized once from the field count, and each Read refills it
                    ' through GetValues.
                    Dim Dbfields(Reader.FieldCount - 1) As Object
                    Do While Reader.Read
                        Reader.GetValues(Dbfields)
                        Select Case Dbfields(0)
                            Case "CellName"
                                If Not IsDBNull(Dbfields(1)) Then CellName = Dbfields(1)
                            Case "DBVersion"
                                If Dbfields(1) IsNot DBNull.Value Then
                                    DBversion = Dbfields(1)
                                Else
                                    ' A DBVersion row with a null value is read as "", which the
                                    ' code below treats like version "5".
                                    DBversion = ""
                                End If
                        End Select
                    Loop
                End If
                Reader.Close()
            Catch ex As Exception
                'possibly error reading records
            End Try
            connection.Close()

            ' Only "", "5" and "6" pass. For example, "4" or the default "<undefined>" shows the
            ' message and moves on to the next path; the connection is already closed at that
            ' point.
            If DBversion <> "" And DBversion <> "5" And DBversion <> "6" Then
                MsgBox(AdmDbPath & " is not a valid ADM database", MsgBoxStyle.Critical)
                Continue For 'to the next database
            End If


            ' This layout stores one attribute per row. Column 0 is the SID, column 1 the
            ' timestamp, column 3 the attribute name, and columns 4 to 10 the values.
            If DBversion = "" Or DBversion = "5" Then
                Dim v3DB_Command As New OleDbCommand
                v3DB_Command.CommandType = CommandType.Text
                v3DB_Command.Connection = connection
                connection.Open()
                ' Each database starts its own records: the last record of the database before was
                ' added already, and a SID met again here belongs to this database's cell and path.
                DbSID = Nothing
                Try


                    ' Sorting by SID puts all rows of one SID next to each other. The grouping
                    ' test below depends on this, since it starts a new record whenever the SID
                    ' differs from the previous row.
                    v3DB_Command.CommandText = "SELECT * FROM ToolingRegistrySnapshot ORDER BY [SID]"
                    Reader = v3DB_Command.ExecuteReader
                    If Reader.HasRows Then

                        Dim DB3fields(Reader.FieldCount - 1) As Object
                        Do While Reader.Read
                            Reader.GetValues(DB3fields)

                            ' A change of SID closes the current record and adds it to the list.
                            ' The record still open when the rows run out is handled after the
                            ' loop. For example, SIDs A, A, B produce one record for A added here,
                            ' and B is added below.
                            If DbSID <> DB3fields(0) Then
                                If Not IsNothing(DbSID) Then ADMList.Add(record)
                                record = New SnapshotBody
                                record.CellName = CellName
                                record.DBLink = ExtractedPath(AdmDbPath)
                                record.DBVersion = DBversion
                                ' Gives each of the nine component slots a fresh Perishable, so
                                ' the Component rows can set fields on it.
                                For j As Integer = 0 To 8
                                    record.component(j) = New SnapshotBody.Perishable
                                Next
                                DbSID = DB3fields(0)
                            End If
                            Select Case DB3fields(3)
                                Case "App_Location"
                                    If Not IsDBNull(DB3fields(4)) Then record.LastKnownLocation = DB3fields(4)
                                    If Not IsDBNull(DB3fields(1)) Then record.TimeStamp = DB3fields(1)
                                    If Not IsDBNull(DB3fields(0)) Then record.SIDstring = DB3fields(0)
                                ' The name is compared as a string range. The last character gives
                                ' the slot: "Component_4" gives Val("4") - 1 = 3, the fourth slot.
                                Case "Component_1" To "Component_9"
                                    Dim component As Integer = Val(Right(DB3fields(3), 1)) - 1
                                    If Not IsDBNull(DB3fields(4)) Then record.component(component).Name = DB3fields(4)
                                    If Not IsDBNull(DB3fields(5)) Then record.component(component).InspectionMark = DB3fields(5)
                                    If Not IsDBNull(DB3fields(6)) Then record.component(component).InspectionInterval = DB3fields(6)
                                    If Not IsDBNull(DB3fields(7)) Then record.component(component).InspectionOKFor = DB3fields(7)
                                    If Not IsDBNull(DB3fields(8)) Then record.component(component).ReplacementMark = DB3fields(8)
                                    If Not IsDBNull(DB3fields(9)) Then record.component(component).ReplacementInterval = DB3fields(9)
                                    If Not IsDBNull(DB3fields(10)) Then record.component(component).ReplacementOKFor = DB3fields(10)
                                Case "MasterID"
                                    If Not IsDBNull(DB3fields(4)) Then record.MasterID = DB3fields(4)
                                Case "Present_Count"
                                    If Not IsDBNull(DB3fields(4)) Then record.MasterCount = DB3fields(4)
                                Case "WarningCycles"
                                    If Not IsDBNull(DB3fields(4)) Then record.EarlyWarningCycles = DB3fields(4)
                                Case "WarningRTDays"
                                    If Not IsDBNull(DB3fields(4)) Then record.EarlyWarningDays = DB3fields(4)
                                Case "RTS_Interval"
                                    If Not IsDBNull(DB3fields(4)) Then record.RTServiceInterval = DB3fields(4)
                                Case "RTS_Due"
                                    If Not IsDBNull(DB3fields(4)) Then record.RTServiceDue = DB3fields(4)
                                Case "Force_Limit"
                                    If Not IsDBNull(DB3fields(4)) Then record.Force_Limit = DB3fields(4)
                                ' Unlike the other attributes, Requalification takes its values
                                ' from columns 5 to 7, matching the component columns, rather than
                                ' from column 4.
                                Case "Requalification"
                                    If Not IsDBNull(DB3fields(5)) Then record.RequalificationInterval = DB3fields(5)
                                    If Not IsDBNull(DB3fields(6)) Then record.RequalificationMark = DB3fields(6)
                                    If Not IsDBNull(DB3fields(7)) Then record.RequalificationOKFor = DB3fields(7)
                            End Select
                        Loop
                        'build timestamp cut-off
                        Dim currentDate As Date = Today.Date
                        ' Records are kept only when today is not earlier than Installer_DOB.
                        ' Under DemoSoftwareVersion, the record's timestamp must also be earlier
                        ' than SWexpirytime; otherwise the record is dropped and
                        ' InconsistentTimestamp is raised for the caller.
                        If currentDate >= Installer_DOB Then 'compare dates
                            If DemoSoftwareVersion Then
                                If record.TimeStamp < SWexpirytime Then
                                    ADMList.Add(record)
                                Else
                                    InconsistentTimestamp = True 'logic against Canadian software holders
                                End If
                            Else
                                ADMList.Add(record)
                            End If

                        Else
                            InconsistentTimestamp = True 'logic against user date setting manipulation

                        End If
                    End If
                    Reader.Close()
                Catch ex As Exception
                End Try


            End If

            ' ADMrecord is first used to learn whether the table has any row. After that it
            ' carries each row's ADMResult as text.
            Dim ADMrecord As String = Nothing
            If DBversion = "6" Then
                connection.Open()
                'retrieve routine
                Try
                    ' The reader fills DB4fields by position in this column list. Adding, removing
                    ' or reordering a column shifts every index used below.
                    command.CommandText = "SELECT [Timestamp], [SID], [MasterID], [LastKnownLocation], [Present_Count], [Offset], [MaintenanceOperatorID], [OperatorOneID], [OperatorTwoID], [Force_Limit], [LastForceAlarm], [Tag_1], [Tag_2], [Tag_3], [Tag_4], [Tag_5], [ComponentName_1], [ComponentName_2], [ComponentName_3] , [ComponentName_4], [ComponentName_5], [ComponentName_6], [ComponentName_7], [ComponentName_8], [ComponentName_9], [InspectionMark_1], [InspectionMark_2], [InspectionMark_3], [InspectionMark_4], [InspectionMark_5], [InspectionMark_6], [InspectionMark_7], [InspectionMark_8], [InspectionMark_9], [InspectionInterval_1], [InspectionInterval_2], [InspectionInterval_3], [InspectionInterval_4], [InspectionInterval_5], [InspectionInterval_6], [InspectionInterval_7], [InspectionInterval_8], [InspectionInterval_9], [InspectionOKFor_1], [InspectionOKFor_2], [InspectionOKFor_3], [InspectionOKFor_4], [InspectionOKFor_5], [InspectionOKFor_6], [InspectionOKFor_7], [InspectionOKFor_8], [InspectionOKFor_9], [ReplacementMark_1], [ReplacementMark_2], [ReplacementMark_3], [ReplacementMark_4], [ReplacementMark_5], [ReplacementMark_6], [ReplacementMark_7], [ReplacementMark_8], [ReplacementMark_9], [ReplacementInterval_1], [ReplacementInterval_2], [ReplacementInterval_3], [ReplacementInterval_4], [ReplacementInterval_5], [ReplacementInterval_6], [ReplacementInterval_7], [ReplacementInterval_8], [ReplacementInterval_9], [ReplacementOKFor_1], [ReplacementOKFor_2], [ReplacementOKFor_3], [ReplacementOKFor_4], [ReplacementOKFor_5], [ReplacementOKFor_6], [ReplacementOKFor_7], [ReplacementOKFor_8], [ReplacementOKFor_9], [RequalificationMark], [RequalificationInterval], [RequalificationOKFor], [EarlyWarningCycles], [RTServiceInterval], [RTServiceOKForDays], [RTServiceDueDate], [RTServiceDue], [EarlyWarningDays], [IPAddress], [ADMResult], [MainOpIDTimeStamp], [OpIDTimeStamp] FROM ToolingSnapshotTable ORDER BY [SID]"
                    'get check of contents of ADMresult
                    Try
                        ' ExecuteScalar returns the first column of the first row, or Nothing when
                        ' the table is empty. In that case ADMrecord stays Nothing and the reader
                        ' is never opened.
                        Dim FirstValue As Object = command.ExecuteScalar()
                        If FirstValue IsNot DBNull.Value Then
                            ADMrecord = FirstValue
                        Else
                            ADMrecord = ""
                        End If
                    Catch ex As Exception
                        'end of table reached i.e. no records
                    End Try
                    If ADMrecord IsNot Nothing Then 'there is a record
                        Reader = command.ExecuteReader
                        Try
                            If Reader.HasRows Then

                                Dim DB4fields(Reader.FieldCount - 1) As Object
                                Do While Reader.Read
                                    Reader.GetValues(DB4fields)

                                    ' In this layout each row is a complete record, so every row
                                    ' gets a new SnapshotBody and no grouping by SID is needed.
                                    record = New SnapshotBody
                                    If CellName IsNot DBNull.Value Then record.CellName = CellName
                                    If ExtractedPath(AdmDbPath) IsNot DBNull.Value Then record.DBLink = ExtractedPath(AdmDbPath)
                                    If DBversion IsNot DBNull.Value Then record.DBVersion = DBversion
                                    For j As Integer = 0 To 8
                                        record.component(j) = New SnapshotBody.Perishable
                                    Next
                                    If DB4fields(0) IsNot DBNull.Value Then record.TimeStamp = DB4fields(0)
                                    If DB4fields(1) IsNot DBNull.Value Then record.SIDstring = DB4fields(1)
                                    If DB4fields(2) IsNot DBNull.Value Then record.MasterID = DB4fields(2)
                                    If DB4fields(3) IsNot DBNull.Value Then record.LastKnownLocation = DB4fields(3)
                                    If DB4fields(4) IsNot DBNull.Value Then record.MasterCount = DB4fields(4)
                                    If DB4fields(5) IsNot DBNull.Value Then record.Offset = DB4fields(5)
                                    If DB4fields(6) IsNot DBNull.Value Then record.MaintenanceOperatorID = DB4fields(6)
                                    If DB4fields(7) IsNot DBNull.Value Then record.OperatorOneID = DB4fields(7)
                                    If DB4fields(8) IsNot DBNull.Value Then record.OperatorTwoID = DB4fields(8)
                                    If DB4fields(9) IsNot DBNull.Value Then record.Force_Limit = DB4fields(9)
                                    If DB4fields(10) IsNot DBNull.Value Then record.LastForceAlarm = DB4fields(10)
                                    If DB4fields(11) IsNot DBNull.Value Then record.Tag1 = DB4fields(11)
                                    If DB4fields(12) IsNot DBNull.Value Then record.Tag2 = DB4fields(12)
                                    If DB4fields(13) IsNot DBNull.Value Then record.Tag3 = DB4fields(13)
                                    If DB4fields(14) IsNot DBNull.Value Then record.Tag4 = DB4fields(14)
                                    If DB4fields(15) IsNot DBNull.Value Then record.Tag5 = DB4fields(15)
                                    ' The nine components sit in blocks of nine columns, starting
                                    ' at 16, 25, 34, 43, 52, 61 and 70. For example, i = 2 reads
                                    ' InspectionInterval_3 from index 34 + 2 = 36.
                                    For i As Short = 0 To 8
                                        If DB4fields(16 + i) IsNot DBNull.Value Then record.component(i).Name = DB4fields(16 + i)
                                        If DB4fields(25 + i) IsNot DBNull.Value Then record.component(i).InspectionMark = DB4fields(25 + i)
                                        If DB4fields(34 + i) IsNot DBNull.Value Then record.component(i).InspectionInterval = DB4fields(34 + i)
                                        If DB4fields(43 + i) IsNot DBNull.Value Then record.component(i).InspectionOKFor = DB4fields(43 + i)
                                        If DB4fields(52 + i) IsNot DBNull.Value Then record.component(i).ReplacementMark = DB4fields(52 + i)
                                        If DB4fields(61 + i) IsNot DBNull.Value Then record.component(i).ReplacementInterval = DB4fields(61 + i)
                                        If DB4fields(70 + i) IsNot DBNull.Value Then record.component(i).ReplacementOKFor = DB4fields(70 + i)
                                    Next
                                    If DB4fields(79) IsNot DBNull.Value Then record.RequalificationMark = DB4fields(79)
                                    If DB4fields(80) IsNot DBNull.Value Then record.RequalificationInterval = DB4fields(80)
                                    If DB4fields(81) IsNot DBNull.Value Then record.RequalificationOKFor = DB4fields(81)
                                    If DB4fields(82) IsNot DBNull.Value Then record.EarlyWarningCycles = DB4fields(82)
                                    If DB4fields(83) IsNot DBNull.Value Then record.RTServiceInterval = DB4fields(83)

                                    If DB4fields(84) IsNot DBNull.Value Then record.RTServiceOKForDays = DB4fields(84)
                                    If DB4fields(85) IsNot DBNull.Value Then record.RTServiceDueDate = DB4fields(85)
                                    If DB4fields(86) IsNot DBNull.Value Then record.RTServiceDue = DB4fields(86)
                                    If DB4fields(87) IsNot DBNull.Value Then record.EarlyWarningDays = DB4fields(87)
                                    If DB4fields(88) IsNot DBNull.Value Then record.IPAddress = DB4fields(88)
                                    Try
                                        ' Column 89 is ADMResult. It is converted with CInt and
                                        ' stored in the String ADMrecord, so a value such as 3
                                        ' becomes "3". If the conversion throws, ADMrecord keeps
                                        ' the value it held before.
                                        Dim ADMResultValue As Object = DB4fields(89)
                                        If ADMResultValue IsNot DBNull.Value Then
                                            ADMrecord = CInt(ADMResultValue)
                                        Else
                                            ADMrecord = "-1" 'indicates database error or too many pending tooling movements
                                        End If
                                    Catch ex As Exception
                                        'do nothing
                                    End Try
                                    If DB4fields(90) IsNot DBNull.Value Then record.MainOpIDTimeStamp = DB4fields(90)
                                    If DB4fields(91) IsNot DBNull.Value Then record.OpIDTimeStamp = DB4fields(91)
                                    If ADMrecord IsNot DBNull.Value Then record.ADMResult = ADMrecord
                                    ' Rows with a null SID or the SID "<undefined>" are never
                                    ' added. They still pass through the field copies above.
                                    If DB4fields(1) IsNot Nothing And DB4fields(1) IsNot DBNull.Value Then
                                        If DB4fields(1) <> "<undefined>" Then
                                            'build timestamp cut-off
                                            Dim currentDate As Date = Today.Date
                                            ' This is the same cut-off as in the grouped layout,
                                            ' applied here to each row's record.
                                            If currentDate >= Installer_DOB Then 'compare dates
                                                If DemoSoftwareVersion Then
                                                    If record.TimeStamp < SWexpirytime Then
                                                        Try
                                                            ADMList.Add(record)
                                                        Catch ex As Exception

                                                        End Try
                                                    Else
                                                        InconsistentTimestamp = True 'logic against Canadian software holders
                                                    End If
                                                Else
                                                    Try
                                                        ADMList.Add(record)
                                                    Catch ex As Exception

                                                    End Try
                                                End If
                                            Else
                                                InconsistentTimestamp = True 'logic against user date setting manipulation
                                            End If
                                        End If
                                    End If

                                Loop
                            End If
                        Catch ex As Exception

                        End Try
                        ' The reader is closed only after the row loop and its handler. The
                        ' connection itself is closed once below for both layouts.
                        Reader.Close()
                    End If
                Catch ex As Exception
                    'Error/no records

                End Try

            End If
            connection.Close()
        Next
        'remove duplicates from ADM list
        'Compile list of ADMs after duplicates are removed
        ' The loop below keeps only the first record of each run of equal SIDstring values. It
        ' relies on this sort placing equal SIDs next to each other, and the record kept is
        ' whichever one the comparer puts first.
        ADMList.Sort(New ADMcomparerbySIDthenTime_S)
        ' lastADM moves forward only on records that pass the MasterID and SID test. Filtered-out
        ' records therefore never split a run of equal SIDs.
        Dim lastADM As SnapshotBody = Nothing
        For Each ADM In ADMList
            ' A record needs a MasterID and a SIDstring that are neither empty, a single space nor
            ' "<undefined>". Any other record is left out of the result.
            If ADM.MasterID <> " " And ADM.MasterID <> "" And ADM.MasterID <> "<undefined>" And ADM.SIDstring <> " " And ADM.SIDstring <> "" And ADM.SIDstring <> "<undefined>" Then
                If Not IsNothing(lastADM) Then
                    ' After the sort, a record is added only when its SID differs from the last
                    ' kept one. For example, the sorted SIDs A, A, B yield the first A and then B.
                    If ADM.SIDstring <> lastADM.SIDstring Then
                        FactoryADMListFromSnapshot.Add(ADM)
                    End If
                Else
                    FactoryADMListFromSnapshot.Add(ADM)
                End If
                lastADM = ADM
            End If
        Next
        ' Runs only after FactoryADMListFromSnapshot is complete, and receives the caller's
        ' arguments unchanged.
        OrderADMListBy_S(SelectedOption, ServiceReportSettings)
    End Sub

    ''' <summary>
    ''' Rebuilds a path from a database file name in which "$" stands for a separator. The text
    ''' before the last "\" is discarded; if there is no "\", LastIndexOf gives -1 and the whole
    ''' string is used.
    ''' </summary>
    Function ExtractedPath(ByVal path As String) As String
        Dim pos As Integer = path.LastIndexOf("\")
        Dim compressedPath As String = path.Substring(pos + 1)
        Dim decompressedPath As String = compressedPath.Replace("$", "\")
        Dim colonedPath As String
        ' On a machine whose paths use "/", the name decodes back to that path as it was added.
        If IO.Path.DirectorySeparatorChar = "/"c Then Return compressedPath.Replace("$", "/")
        ' A name that decodes to a "\\" prefix is left as a network path. Otherwise the first
        ' character is taken as a drive letter and a colon is inserted after it. For example,
        ' "C:\cache\D$Data$cell.mdb" gives "D\Data\cell.mdb" and then "D:\Data\cell.mdb", while
        ' "$$srv$share$cell.mdb" gives "\\srv\share\cell.mdb".
        If Not decompressedPath.Contains("\\") Then
            colonedPath = decompressedPath.Insert(1, ":")
        Else
            colonedPath = decompressedPath
        End If
        Return colonedPath
    End Function

    'Filters
    Public Sub ClearTickBoxes()
        MainForm.ADMasterIDToolStripMenuItem.Image = Nothing
        MainForm.ADMasterCountToolStripMenuItem.Image = Nothing
        MainForm.ADTimestampToolStripMenuItem.Image = Nothing
        MainForm.ADLastKnownLocationToolStripMenuItem.Image = Nothing
        MainForm.ADCellNameToolStripMenuItem.Image = Nothing
        MainForm.ADDatabasePathToolStripMenuItem.Image = Nothing
    End Sub
End Module
