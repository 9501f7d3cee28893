Imports System.Drawing
Imports System.IO
Imports FactoryToolingOverview

''' <summary>Issue 4: service history, connection log, requalification detail, their settings, save and print.</summary>
<Collection("UI")>
Public Class JournalViewTests

    ''' <summary>A ToolingEditsJournal row at noon, days back from today.</summary>
    Private Shared Function Edit(ByVal db As AdmDatabase, ByVal days As Integer, ByVal sid As String, ByVal masterId As String, ByVal field As String,
                                 ByVal service As Boolean, ByVal reason As String) As AdmDatabase
        ' Returns the same database so calls can nest. Count is 100 minus the days back, so older
        ' rows get lower counts: 5 days back gives Count 95 and a Timestamp of 12:00 five days
        ' before today.
        Return db.Row("ToolingEditsJournal", "Timestamp", Date.Today.AddDays(-days).AddHours(12), "Count", 100 - days, "SID", sid, "MasterID", masterId,
                      "OperatorsName", "Ann", "ServiceEvent", service, "Field", field, "ChangedTo", "x", "Reason", reason)
    End Function

    ''' <summary>Starts the main window, enables Pro as a valid key does, opens the view of item and runs body; then
    ''' returns to the applicator locator (which closes View Settings) so no view flag outlives the test.</summary>
    Private Shared Sub InView(ByVal item As Func(Of MainForm, ToolStripMenuItem), ByVal dbs() As AdmDatabase, ByVal body As Action(Of MainForm, DataGridView))
        ' The empty first argument gives the window no picture folder.
        WithMainWindow("", dbs, Sub(w)
                                    ' Resets the stored View Settings before the view opens, so a
                                    ' change left by another test cannot alter what this one sees.
                                    DefaultViewSettings()
                                    ' Without Pro the journal menu items stay disabled, as
                                    ' StartIsLiteAndListsTheSavedSource checks.
                                    Dialogs().KeyWindow.EnableProFeatures()
                                    Try
                                        item(w).PerformClick()
                                        ' The grid is searched for through all nested controls,
                                        ' and Single fails unless exactly one control has that
                                        ' name.
                                        body(w, CType(w.Controls.Find("OtherReportDataGridView", True).Single(), DataGridView))
                                    Finally
                                        ' This runs in Finally, so View Settings closes even when
                                        ' an assertion in body has failed.
                                        w.ADMasterIDToolStripMenuItem.PerformClick()
                                        ' A second reset is needed because Generate in body writes
                                        ' its values into the stored settings.
                                        DefaultViewSettings()
                                    End Try
                                End Sub)
    End Sub

    ''' <summary>The stored View Settings that these tests change, as they are by default.</summary>
    Private Shared Sub DefaultViewSettings()
        Settings.HSIDChecked = True
        Settings.IgnoreHistoryDataOlderThan_Days = 1050
        Settings.HighlightHistoryDataOlderThan_Days = 365
        ' Saving makes the stored file match the defaults as well as the in-memory values.
        Settings.Save()
    End Sub

    Private Shared Function Column(ByVal grid As DataGridView, ByVal name As String) As String()
        ' Returns the values of one column in the grid's row order, so the tests can check both
        ' content and sort order.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(name).Value)).ToArray()
    End Function

    <Fact>
    Sub ServiceHistoryOfThePickedAdmNewestFirstWithoutUntickedColumns()
        Dim a = New AdmDatabase("history-a.data", "Cell A", "6")
        ' The rows are added out of time order so that the sort is tested: M-1 gets rows 5, 2 and
        ' 9 days old, and M-2 gets one 4-day row in Cell A.
        Edit(Edit(Edit(Edit(a, 5, "S-1", "M-1", "Anvil", True, "a5"), 2, "S-1", "M-1", "Anvil", True, "a2"), 9, "S-1", "M-1", "Anvil", True, "a9"), 4, "S-2", "M-2", "Punch", True, "a4")
        ' Source b adds two more M-2 rows in a second cell, so M-2's history spans both sources.
        Dim b = Edit(Edit(New AdmDatabase("history-b.data", "Cell B", "5"), 3, "S-2", "M-2", "Punch", True, "b3"), 1, "S-2", "M-2", "Punch", True, "b1")
        InView(Function(w) w.HistoryReportToolStripMenuItem, {a, b},
               Sub(w, grid)
                   ' Each MasterID is listed once across both sources.
                   Assert.Equal({"M-1", "M-2"}, Listed(w))
                   ' M-1 is picked first, and its rows come newest first: 2, then 5, then 9 days
                   ' old.
                   Assert.Equal({"a2", "a5", "a9"}, Column(grid, "Reason"))
                   w.ADMsViewListBox.SelectedIndex = 1
                   ' M-2 merges rows from both sources by time: b1 (1 day), b3 (3 days), a4 (4
                   ' days).
                   Assert.Equal({"b1", "b3", "a4"}, Column(grid, "Reason"))
                   ' Each row carries the cell name of the source it came from.
                   Assert.Equal({"Cell B", "Cell B", "Cell A"}, Column(grid, "Cell Name"))
                   Assert.Equal("M-2", w.MasterIDTextBox.Text)
                   Assert.Contains("SID", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))

                   Dim settings = Dialogs().HistoryReportSettings
                   ' Unticking takes effect only when Generate is clicked.
                   settings.HSIDCheckBox.Checked = False
                   settings.GenerateReportButton.PerformClick()
                   ' With SID dropped, 13 columns remain.
                   Assert.Equal(13, grid.ColumnCount)
                   Assert.DoesNotContain("SID", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                   ' Rebuilding the view keeps the same pick and the same rows.
                   Assert.Equal({"b1", "b3", "a4"}, Column(grid, "Reason"))
               End Sub)
    End Sub

    <Fact>
    Sub IncludeServicingOnlyOrConfigurationOnly()
        ' There are three kinds of row: an Anvil service row, a Force_Limit configuration row and
        ' a CONNECTED row that counts as neither, so it is hidden by unticking Other.
        Dim db = Edit(Edit(Edit(New AdmDatabase("include.data", "Cell I", "6"), 3, "S-1", "M-1", "Anvil", True, "serviced"),
                           2, "S-1", "M-1", "Force_Limit", False, "configured"), 1, "S-1", "M-1", "CONNECTED", False, "connected")
        InView(Function(w) w.HistoryReportToolStripMenuItem, {db},
               Sub(w, grid)
                   ' With every kind ticked, all three rows show, newest first.
                   Assert.Equal({"connected", "configured", "serviced"}, Column(grid, "Reason"))
                   Dim settings = Dialogs().HistoryReportSettings
                   settings.ConfigurationEventsCheckBox.Checked = False
                   settings.OtherEventsCheckBox.Checked = False
                   settings.GenerateReportButton.PerformClick()
                   Assert.Equal({"serviced"}, Column(grid, "Reason"))
                   ' The type string holds one letter for each kind that is ticked; S means
                   ' servicing only.
                   Assert.Equal("S", HistoryReportTypeString)
                   settings.ServicingEventsCheckBox.Checked = False
                   settings.ConfigurationEventsCheckBox.Checked = True
                   settings.GenerateReportButton.PerformClick()
                   Assert.Equal({"configured"}, Column(grid, "Reason"))
                   ' C means configuration only.
                   Assert.Equal("C", HistoryReportTypeString)
               End Sub)
    End Sub

    <Fact>
    Sub UpdateThatDropsThePickedAdmShowsTheFirst()
        ' M-1 has only a servicing row and M-2 only a CONNECTED row, so dropping Other leaves M-2
        ' with nothing to show.
        Dim db = Edit(Edit(New AdmDatabase("shrink.data", "Cell K", "6"), 2, "S-1", "M-1", "Anvil", True, "serviced"),
                      1, "S-2", "M-2", "CONNECTED", False, "connected")
        InView(Function(w) w.HistoryReportToolStripMenuItem, {db},
               Sub(w, grid)
                   ' Picking the second entry shows M-2.
                   w.ADMsViewListBox.SelectedIndex = 1
                   Assert.Equal({"connected"}, Column(grid, "Reason"))
                   Dialogs().HistoryReportSettings.OtherEventsCheckBox.Checked = False
                   Dialogs().HistoryReportSettings.GenerateReportButton.PerformClick()
                   ' M-2 drops out of the list, and the view falls back to the first entry and its
                   ' rows.
                   Assert.Equal({"M-1"}, Listed(w))
                   Assert.Equal({"serviced"}, Column(grid, "Reason"))
               End Sub)
    End Sub

    <Fact>
    Sub IgnoredRowsLeftOutAndOldRowsBrown()
        ' The rows are 12, 8 and 2 days old. They are checked against an ignore limit of 10 days
        ' and a highlight limit of 5 days.
        Dim db = Edit(Edit(Edit(New AdmDatabase("ignore.data", "Cell G", "6"), 12, "S-1", "M-1", "Anvil", True, "12 days"),
                           8, "S-1", "M-1", "Anvil", True, "8 days"), 2, "S-1", "M-1", "Anvil", True, "2 days")
        InView(Function(w) w.HistoryReportToolStripMenuItem, {db},
               Sub(w, grid)
                   Dim settings = Dialogs().HistoryReportSettings
                   ' Both boxes hold days and are read on Generate.
                   settings.IgnoreDataOlderThanTextBox.Text = "10"
                   settings.HighlightDataOlderThanTextBox.Text = "5"
                   settings.GenerateReportButton.PerformClick()
                   ' The 12-day row is older than 10 days, so it is left out.
                   Assert.Equal({"2 days", "8 days"}, Column(grid, "Reason"))
                   ' The 8-day row is older than 5 days and turns brown; the 2-day row stays
                   ' black.
                   Assert.Equal({Color.Black, Color.Brown}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.ForeColor))
               End Sub)
    End Sub

    <Fact>
    Sub ConnectionLogHoldsOnlyConnectedRows()
        ' Only M-1 has CONNECTED rows; M-2 has only a configuration row.
        Dim db = Edit(Edit(Edit(Edit(New AdmDatabase("connection.data", "Cell C", "6"), 4, "S-1", "M-1", "CONNECTED", False, "first"),
                                3, "S-1", "M-1", "Anvil", True, "serviced"), 2, "S-1", "M-1", "CONNECTED", False, "second"),
                      1, "S-2", "M-2", "Force_Limit", False, "configured")
        InView(Function(w) w.ConnectionLogToolStripMenuItem, {db},
               Sub(w, grid)
                   ' An ADM with no connection rows is not listed in this view.
                   Assert.Equal({"M-1"}, Listed(w))
                   ' The two CONNECTED rows appear newest first: 2 days, then 4 days.
                   Assert.Equal({"second", "first"}, Column(grid, "Reason"))
                   Assert.Equal({"CONNECTED", "CONNECTED"}, Column(grid, "Field"))
                   Assert.Equal("CL", HistoryReportTypeString)
                   ' The Include choices are switched off because this view fixes the kind of row
                   ' it shows.
                   Assert.False(Dialogs().HistoryReportSettings.IncludeGroupBox.Enabled)
                   ' Hide Settings hides and shows View Settings, its text naming the next action.
                   w.HideSettingsToolStripMenuItem.PerformClick()
                   Assert.False(Dialogs().HistoryReportSettings.Visible)
                   Assert.Equal("Show Settings", w.HideSettingsToolStripMenuItem.Text)
                   w.HideSettingsToolStripMenuItem.PerformClick()
                   Assert.True(Dialogs().HistoryReportSettings.Visible)
                   Assert.Equal("Hide Settings", w.HideSettingsToolStripMenuItem.Text)
               End Sub)
    End Sub

    <Fact>
    Sub RequalificationRowsOfThePickedAdmUnderTheirHeaderSets()
        Dim db As New AdmDatabase("requal.data", "Cell R", "6")
        ' A row with ColumnNameChanged True is a header row. Its Column0 and Column1 give the
        ' names for the value rows after it.
        Dim requal = Sub(days As Integer, sid As String, masterId As String, header As Boolean, c0 As String, c1 As String) _
                         db.Row("RequalificationJournal", "Timestamp", Date.Today.AddDays(-days).AddHours(12), "SID", sid, "MasterID", masterId,
                                "OperatorsName", "Bo", "ColumnNameChanged", header, "Column0", c0, "Column1", c1)
        ' M-1 gets a header set 10 days back, values at 9, a new header set at 6 and values at 5.
        requal(10, "S-1", "M-1", True, "Force", "Height")
        requal(9, "S-1", "M-1", False, "100", "2.1")
        ' M-2's only value row, 8 days old, falls between M-1's two header sets.
        requal(8, "S-2", "M-2", False, "300", "9.0")
        requal(6, "S-1", "M-1", True, "Pull", "Width")
        requal(5, "S-1", "M-1", False, "120", "2.3")
        InView(Function(w) w.RequalificationJournalToolStripMenuItem, {db},
               Sub(w, grid)
                   Assert.Equal({"M-1", "M-2"}, Listed(w))
                   ' The requalification view has 33 columns.
                   Assert.Equal(33, grid.ColumnCount)
                   ' Header rows are not listed, and the values come newest first. Column names
                   ' here are column0 and CellName, unlike the history view.
                   Assert.Equal({"120", "100"}, Column(grid, "column0"))
                   Assert.Equal({"Cell R", "Cell R"}, Column(grid, "CellName"))
                   Dim headers = Function(row As Integer)
                                     ' Clearing the current cell first makes the next assignment a
                                     ' real change, so the header texts are refreshed even if that
                                     ' cell was already current.
                                     grid.CurrentCell = Nothing
                                     grid.CurrentCell = grid.Rows(row).Cells(0)
                                     ' Grid columns 3 and 4 show the Column0 and Column1 data, so
                                     ' their header texts name the set of the current row.
                                     Return {grid.Columns(3).HeaderText, grid.Columns(4).HeaderText}
                                 End Function
                   ' The 9-day row, with value 100, comes after the Force/Height header set of day
                   ' 10.
                   Assert.Equal({"Force", "Height"}, headers(1))
                   ' The 5-day row, with value 120, comes after the newer Pull/Width header set.
                   Assert.Equal({"Pull", "Width"}, headers(0))
                   w.ADMsViewListBox.SelectedIndex = 1
                   Assert.Equal({"300"}, Column(grid, "column0"))
                   ' M-2's 8-day row is older than the Pull header of day 6, so it takes the
                   ' Force/Height names.
                   Assert.Equal({"Force", "Height"}, headers(0))
                   ' Highlight text that is no number changes no limit, on a pick or on Update.
                   Dim settings = Dialogs().HistoryReportSettings
                   settings.HighlightDataOlderThanTextBox.Text = "abc"
                   w.ADMsViewListBox.SelectedIndex = 0
                   ' The pick still lists both of M-1's rows.
                   Assert.Equal({"120", "100"}, Column(grid, "column0"))
                   settings.GenerateReportButton.PerformClick()
                   Assert.Equal({"M-1", "M-2"}, Listed(w))
                   ' The stored highlight limit keeps its default of 365 days.
                   Assert.Equal(365L, Program.Settings.HighlightHistoryDataOlderThan_Days)
               End Sub)
    End Sub

    <Fact>
    Sub SaveWritesEachShownRow()
        ' The rows are 400, 3 and 1 days old. 400 days is under the 1050-day ignore limit but over
        ' the 365-day highlight limit, so all three show and the oldest is brown.
        Dim db = Edit(Edit(Edit(New AdmDatabase("save.data", "Cell V", "6"), 400, "S-1", "M-1", "Anvil", True, "old"),
                           3, "S-1", "M-1", "Anvil", True, "serviced"), 1, "S-1", "M-1", "Force_Limit", False, "configured")
        Dim file = Path.Combine(AdmDatabase.Folder, "history.rtf")
        InView(Function(w) w.HistoryReportToolStripMenuItem, {db},
               Sub(w, grid)
                   Assert.Equal(3, grid.RowCount)
                   ' Mono's dialog starts in the last folder of ~/.mono/mwf_config (shared, possibly gone) and refuses a
                   ' file name while its folder does not exist: it starts in the tests' folder, as a user would go there.
                   Dialogs().PriorityReportViewer.ReportSaveDialog.InitialDirectory = AdmDatabase.Folder
                   ' Collects the message boxes raised while the dialog's accept button is
                   ' clicked; any message would mean the file name was refused.
                   Dim refusals As List(Of String) = Nothing
                   Assert.True(Answering("DialogForm", Sub(dialog)
                                                           ' The editable combo box is the dialog's file-name
                                                           ' field.
                                                           dialog.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                                           refusals = MessageBoxes(AddressOf CType(dialog.AcceptButton, Button).PerformClick)
                                                           ' If the accept left the dialog open, closing it
                                                           ' ends its modal loop so the test cannot hang.
                                                           If dialog.Visible Then dialog.Close()
                                                       End Sub, AddressOf w.SaveToolStripMenuItem.PerformClick))
                   Assert.Empty(refusals)
                   Dim rtf = IO.File.ReadAllText(file)
                   For Each row As DataGridViewRow In grid.Rows
                       ' A backslash, as in the path of the source's copy, is written as RTF's \\.
                       Dim at = rtf.IndexOf(String.Concat(row.Cells.Cast(Of DataGridViewCell).Select(Function(c) If(CStr(c.Value), "").Replace("\", "\\") & "\cell ")))
                       ' The position must be above zero because the RTF header comes before any
                       ' row.
                       Assert.True(at > 0, "row " & row.Index)
                       ' A brown row's table begins with \cf3 (brown); the one before it ends with \cf0.
                       Assert.Equal(row.DefaultCellStyle.ForeColor = Color.Brown, rtf.LastIndexOf("\cf3", at) > rtf.LastIndexOf("\cf0", at))
                   Next
                   ' The code matches the defaults: the letters for the ticked kinds, 1050 days
                   ' ignored and 365 days highlighted.
                   Assert.Contains("Report settings code: SCO, 1050I, 365H.", rtf)
               End Sub)
    End Sub

    <Fact>
    Sub PrintPreviewRendersEveryPageAndEndsWithTheSettingsCode()
        Dim db As New AdmDatabase("print.data", "Cell P", "6")
        ' There is one row per day: 50 rows for M-1 and 26 for M-2.
        For day = 1 To 50
            Edit(db, day, "S-1", "M-1", "Anvil", True, "row " & day)
            If day <= 26 Then Edit(db, day, "S-2", "M-2", "Anvil", True, "row " & day)
        Next
        InView(Function(w) w.HistoryReportToolStripMenuItem, {db},
               Sub(w, grid)
                   Assert.Equal(50, grid.RowCount)
                   ' The preview is closed as soon as it appears. Answering must report that it
                   ' was found.
                   Assert.True(Answering("PrintPreviewDialog", Sub(preview) preview.Close(), AddressOf w.PrintPreviewToolStripMenuItem.PerformClick))
                   Assert.True(w.OtherReportPrintDocument.DefaultPageSettings.Landscape)

                   ' The pages as PreviewedPages reports them. 50 rows take two entries, against
                   ' the one entry for 26 rows below.
                   Assert.Equal({"True 2", "False 0"}, PreviewedPages(w.OtherReportPrintDocument, w))
                   ' 26 rows and the closing details fit on one page.
                   w.ADMsViewListBox.SelectedIndex = 1
                   Assert.Equal(26, grid.RowCount)
                   ' Rows filled after a preview keep their own colours.
                   Assert.Equal({Color.LemonChiffon, Color.LightBlue}, grid.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) r.DefaultCellStyle.BackColor))
                   Assert.Equal({"False 0"}, PreviewedPages(w.OtherReportPrintDocument, w))
               End Sub)
    End Sub
End Class
