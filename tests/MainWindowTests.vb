Imports System.Drawing
Imports System.IO
Imports FactoryToolingOverview

''' <summary>Issue 3: the main window's start, data sources, applicator locator, order by and pictures.</summary>
<Collection("UI")>
Public Class MainWindowTests

    <Fact>
    Sub StartIsLiteAndListsTheSavedSource()
        Dim db = New AdmDatabase("start.data", "Cell S", "6").Tool("S-1", "M-2", "Line 1", 10).Tool("S-2", "M-1", "Line 2", 20)
        WithMainWindow("", {db}, Sub(w)
                                     ' With no key the program is Lite, limited to 5 sources.
                                     Assert.Equal("Lite", SoftwareVersion)
                                     Assert.Equal(5S, MaxDBConnectionLimit)
                                     ' The Pro-only views are disabled.
                                     Assert.False(w.HistoryReportToolStripMenuItem.Enabled)
                                     Assert.False(w.ReportToolStripMenuItem.Enabled)
                                     Assert.Equal({db.Path}, SourcePaths)
                                     ' Tools are listed by Master ID, though the file holds M-2
                                     ' before M-1.
                                     Assert.Equal({"M-1", "M-2"}, Listed(w))
                                     ' The first listed entry is picked at start.
                                     Assert.Equal("M-1", w.MasterIDTextBox.Text)
                                 End Sub)
    End Sub

    <Fact>
    Sub DataSourcesOkSavesAndListsBothAndLiteRefusesASixth()
        Dim a = New AdmDatabase("sources-a.data", "Cell A", "6").Tool("S-1", "M-A1", "Line 1", 1).Tool("S-2", "M-A2", "Line 2", 2)
        Dim b = New AdmDatabase("sources-b.data", "Cell B", "5").OldTool("S-3", "M-B1", "Line 3", 3, "Anvil", 100)
        WithMainWindow("", {}, Sub(w)
                                   Assert.Empty(Listed(w))
                                   ' The paths are set directly, just as the dialog's own list
                                   ' would hold them.
                                   SourcePaths.AddRange({a.Path, b.Path})
                                   Dim dialog = Dialogs().DataSourceDialog
                                   dialog.Show()
                                   Assert.True(dialog.AddBtn.Enabled)
                                   ' OK with two readable sources raises no message box.
                                   Assert.Empty(MessageBoxes(AddressOf dialog.OK_Button.PerformClick))

                                   Assert.False(dialog.Visible)
                                   Assert.Equal({a.Path, b.Path}, Settings.DataPaths.Cast(Of String))
                                   Assert.Equal({"M-A1", "M-A2", "M-B1"}, Listed(w))
                                   ' Lite: at five sources Add is off, so no sixth can be added.
                                   SourcePaths.AddRange({"/c.data", "/d.data", "/e.data"})
                                   dialog = Dialogs().DataSourceDialog
                                   dialog.Show()
                                   Assert.False(dialog.AddBtn.Enabled)
                                   dialog.Cancel_Button.PerformClick()
                                   Assert.False(dialog.Visible)
                               End Sub)
    End Sub

    <Fact>
    Sub RemovingTheLastSourceThenCancelKeepsTheSavedSources()
        Dim a = New AdmDatabase("cancel-a.data", "Cell A", "6").Tool("S-1", "M-1", "Line 1", 1)
        Dim b = New AdmDatabase("cancel-b.data", "Cell B", "6").Tool("S-2", "M-2", "Line 2", 2)
        WithMainWindow("", {a, b}, Sub(w)
                                       Dim shown As String() = Nothing
                                       ' Answering runs this answer while ConnectTo holds the
                                       ' dialog open.
                                       Assert.True(Answering("DataSourceDialog", Sub(dialog)
                                                                                   Dim d = CType(dialog, DataSourceDialog)
                                                                                   d.DataSourcesListBox.SelectedIndex = 1
                                                                                   ' Click raises the list box's Click event, as a
                                                                                   ' mouse click would after the selection change.
                                                                                   Click(d.DataSourcesListBox)
                                                                                   d.RemoveBtn.PerformClick()
                                                                                   ' Records the list before Cancel, to show that the
                                                                                   ' removal really happened in the dialog.
                                                                                   shown = d.DataSourcesListBox.Items.Cast(Of String).ToArray()
                                                                                   d.Cancel_Button.PerformClick()
                                                                               End Sub, AddressOf w.ConnectToToolStripMenuItem.PerformClick))
                                       Assert.Equal({a.Path}, shown)
                                       ' Cancel restores the sources in memory, in the dialog and
                                       ' in the stored settings.
                                       Assert.Equal({a.Path, b.Path}, SourcePaths)
                                       Assert.Equal({a.Path, b.Path}, Dialogs().DataSourceDialog.DataSourcesListBox.Items.Cast(Of String))  ' as it opens again
                                       Assert.Equal({a.Path, b.Path}, Settings.DataPaths.Cast(Of String))
                                   End Sub)
    End Sub

    <Fact>
    Sub ReconnectWithoutTheSourceOfThePickedAdmShowsTheFirst()
        Dim a = New AdmDatabase("gone-a.data", "Cell A", "6").Tool("S-1", "M-1", "Line 1", 1).Tool("S-2", "M-2", "Line 2", 2)
        Dim b = New AdmDatabase("gone-b.data", "Cell B", "6").Tool("S-3", "M-3", "Line 3", 3)
        WithMainWindow("", {a, b}, Sub(w)
                                       ' Index 2 is M-3, the only tool from source b.
                                       w.ADMsViewListBox.SelectedIndex = 2
                                       File.Delete(b.Path)
                                       ' A missing source raises exactly one message box.
                                       Assert.Single(MessageBoxes(AddressOf w.ReconnectDataSourcesToolStripMenuItem.PerformClick))
                                       Assert.Equal({"M-1", "M-2"}, Listed(w))
                                       ' The pick falls back to the first entry because the picked
                                       ' ADM no longer exists.
                                       Assert.Equal(0, w.ADMsViewListBox.SelectedIndex)
                                       Assert.Equal("M-1", w.MasterIDTextBox.Text)
                                   End Sub)
    End Sub

    <Fact>
    Sub PickingAnAdmShowsItsDetailsAndComponents()
        ' Only S-2 has details. Its components sit in slots 1 and 4, with slots 2 and 3 left
        ' empty.
        Dim db = New AdmDatabase("locator.data", "Cell L", "6") _
            .Tool("S-1", "M-1", "Line 1", 100) _
            .Tool("S-2", "M-2", "Line 2", 2500, "Offset", 12, "IPAddress", "10.0.0.7", "Force_Limit", 80, "RequalificationOKFor", 900,
                  "MaintenanceOperatorID", "Ann", "Tag_2", "Blue", "ComponentName_1", "Anvil", "InspectionInterval_1", 5000, "InspectionOKFor_1", 4000,
                  "ReplacementInterval_1", 50000, "ReplacementOKFor_1", 47500, "ComponentName_4", "Punch", "InspectionInterval_4", 6000)
        WithMainWindow("", {db}, Sub(w)
                                     w.ADMsViewListBox.SelectedIndex = 1
                                     Assert.Equal({"M-2", "2500", "Line 2", "Cell L", db.Path, "6", "12", "10.0.0.7", "80", "900", "Ann", "Blue"},
                                                  {w.MasterIDTextBox.Text, w.MasterCountTextBox.Text, w.LastLocationTextBox.Text, w.ReportCellNameTextBox.Text,
                                                   w.DBPathTextBox.Text, w.DBVersionTextBox.Text, w.ViewOffSetTextBox.Text, w.IPAddressTextBox.Text,
                                                   w.ViewForceLimitTextBox.Text, w.CyclesToRequalificationTextBox.Text, w.MainOperatorNameTextBox.Text, w.AdditionalIDTextBox2.Text})
                                     ' Each component row reads: name, inspection interval,
                                     ' inspection OK for, replacement interval, replacement OK
                                     ' for. Empty slots are skipped, and Punch's unset values show
                                     ' as 0.
                                     Assert.Equal({"Anvil 5000 4000 50000 47500", "Punch 6000 0 0 0"},
                                                  Grid(w).Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
                                     ' Printing draws each cell in its row's colour.
                                     Assert.Equal({Color.Black, Color.Black}, Grid(w).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.ForeColor))
                                 End Sub)
    End Sub

    ''' <summary>The component grid (a Protected field of the form).</summary>
    Private Shared Function Grid(ByVal w As MainForm) As DataGridView
        Return CType(w.Controls.Find("OtherReportDataGridView", True).Single(), DataGridView)
    End Function

    <Fact>
    Sub OrderByMasterCountAndCellName()
        ' The counts are 100, 300 and 200 in cells C, A and B, so each order gives a different
        ' list.
        Dim dbs = {New AdmDatabase("order-1.data", "Cell C", "6").Tool("S-1", "M-1", "Line 1", 100),
                   New AdmDatabase("order-2.data", "Cell A", "6").Tool("S-2", "M-2", "Line 2", 300),
                   New AdmDatabase("order-3.data", "Cell B", "6").Tool("S-3", "M-3", "Line 3", 200)}
        WithMainWindow("", dbs, Sub(w)
                                    Assert.Equal({"M-1", "M-2", "M-3"}, Listed(w))
                                    w.ADMasterCountToolStripMenuItem.PerformClick()
                                    ' Ascending by count: 100, 200, 300.
                                    Assert.Equal({"M-1", "M-3", "M-2"}, Listed(w))
                                    ' Only the active order item shows an image.
                                    Assert.NotNull(w.ADMasterCountToolStripMenuItem.Image)
                                    Assert.Null(w.ADMasterIDToolStripMenuItem.Image)
                                    w.ADCellNameToolStripMenuItem.PerformClick()
                                    ' By cell name: A, B, C.
                                    Assert.Equal({"M-2", "M-3", "M-1"}, Listed(w))
                                    Assert.Equal("ADMs List sorted by Cell Name", w.ADMListLabel.Text)
                                End Sub)
    End Sub

    <Fact>
    Sub ReconnectReloadsTheSourceAndItsNewTools()
        Dim db = New AdmDatabase("reconnect.data", "Cell R", "6").Tool("S-1", "M-1", "Line 1", 1)
        WithMainWindow("", {db}, Sub(w)
                                     ' Adds a tool to the file after it has been loaded, so only a
                                     ' reload can show it.
                                     db.Tool("S-2", "M-2", "Line 2", 2)
                                     ' The copy of the first load is replaced, not refused.
                                     Assert.Empty(MessageBoxes(AddressOf w.ReconnectDataSourcesToolStripMenuItem.PerformClick))
                                     Assert.Equal({"M-1", "M-2"}, Listed(w))
                                     ' The reloaded source is stored once, not added again.
                                     Assert.Equal({db.Path}, Settings.DataPaths.Cast(Of String))
                                 End Sub)
    End Sub

    <Fact>
    Sub LocationPictureOfThePickedAdm()
        Dim pictures = Path.Combine(AdmDatabase.Folder, "pictures")
        Directory.CreateDirectory(pictures)
        Using picture As New Bitmap(8, 8)
            picture.Save(Path.Combine(pictures, "Line 7.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        File.WriteAllBytes(Path.Combine(pictures, "Line 3.jpg"), {})
        Dim db = New AdmDatabase("pictures.data", "Cell P", "6").Tool("S-1", "M-1", "Line 3", 1).Tool("S-2", "M-2", "Line 7", 2)
        ' The folder is given with a trailing separator, so the picture path is the folder, then
        ' the location, then .jpg.
        WithMainWindow(pictures & Path.DirectorySeparatorChar, {db}, Sub(w)
                                                 ' The first ADM's picture can't be decoded: the box shows its error image.
                                                 Assert.Same(w.LogoPictureBox.ErrorImage, w.LogoPictureBox.Image)
                                                 ' A mouse click raises SelectedIndexChanged and Click, one after the other.
                                                 w.ADMsViewListBox.SelectedIndex = 1
                                                 Click(w.ADMsViewListBox)
                                                 Assert.Equal(Path.Combine(pictures, "Line 7.jpg"), w.LogoPictureBox.ImageLocation)
                                                 ' The loaded image has the size of the saved bitmap.
                                                 Assert.Equal(New Size(8, 8), w.LogoPictureBox.Image.Size)
                                                 Assert.Equal("Picture source: " & pictures & Path.DirectorySeparatorChar, w.PictureSourceLabel.Text)
                                             End Sub)
    End Sub
End Class
