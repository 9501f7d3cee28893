Imports System.IO
Imports FactoryToolingOverview

''' <summary>Issue 2: the readers of the ADM databases and the reload of the data sources.</summary>
<Collection("UI")>
Public Class DataLayerTests
    Private Shared ReadOnly Stamp As Date = AdmDatabase.Stamp

    ''' <summary>
    ''' The program's list of local source paths is replaced with the test files themselves, so the
    ''' readers open them directly, without the copy that LoadSourcePaths makes.
    ''' </summary>
    Private Shared Sub UseSources(ByVal ParamArray sources() As AdmDatabase)
        SourcePathsOnLocalHD.Clear()
        SourcePathsOnLocalHD.AddRange(sources.Select(Function(s) s.Path))
    End Sub

    <Fact>
    Sub SnapshotReadsVersions6And5AndSkipsAWrongVersion()
        ' ComponentName_2 is left out on purpose, so the gap between components 1 and 3 is
        ' exercised.
        Dim v6 = New AdmDatabase("v6.data", "Cell Six", "6") _
            .Tool("S-A06", "M-600", "Line 1", 1500, "Offset", 7, "Tag_1", "Red", "RTServiceDueDate", New Date(2024, 9, 1),
                  "ComponentName_1", "Anvil", "InspectionInterval_1", 5000, "ComponentName_3", "Punch", "ReplacementInterval_3", 20000) _
            .Tool("S-B06", "M-601", "Line 2", 2500)
        Dim v5 = New AdmDatabase("v5.data", "Cell Five", "5") _
            .OldTool("S-C1D", "M-500", "Line 5", 300, "Crimper", 4000) _
            .OldTool("S-D1D", "M-501", "Line 6", 400, "Blade", 6000)
        ' Version "4" is neither 5 nor 6, so this database should be reported and skipped.
        Dim v4 = New AdmDatabase("v4.data", "Cell Four", "4").Tool("S-E06", "M-400", "Line 4", 100)
        Ui.Run(Sub()
                   UseSources(v6, v5, v4)
                   Dim order As Object = Window().ADMasterIDToolStripMenuItem
                   ' MessageBoxes returns the texts of the boxes shown during the call; the
                   ' MasterID menu item is passed as the order, and the list is expected sorted by
                   ' MasterID.
                   Dim shown = MessageBoxes(Sub() HarvestDataFromAllSources_Snapshot(order, New ReportType))

                   ' Only the version 4 database gives a message; the version 5 and 6 ones are
                   ' read silently.
                   Assert.Equal({v4.Path & " is not a valid ADM database"}, shown)
                   Dim adms = FactoryADMListFromSnapshot
                   ' The records of both layouts are merged into one sorted list; M-400 is absent
                   ' because its database was skipped.
                   Assert.Equal({"M-500", "M-501", "M-600", "M-601"}, adms.Select(Function(a) a.MasterID))
                   ' After sorting, index 0 is M-500 from the version 5 database and index 2 is
                   ' M-600 from the version 6 one.
                   Dim five = adms(0), six = adms(2)
                   ' The version 5 values come from separate property rows: App_Location becomes
                   ' LastKnownLocation and Component_1 becomes the first component's name.
                   Assert.Equal({"S-C1D", "Line 5", "Cell Five", "5", v5.Path, "Crimper"}, {five.SIDstring, five.LastKnownLocation, five.CellName, five.DBVersion, five.DBLink, five.component(0).Name})
                   Assert.Equal({300L, 4000L}, {five.MasterCount, five.component(0).InspectionInterval})
                   Assert.Equal(Stamp, five.TimeStamp)
                   Assert.Equal({"S-A06", "Line 1", "Cell Six", "6", v6.Path, "Red"}, {six.SIDstring, six.LastKnownLocation, six.CellName, six.DBVersion, six.DBLink, six.Tag1})
                   ' Component numbers start at 1 in the columns, but the component list is
                   ' zero-based: InspectionInterval_1 maps to component(0) and
                   ' ReplacementInterval_3 maps to component(2).
                   Assert.Equal({1500L, 7L, 5000L, 20000L}, {six.MasterCount, six.Offset, six.component(0).InspectionInterval, six.component(2).ReplacementInterval})
                   ' The missing ComponentName_2 reads back as a single space, not as an empty
                   ' string.
                   Assert.Equal({"Anvil", " ", "Punch"}, six.component.Take(3).Select(Function(c) c.Name))
                   ' RTServiceDueDate is stored as "2024-09-01 00:00:00" text and must read back
                   ' as that date.
                   Assert.Equal({Stamp, New Date(2024, 9, 1)}, {six.TimeStamp, six.RTServiceDueDate})
                   Assert.Equal(2500L, adms(3).MasterCount)
               End Sub)
    End Sub

    <Fact>
    Sub OldLayoutSidMetAgainInTheNextDatabaseIsARecordOfThatDatabase()
        ' An applicator moved from cell 1 to cell 2, both of the old layout: the newer record is shown, with its own cell.
        Dim one = New AdmDatabase("moved-1.data", "Cell 1", "5").OldTool("S-M", "M-7", "Line 1", 100, "Crimper", 4000)
        ' The second database holds only two properties of the same SID, one day later, and no
        ' count or component rows.
        Dim two = New AdmDatabase("moved-2.data", "Cell 2", "5") _
            .Row("ToolingRegistrySnapshot", "SID", "S-M", "Timestamp", Stamp.AddDays(1), "Property", "App_Location", "Value", "Line 2") _
            .Row("ToolingRegistrySnapshot", "SID", "S-M", "Timestamp", Stamp.AddDays(1), "Property", "MasterID", "Value", "M-7")
        Ui.Run(Sub()
                   UseSources(one, two)
                   Dim order As Object = Window().ADMasterIDToolStripMenuItem
                   HarvestDataFromAllSources_Snapshot(order, New ReportType)

                   ' The SID must yield one record, not one per database, and that record carries
                   ' the later database's location, cell and path.
                   Dim moved = Assert.Single(FactoryADMListFromSnapshot)
                   Assert.Equal({"Line 2", "Cell 2", two.Path}, {moved.LastKnownLocation, moved.CellName, moved.DBLink})
               End Sub)
    End Sub

    <Fact>
    Sub ReadersTakeADatabaseWhoseCellNameIsNull()
        ' The State CellName is NULL, and the journal tables get a row each, so all three readers
        ' have something to read.
        Dim db = New AdmDatabase("nullcell.data", Nothing, "6").Tool("S-N", "M-N", "Line 1", 10) _
            .Row("ToolingEditsJournal", "Timestamp", Stamp, "SID", "S-N", "MasterID", "M-N", "Field", "CONNECTED") _
            .Row("RequalificationJournal", "Timestamp", Stamp, "SID", "S-N", "MasterID", "M-N", "ColumnNameChanged", False, "Column0", "7")
        Ui.Run(Sub()
                   UseSources(db)
                   Dim order As Object = Window().ADMasterIDToolStripMenuItem
                   ' A NULL cell name must not give a message, unlike a wrong version.
                   Assert.Empty(MessageBoxes(Sub() HarvestDataFromAllSources_Snapshot(order, New ReportType)))
                   Assert.Equal({"M-N"}, FactoryADMListFromSnapshot.Select(Function(a) a.MasterID))
                   Assert.Empty(MessageBoxes(Sub() HarvestDataFromAllSources_Journal()))
                   Assert.Equal({"M-N"}, FactoryJournalData.Select(Function(r) r.MasterID))
                   Window().HarvestDataFromRequalJournal()
                   ' ColumnNameChanged is False, so "7" is read as a data row, not as a header.
                   Assert.Equal({"7"}, RequalificationJournalData.Select(Function(r) r.column0))
               End Sub)
    End Sub

    <Fact>
    Sub JournalReadsTheEditsOfTwoDatabases()
        ' The first row fills every journal column; the second, one day later, is a CONNECTED row
        ' with most columns NULL.
        Dim a = New AdmDatabase("journal-a.data", "Cell A", "6") _
            .Row("ToolingEditsJournal", "Timestamp", Stamp, "Count", 1200, "CycleRemaining", 3800, "SID", "S-1", "MasterID", "M-1", "OperatorsName", "Ann",
                 "ServiceEvent", True, "ComponentID", "Anvil", "Field", "InspectionMark", "ChangedFrom", "0", "ChangedTo", "1200", "Reason", "Inspected", "Archived", False) _
            .Row("ToolingEditsJournal", "Timestamp", Stamp.AddDays(1), "SID", "S-1", "MasterID", "M-1", "ServiceEvent", False, "Field", "CONNECTED")
        Dim b = New AdmDatabase("journal-b.data", "Cell B", "5") _
            .Row("ToolingEditsJournal", "Timestamp", Stamp, "SID", "S-2", "MasterID", "M-2", "ServiceEvent", False, "Field", "Force_Limit", "ChangedFrom", "10", "ChangedTo", "12")
        Ui.Run(Sub()
                   UseSources(a, b)
                   Dim rows As List(Of JournalBody) = HarvestDataFromAllSources_Journal()

                   ' The rows of database a come before the row of database b, and each row
                   ' carries the cell name of its own database.
                   Assert.Equal({"M-1/InspectionMark/Cell A", "M-1/CONNECTED/Cell A", "M-2/Force_Limit/Cell B"}, rows.Select(Function(r) r.MasterID & "/" & r.Field & "/" & r.CellName))
                   Dim first = rows(0)
                   ' Values are compared as text: the stored 1200 reads back as "1200", and the
                   ' booleans stored as 1 and 0 read back as "True" and "False".
                   Assert.Equal({Stamp.ToString(), "1200", "3800", "S-1", "Ann", "True", "Anvil", "0", "1200", "Inspected", "False", a.Path, "6"},
                                New String() {first.TimeStamp.ToString(), first.Count, first.CycleRemaining, first.SIDstring, first.OperatorsName, first.ServiceEvent, first.ComponentID,
                                 first.ChangedFrom, first.ChangedTo, first.Reason, first.Archived, first.DBLink, first.DBVersion})
                   Assert.Equal({"10", "12", b.Path, "5"}, {rows(2).ChangedFrom, rows(2).ChangedTo, rows(2).DBLink, rows(2).DBVersion})
                   ' Only the row whose Field is CONNECTED goes to the daily-usage list.
                   Assert.Equal({rows(1)}, ConnectedLogsForDailyUsage)
               End Sub)
    End Sub

    <Fact>
    Sub RequalificationJournalSplitsHeaderAndDataRows()
        Dim db = New AdmDatabase("requal.data", "Cell R", "6")
        Dim i = 0
        ' Traced with i as the hour offset: Height/Width is header set 0 (hour 0), with data rows
        ' 1.20/2.30 (hour 1) and 1.21 (hour 2); Pull force is header set 1 (hour 3), with data row
        ' 55 (hour 4).
        For Each r In {({True, "Height", "Width"}), ({False, "1.20", "2.30"}), ({False, "1.21", Nothing}), ({True, "Pull force", Nothing}), ({False, "55", Nothing})}
            db.Row("RequalificationJournal", "Timestamp", Stamp.AddHours(i), "SID", "S-1", "MasterID", "M-1", "OperatorsName", "Ann", "ColumnNameChanged", r(0), "Column0", r(1), "Column1", r(2))
            i += 1
        Next
        ' A source that is no database comes first: it is left out, and the next one is still read.
        Dim broken = Path.Combine(AdmDatabase.Folder, "broken.data")
        ' This is plain text, so opening it as SQLite fails.
        File.WriteAllText(broken, "not a database")
        Ui.Run(Sub()
                   UseSources(db)
                   ' The broken file goes in first, after UseSources has replaced the list, so the
                   ' read has to get past it.
                   SourcePathsOnLocalHD.Insert(0, broken)
                   Window().HarvestDataFromRequalJournal()

                   Assert.Equal({"Height", "Pull force"}, ColumnHeadersJournalList.Select(Function(h) h.column0))
                   Assert.True(ColumnHeadersJournalList.All(Function(h) h.ColumnNameChanged))
                   Dim data = RequalificationJournalData
                   Assert.Equal({"1.20", "1.21", "55"}, data.Select(Function(d) d.column0))
                   ' Each data row points to the header set that came before it, so 55 belongs to
                   ' set 1.
                   Assert.Equal({0, 0, 1}, data.Select(Function(d) d.HeadersSetIndex))
                   Assert.Equal({"2.30", "M-1", "S-1", "Ann", "Cell R"}, {data(0).column1, data(0).MasterID, data(0).SIDstring, data(0).OperatorsName, data(0).CellName})
                   ' The first data row is the one written at hour offset 1, because the row at
                   ' offset 0 is a header.
                   Assert.Equal(Stamp.AddHours(1), data(0).TimeStamp)
               End Sub)
    End Sub

    <Fact>
    Sub LoadSourcePathsCopiesASourceAndDropsAMissingOne()
        Dim db = New AdmDatabase("cell1.data", "Cell 1", "6").Tool("S-1", "M-1", "Line 1", 1)
        ' This file is never created.
        Dim missing = Path.Combine(AdmDatabase.Folder, "gone.data")
        Ui.Run(Sub()
                   SaveSettings("", db.Path, missing)
                   Dim shown = MessageBoxes(AddressOf LoadSourcePaths)

                   ' The missing path gives exactly one message and drops out of both lists, while
                   ' the existing one stays.
                   Assert.Equal({"The FTO Software could not connect to: '" & missing & "' file. This database file will be excluded from the Data Sources List."}, shown)
                   Assert.Equal({db.Path}, SourcePaths)
                   Dim copy = Assert.Single(SourcePathsOnLocalHD)
                   ' The local copy is named after the full source path, with each "/" turned into
                   ' "$" after a backslash, so a path such as /tmp/fto-tests/cell1.data gives a
                   ' name ending in "\$tmp$fto-tests$cell1.data".
                   Assert.EndsWith("\" & db.Path.Replace("/", "$"), copy)
                   ' The copy's path is written with backslashes, so they are turned back into "/"
                   ' to read it here; its bytes must match the source.
                   Assert.Equal(File.ReadAllBytes(db.Path), File.ReadAllBytes(copy.Replace("\", "/")))
                   Settings.Reload()
                   ' After a reload from storage only the existing path remains, which shows the
                   ' drop was saved, not just applied in memory.
                   Assert.Equal({db.Path}, Settings.DataPaths.Cast(Of String))
               End Sub)
    End Sub
End Class
