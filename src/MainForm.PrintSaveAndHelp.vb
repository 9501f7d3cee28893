Imports System.Drawing.Printing

Partial Public Class MainForm

    ''' <summary>
    ''' Draws one printed page of the other-report grid, and is called again for each further page
    ''' while HasMorePages is set. Progress between pages lives in the fields mRow (next grid row)
    ''' and mPage (zero-based page index). Both are reset once the closing details are drawn, so
    ''' that a preview followed by a real print starts again from row 0 and page 1.
    ''' </summary>
    Private Sub OtherReportPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles OtherReportPrintDocument.PrintPage
        ' This is local, so it starts True on every page, and column headers are repeated at the
        ' top of each page.
        Dim mbolPrintHeader As Boolean = True
        If e.HasMorePages Then
            mRow = 32 * mPage + 1
        End If
        ' LineLimit with EllipsisCharacter trimming keeps cell text inside its rectangle, cutting
        ' it with an ellipsis instead of spilling into neighbouring cells.
        Dim sf As New StringFormat(StringFormatFlags.LineLimit Or StringFormatFlags.NoClip)
        Dim y As Single = e.MarginBounds.Top
        Dim rect As RectangleF
        Dim dgv As DataGridView = OtherReportDataGridView
        sf.LineAlignment = StringAlignment.Center
        sf.Trimming = StringTrimming.EllipsisCharacter
        ' The closing details take 180 units.
        NumberOfPages = PriorityReportViewer.PageTotal(dgv, e.MarginBounds, 180)
        ' Rows are printed from mRow onward, so a page that breaks part way resumes at the first
        ' row not yet printed.
        While mRow < dgv.RowCount
            Dim row As DataGridViewRow = dgv.Rows(mRow)
            Dim x As Single = e.MarginBounds.Left
            Dim rowHeight As Single = 0
            For Each cell As DataGridViewCell In row.Cells
                Dim fillColor As New SolidBrush(cell.Style.BackColor)
                Dim textColor As New SolidBrush(row.DefaultCellStyle.ForeColor)
                Dim headerX As Single = e.MarginBounds.Left
                Dim headerHeight As Single = 0
                ' The header strip is drawn only before the first cell of the page's first row,
                ' because the flag is cleared after that cell. This pushes y down before that row
                ' is placed.
                If mbolPrintHeader Then
                    Dim i As Integer = 0
                    For Each headerCell As DataGridViewCell In row.Cells
                        Dim headerRect As New RectangleF(headerX, y, headerCell.Size.Width, headerCell.Size.Height)
                        e.Graphics.FillRectangle(fillColor, headerRect.Left, headerRect.Top, headerRect.Width, headerRect.Height)
                        e.Graphics.DrawRectangle(Pens.Black, headerRect.Left, headerRect.Top, headerRect.Width, headerRect.Height)
                        e.Graphics.DrawString(OtherReportDataGridView.Columns(i).HeaderText, dgv.Font, Brushes.Black, headerRect, sf)
                        headerX += headerRect.Width
                        headerHeight = Math.Max(rowHeight, headerRect.Height)
                        i += 1
                    Next
                    y += headerHeight
                End If
                ' Each cell keeps its on-screen width and height, so the printed columns line up
                ' with the header cells drawn from the same sizes.
                rect = New RectangleF(x, y, cell.Size.Width, cell.Size.Height)
                e.Graphics.FillRectangle(fillColor, rect.Left, rect.Top, rect.Width, rect.Height)
                e.Graphics.DrawRectangle(Pens.Black, rect.Left, rect.Top, rect.Width, rect.Height)
                e.Graphics.DrawString(cell.FormattedValue.ToString(), dgv.Font, textColor, rect, sf)
                x += rect.Width
                rowHeight = Math.Max(rowHeight, rect.Height)
                ' Cleared after the first cell, so the header is not drawn again on this page.
                mbolPrintHeader = False
                fillColor.Dispose()
                textColor.Dispose()
            Next
            ' The row advances by its tallest cell, so mixed cell heights never overlap the next
            ' row.
            y += rowHeight
            mRow += 1
            ' Room is kept for one more row of the same height plus the 30-unit page footer. For
            ' example, with a bottom margin of 800, y of 760 and rows 20 high, 760 + 20 + 30 = 810
            ' exceeds 800, so the footer is drawn and printing continues on a new page.
            If ((y + rowHeight + 30) > e.MarginBounds.Bottom) Then
                ' The footer sits right under the last row at a fixed x of 10, not at the bottom
                ' margin.
                Dim pagextd As RectangleF = New RectangleF(10, y, 800, 30)
                e.Graphics.DrawString(TranslateInfoText("Page") + " " + CStr(mPage + 1) + " " + TranslateInfoText("of") + " " + CStr(NumberOfPages), dgv.Font, Brushes.Black, pagextd, sf)
                e.HasMorePages = True
                mPage += 1
                Exit Sub
            End If
        End While
        'End of a page
        ' One more page carries the closing details when they do not fit under the rows.
        If y + 180 > e.MarginBounds.Bottom Then
            ' Exiting here skips the reset below and leaves mRow at RowCount. The next call
            ' therefore skips the row loop and prints only the closing details at the top of a
            ' fresh page.
            Dim pagextd As RectangleF = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Page") + " " + CStr(mPage + 1) + " " + TranslateInfoText("of") + " " + CStr(NumberOfPages), dgv.Font, Brushes.Black, pagextd, sf)
            e.HasMorePages = True
            mPage += 1
            Exit Sub
        End If
        ' The closing block is 11 lines spaced 15 apart: ten detail lines plus the page footer.
        ' The footer sits at y + 150 and its 30-high rectangle ends at y + 180, which matches the
        ' 180 units reserved above.
        If mRow = dgv.RowCount Then
            Dim detailsrect10 As RectangleF
            detailsrect10 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Master ID") + ": " + MasterIDTextBox.Text + "", dgv.Font, Brushes.Black, detailsrect10, sf)
            ' Each detail line moves down a fixed 15 units, whatever the font height.
            y += 15
            Dim detailsrect11 As RectangleF
            detailsrect11 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Additional ID") + ": " + AdditionalIDTextBox1.Text + "", dgv.Font, Brushes.Black, detailsrect11, sf)
            y += 15
            Dim detailsrect2 As RectangleF
            detailsrect2 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Additional ID") + ": " + AdditionalIDTextBox2.Text + "", dgv.Font, Brushes.Black, detailsrect2, sf)
            y += 15
            Dim detailsrect3 As RectangleF
            detailsrect3 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Additional ID") + ": " + AdditionalIDTextBox3.Text + "", dgv.Font, Brushes.Black, detailsrect3, sf)
            y += 15
            Dim detailsrect4 As RectangleF
            detailsrect4 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Additional ID") + ": " + AdditionalIDTextBox4.Text + "", dgv.Font, Brushes.Black, detailsrect4, sf)
            y += 15
            Dim detailsrect5 As RectangleF
            detailsrect5 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Additional ID") + ": " + AdditionalIDTextBox5.Text + "", dgv.Font, Brushes.Black, detailsrect5, sf)
            y += 15
            Dim detailsrect1 As RectangleF
            detailsrect1 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Report printed on") + ": " + CStr(Date.Now), dgv.Font, Brushes.Black, detailsrect1, sf)
            y += 15
            Dim detailsrect6 As RectangleF
            detailsrect6 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("Using data collected by") + " ADM Software (c) Garlemex Designs Ltd", dgv.Font, Brushes.Black, detailsrect6, sf)
            y += 15
            Dim detailsrect7 As RectangleF
            detailsrect7 = New RectangleF(10, y, 800, 30)
            e.Graphics.DrawString(TranslateInfoText("This report is provided for illustration purposes only"), dgv.Font, Brushes.Red, detailsrect7, sf)
            y += 15
            Dim detailsrect8 As RectangleF
            detailsrect8 = New RectangleF(10, y, 800, 30)
            ' These are the same settings code values that the RTF export appends, so the printed
            ' and saved reports can be matched.
            e.Graphics.DrawString(TranslateInfoText("Report settings code") + ": " + Globals.HistoryReportTypeString + ", " + IgnoreDataOlderThanValue + "I, " + HighlightDataOlderThanValue + "H.", dgv.Font, Brushes.Black, detailsrect8, sf)
            y += 15
            Dim pagentd As RectangleF
            pagentd = New RectangleF(10, y, 800, 30)
            ' The last page's footer, drawn after the details.
            e.Graphics.DrawString(TranslateInfoText("Page") + " " + CStr(mPage + 1) + " " + TranslateInfoText("of") + " " + CStr(NumberOfPages), dgv.Font, Brushes.Black, pagentd, sf)
            ' The counters are reset only after the final page, so the next print or preview
            ' counts pages from 1 again.
            mPage = 0
            NumberOfPages = 0
        End If
        ' This is reached only after the final page, because every page break exits earlier.
        mRow = 0
        dgv = Nothing
    End Sub

    ''' <summary>
    ''' The same document is attached to both the preview and the print dialogs, so printing from
    ''' the preview uses the same page handler and settings.
    ''' </summary>
    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        PriorityReportViewer.ReportPrintPreviewDialog.Document = OtherReportPrintDocument
        PriorityReportViewer.ReportPrintDialog.Document = OtherReportPrintDocument
        ' PageSettings margins are in hundredths of an inch, so these give margins of about a
        ' tenth of an inch on a landscape page.
        PriorityReportViewer.ReportPrintPreviewDialog.Document.DefaultPageSettings.Landscape = True
        PriorityReportViewer.ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Bottom = 15
        PriorityReportViewer.ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Left = 10
        PriorityReportViewer.ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Right = 10
        PriorityReportViewer.ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Top = 10
        ' The preview renders by raising PrintPage repeatedly, which drives the paging state
        ' described above.
        PriorityReportViewer.ReportPrintPreviewDialog.ShowDialog()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        PriorityReportViewer.SaveReportToFile()
    End Sub

    ''' <summary>
    ''' Builds the report as an RTF string in the shared RTFString field, which is overwritten at
    ''' the start of each call. The header and disclaimer come first, then one ColumnAssociation
    ''' call for the column names and one per grid row, then the settings code and the closing
    ''' brace.
    ''' </summary>
    Public Function OtherReportStructure() As String

        Dim lvwColumnHeader As List(Of String) = New List(Of String)
        Dim itemsList As List(Of String) = New List(Of String)
        Dim myColor As Color = Color.Black

        ' Assigning rather than appending discards any earlier report in the field.
        RTFString = PriorityReportViewer.RTFHeader(TranslateInfoText("Report generated using data collected by ADM Software"))
        RTFString += PriorityReportViewer.DisclaimerText
        Try
            For ColumnsNum = 0 To OtherReportDataGridView.Columns.Count - 1
                lvwColumnHeader.Add(OtherReportDataGridView.Columns(ColumnsNum).Name)
            Next
            ' The column-name row is sent with black text. Data rows use each row's own fore
            ' colour.
            PriorityReportViewer.ColumnAssociation(lvwColumnHeader, OtherReportDataGridView.Columns.Count, myColor)
            Dim rowCount = 0
            Dim cellCount = 0
            With OtherReportDataGridView
                While (rowCount < .RowCount)
                    Dim viewRow As DataGridViewRow = .Rows(rowCount)
                    For Each cell As DataGridViewCell In viewRow.Cells
                        ' DBNull cells become empty strings, because CStr would throw on DBNull.
                        itemsList.Add(CStr(If(IsDBNull(cell.Value), "", cell.Value)))
                        myColor = OtherReportDataGridView.Rows(rowCount).DefaultCellStyle.ForeColor
                        ' A row is flushed when its last column is reached. With 3 columns,
                        ' cellCount runs 0, 1, 2 and the row goes out at 2, after which the list
                        ' is cleared for the next row.
                        If cellCount = OtherReportDataGridView.Columns.Count - 1 Then
                            PriorityReportViewer.ColumnAssociation(itemsList, OtherReportDataGridView.Columns.Count, myColor)
                            itemsList.Clear()
                        End If
                        cellCount += 1
                    Next
                    cellCount = 0
                    rowCount += 1
                End While
                rowCount = 0
            End With
        Catch ex As Exception
            ' After an error the partial report is still closed and returned below, so the caller
            ' always gets a string that ends with the final brace.
            MsgBox(TranslateInfoText("The report is incomplete") + ": " + ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ' \pard resets paragraph formatting and \par ends the paragraph, which leaves an empty
        ' line.
        RTFString += "\pard\par " 'add an empty line
        RTFString += "Report settings code: " + Globals.HistoryReportTypeString + ", " + IgnoreDataOlderThanValue + "I, " + HighlightDataOlderThanValue + "H."
        RTFString += "\pard\par " 'add an empty line
        ' The closing brace ends the RTF group, so it must be the last text appended.
        RTFString += "}"

        Return RTFString

    End Function

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        CheckForUpdates()
    End Sub

    ''' <summary>
    ''' Compares a version string downloaded from the update server with Globals.ProdVersion. When
    ''' the server's version is newer and the user agrees, it downloads the installer files, starts
    ''' the setup program and exits the application.
    ''' </summary>
    Public Sub CheckForUpdates()

        Cursor.Current = Cursors.WaitCursor
        DownloadProgress.Text = TranslateInfoText("Checking website for available updates") + ". " + TranslateInfoText("Please wait") + "..."
        DownloadProgress.Show()
        DownloadProgress.Update()

        Dim rc As Integer
        ' When no network is available nothing is shown, and the progress window is simply hidden
        ' below.
        If My.Computer.Network.IsAvailable Then
            ' DownloadFile without the overwrite argument throws if the target exists, so the old
            ' copy is removed first. The installer files are cleared for the same reason.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\updates\fto_version.txt") = True Then
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath + "\updates\fto_version.txt", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            End If
            Try
                My.Computer.Network.DownloadFile("http://www.tooling-vendor.example/download/admsentry/ftoupdate/fto_version.txt", My.Application.Info.DirectoryPath + "\updates\fto_version.txt")
                Dim versionOnline As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath + "\updates\fto_version.txt").Trim
                ' Version.CompareTo compares component by component. Online "2.1.0" against
                ' "2.0.5" gives 1, an update, while equal versions give 0 and fall to the
                ' up-to-date message. A malformed version string throws, and the exception is
                ' caught below.
                rc = New Version(versionOnline).CompareTo(New Version(Globals.ProdVersion))
                If rc > 0 Then
                    DownloadProgress.Hide()
                    If (MsgBox(TranslateInfoText("A new FTO Software version") + " " + versionOnline + " " + TranslateInfoText("is available. Would you like to download and install it now") + "?", MsgBoxStyle.YesNo, TranslateInfoText("Product Update")) = MsgBoxResult.Yes) Then
                        DownloadProgress.Text = TranslateInfoText("Downloading updates") + ". " + TranslateInfoText("Please wait") + "..."
                        DownloadProgress.Show()
                        DownloadProgress.Update()
                        Dim TheFileExists As Boolean
                        TheFileExists = My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\updates\setup.exe")
                        If TheFileExists = True Then
                            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath + "\updates\setup.exe", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        End If
                        TheFileExists = My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\updates\factorytoolingoverview.msi")
                        If TheFileExists = True Then
                            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath + "\updates\factorytoolingoverview.msi", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        End If
                        My.Computer.Network.DownloadFile("http://www.tooling-vendor.example/download/admsentry/ftoupdate/setup.exe", My.Application.Info.DirectoryPath + "\updates\setup.exe")
                        My.Computer.Network.DownloadFile("http://www.tooling-vendor.example/download/admsentry/ftoupdate/factorytoolingoverview.msi", My.Application.Info.DirectoryPath + "\updates\factorytoolingoverview.msi")
                        ' The application exits right after starting setup, so the installer can
                        ' replace its files.
                        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\updates\setup.exe")
                        Application.Exit()
                    End If
                Else
                    DownloadProgress.Hide()
                    MsgBox(TranslateInfoText("You have the latest version of the software. No updates are needed") + ".", MsgBoxStyle.OkOnly, TranslateInfoText("Product up to date"))
                End If
            Catch ex As Exception
                ' Any failure, whether a download, a file operation or a version parse, ends in
                ' this one message.
                DownloadProgress.Hide()
                MsgBox(TranslateInfoText("Unable to communicate with the update server") + ". " + TranslateInfoText("Please go to") + " http://www.tooling-vendor.example/updates.html " + TranslateInfoText("to check for updates") + ".", MsgBoxStyle.Exclamation, "Product update")
            End Try
        End If
        ' This runs on every path, including after a caught error, so the progress window and wait
        ' cursor never stay up.
        DownloadProgress.Hide()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub UpgradeToFullVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeToFullVersionToolStripMenuItem.Click
        KeyWindow.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows a picture for a location name by looking in the chosen pictures folder. When none
    ''' exists there, it falls back to a default image in the program folder, then to logodropfile,
    ''' then to the picture box's error image. LastKnownLocation is only read.
    ''' </summary>
    Public Sub VisualizeTheLocation(ByRef LastKnownLocation As String)

        Dim imageExists As Boolean
        Dim sValue As String = Nothing
        Dim fileExtList As New List(Of String)
        fileExtList.Add(".gif")
        fileExtList.Add(".bmp")
        fileExtList.Add(".jpg")
        ' In Visual Basic, comparing a string with Nothing is also true for an empty string, so an
        ' unset or blank folder shows nothing.
        If LocationVisualizationPath = Nothing Then
            Exit Sub
        Else
            ' Extensions are tried in the order gif, bmp, jpg, and the first file that exists
            ' wins. For location "A12" the paths are folder + "A12.gif", then "A12.bmp", then
            ' "A12.jpg". The folder path must already end with a separator, which the folder setup
            ' adds.
            For Each fileExt As String In fileExtList
                sValue = LocationVisualizationPath & LastKnownLocation & fileExt
                imageExists = My.Computer.FileSystem.FileExists(sValue)
                If imageExists = True Then
                    Exit For
                End If
            Next fileExt
            ' If no extension matched, sValue still holds the .jpg path, so the flag, not sValue,
            ' decides.
            If imageExists = True Then
                Try
                    LogoPictureBox.ImageLocation = sValue
                Catch ex As Exception
                    ' The load waits for the picture, so a file that can't be decoded throws here.
                    LogoPictureBox.Image = LogoPictureBox.ErrorImage
                End Try
                PictureSourceLabel.Text = "Picture source: " & LocationVisualizationPath
            Else
                Dim NoImgPath As String
                NoImgPath = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "default_location.jpg"
                If My.Computer.FileSystem.FileExists(NoImgPath) Then
                    LogoPictureBox.ImageLocation = NoImgPath
                Else
                    If My.Computer.FileSystem.FileExists(logodropfile) Then
                        LogoPictureBox.ImageLocation = logodropfile
                    Else
                        LogoPictureBox.Image = LogoPictureBox.ErrorImage
                    End If

                End If
                ' The label is cleared because the fallback picture did not come from the pictures
                ' folder.
                PictureSourceLabel.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick the location pictures folder and saves it in the application settings, so
    ''' it persists between runs.
    ''' </summary>
    Private Sub LocationFolderSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationPicturesFolderToolStripMenuItem.Click
        LocationVisualizationFolderBrowserDialog.RootFolder = Environment.SpecialFolder.Desktop
        LocationVisualizationFolderBrowserDialog.SelectedPath = LocationVisualizationPath
        LocationVisualizationFolderBrowserDialog.Description = TranslateInfoText("Navigate to the 'Location Pictures' folder")
        LocationVisualizationFolderBrowserDialog.ShowNewFolderButton = False
        Dim Response As DialogResult
        Response = LocationVisualizationFolderBrowserDialog.ShowDialog()

        If Response = Windows.Forms.DialogResult.OK Then

            Dim NameOfTheFolder = LocationVisualizationFolderBrowserDialog.SelectedPath
            ' The trailing separator is needed because VisualizeTheLocation joins the folder and
            ' file name without adding one.
            LocationVisualizationPath = NameOfTheFolder + IO.Path.DirectorySeparatorChar
            My.Settings.LocationVisualizationPath = LocationVisualizationPath
            My.Settings.Save()

        End If
        ' This runs even when the dialog is cancelled, so the label shows the folder that is still
        ' in use.
        PictureSourceLabel.Text = TranslateInfoText("Picture source") + ": " + LocationVisualizationPath
    End Sub

    ''' <summary>
    ''' The picture-source label is visible only while the pointer is over the picture.
    ''' </summary>
    Private Sub LogoPictureBox_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogoPictureBox.MouseHover
        PictureSourceLabel.Visible = True
    End Sub

    Private Sub LogoPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogoPictureBox.MouseLeave
        PictureSourceLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the enquiry web page in the default browser. A "/" directory separator is taken to
    ''' mean a Unix-like system.
    ''' </summary>
    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineToolStripMenuItem.Click
        ' Mono's shell execute no longer hands a URL to xdg-open, so there it is called by name.
        If IO.Path.DirectorySeparatorChar = "/"c Then
            System.Diagnostics.Process.Start("xdg-open", "http://www.tooling-vendor.example/enquiry.html")
        Else
            System.Diagnostics.Process.Start("http://www.tooling-vendor.example/enquiry.html")
        End If
    End Sub

End Class
