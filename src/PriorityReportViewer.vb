''' <summary>
''' Shows a report in a grid and turns it into an RTF file or printed pages. Saving runs
''' SaveReportToFile, then PriorityReportStructure or MainForm.OtherReportStructure, then
''' SaveAReport. The builders assemble the text in the shared RTFString through RTFHeader,
''' ColumnAssociation and RTFTableString, and SaveAReport writes whatever RTFString holds at that
''' point. Printing and preview share PriorityReportPrintDocument, whose PrintPage handler draws
''' rows page by page, keeps its place between calls in mRow, mPage and NumberOfPages, and takes the
''' page count from PageTotal. Closing or Exit shows MainForm again and has it regenerate its
''' report, and the view menu items hand control to MainForm.PreSetReportView.
''' </summary>
Public Class PriorityReportViewer

    ''' <summary>
    ''' Chooses the builder SaveReportToFile uses: True selects PriorityReportStructure and False
    ''' selects MainForm.OtherReportStructure. Load and this window's Save set it, and closing, Exit
    ''' and every completed build clear it.
    ''' </summary>
    Private PriorityRep As Boolean
    ''' <summary>
    ''' Appended verbatim into the RTF body by PriorityReportStructure, so it must be valid RTF
    ''' text: \line and \par end the line and the paragraph after the sentence. Printing draws its
    ''' own translated sentence and does not read this field.
    ''' </summary>
    Public DisclaimerText As String = "This report is provided for illustration purposes only \line\par"

    ''' <summary>
    ''' Passes straight through to the grid. The grid is what both saving and printing read, so data
    ''' bound here feeds both outputs.
    ''' </summary>
    Public Property DataSource() As Object
        Get
            Return PriorityReportDataGridView.DataSource
        End Get
        Set(ByVal value As Object)
            PriorityReportDataGridView.DataSource() = value
        End Set
    End Property
    ''' <summary>
    ''' Passes straight through to the grid's DataMember, which names the list inside DataSource
    ''' that the grid shows.
    ''' </summary>
    Public Property DataMember() As String
        Get
            Return PriorityReportDataGridView.DataMember
        End Get
        Set(ByVal value As String)
            PriorityReportDataGridView.DataMember() = value
        End Set
    End Property

    ''' <summary>
    ''' The close is not cancelled. PriorityRep is cleared so that a later save made from MainForm
    ''' uses its own builder. MainForm then regenerates its report, receiving its
    ''' ADMasterIDToolStripMenuItem as the argument.
    ''' </summary>
    Private Sub PriorityReportViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MainForm.Visible = True
        PriorityRep = False
        Me.Visible = False
        MainForm.GenerateReportOtherThanPriority(MainForm.ADMasterIDToolStripMenuItem)

    End Sub

    ''' <summary>
    ''' Repeats the FormClosing steps but only hides the form instead of closing it.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        MainForm.Visible = True
        PriorityRep = False
        Me.Visible = False
        MainForm.GenerateReportOtherThanPriority(MainForm.ADMasterIDToolStripMenuItem)

    End Sub

    ''' <summary>
    ''' Marks the window as the priority report on each load and enables the purchasing and
    ''' shopping-list views from EnablePurchasingRep before calling
    ''' MainForm.PriorityRepSettingsTranslationUpdate.
    ''' </summary>
    Private Sub PriorityReportViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PriorityRep = True
        PurchasingReportViewToolStripMenuItem.Enabled = EnablePurchasingRep
        ShoppingListToolStripMenuItem.Enabled = EnablePurchasingRep
        MainForm.PriorityRepSettingsTranslationUpdate()
    End Sub

    ''' <summary>
    ''' PriorityRep is set again because every build clears it; without this the save would build
    ''' MainForm's report.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        PriorityRep = True
        SaveReportToFile()

    End Sub
    ''' <summary>
    ''' Public so MainForm can call it directly; in that case PriorityRep is False and
    ''' MainForm.OtherReportStructure builds the text. Example: a time text shaped "dd/MM/yyyy
    ''' HH:mm:ss" yields the name "Report_Date_dd_MM_yyyy_Time_HH_mm_ss.rtf".
    ''' </summary>
    Public Sub SaveReportToFile()
        Dim ixdot As Short, ixslash As Short, ixspace As Short, ixcolon As Short
        Dim datestring As String

        ' Format file name to a datestyle string
        datestring = "Report_Date_" & CStr(Now())
        ' Look for separator chars, replace with "_"
        ixdot = InStr(datestring, ".")
        ixslash = InStr(datestring, "/")
        ixspace = InStr(datestring, " ")
        ixcolon = InStr(datestring, ":")
        ' Where the culture writes the date with dots, everything from the first dot onward is
        ' dropped, so the name keeps only what came before it.
        If ixdot > 0 Then datestring = Strings.Left(datestring, ixdot - 1)
        If ixslash > 0 Then datestring = Replace(datestring, "/", "_")
        If ixspace > 0 Then datestring = Replace(datestring, " ", "_Time_")
        If ixcolon > 0 Then datestring = Replace(datestring, ":", "_")
        ' Both dialogs get the same name, extension, filter and title. Only ReportSaveDialog is
        ' shown; ReportOpenDialog.FileName then just holds the chosen path.
        ReportOpenDialog.FileName = datestring & ".rtf"
        ReportSaveDialog.FileName = datestring & ".rtf"
        ReportOpenDialog.Title = "Save file"
        ReportSaveDialog.Title = "Save file"
        ' From here on, any error, including one while writing the file, ends the method with a
        ' message.
        On Error GoTo AllDone

        ReportOpenDialog.DefaultExt = "rtf"
        ReportSaveDialog.DefaultExt = "rtf"
        ReportOpenDialog.Filter = "ADM Report (.rtf)|*.rtf"
        ReportSaveDialog.Filter = "ADM Report (.rtf)|*.rtf"
        ReportOpenDialog.ShowReadOnly = False
        ReportOpenDialog.CheckPathExists = True
        ReportSaveDialog.CheckPathExists = True
        ' The dialog asks before replacing an existing file. SaveAReport itself opens with
        ' FileMode.Create and truncates without asking.
        ReportSaveDialog.OverwritePrompt = True
        ' Cancel returns before anything is built, so RTFString and PriorityRep keep their values.
        If ReportSaveDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        ReportOpenDialog.FileName = ReportSaveDialog.FileName
        ' An empty path also returns without building or writing.
        If Len(ReportOpenDialog.FileName) = 0 Then
            Exit Sub
        End If
        ' PriorityRep is set by this window's own Save and cleared after each save, so the main
        ' window's Save builds through MainForm.OtherReportStructure.
        If PriorityRep = True Then
            PriorityReportStructure()
        Else
            MainForm.OtherReportStructure()
        End If
        ' Cleared once building returns and before writing, so the next save uses MainForm's
        ' builder unless this window's Save sets the flag again.
        PriorityRep = False
        SaveAReport(ReportOpenDialog.FileName)
' Reached both by falling through after a successful write, where Err.Number is 0 and no message
' appears, and by any error jumping here.
AllDone:
        If Err.Number <> 0 Then MsgBox(MainForm.TranslateInfoText("The report could not be saved") & ": " & Err.Description, MsgBoxStyle.Exclamation)
    End Sub
    ''' <summary>
    ''' Writes the shared RTFString rather than anything passed in, so it must run after one of the
    ''' builders. FileMode.Create makes a new file or truncates an existing one. The Finally closes
    ''' the stream even when conversion or Write throws, and the exception still reaches
    ''' SaveReportToFile's error handler.
    ''' </summary>
    Private Sub SaveAReport(ByRef pathname As String)
        Dim savedreportfile As System.IO.FileStream
        Dim bytestream() As Byte

        savedreportfile = System.IO.File.Open(pathname, IO.FileMode.Create)
        Try
            bytestream = StringBytes(RTFString)
            savedreportfile.Write(bytestream, 0, bytestream.Length)
        Finally
            savedreportfile.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Produces one byte per character from Asc, so the file holds single-byte text. For example,
    ''' "{\rtf" becomes the five bytes 123, 92, 114, 116, 102. An empty string gives a zero-length
    ''' array. An Asc value outside 0 to 255 makes CByte throw, which ends the save with
    ''' SaveReportToFile's message.
    ''' </summary>
    Private Shared Function StringBytes(ByRef mystring As String) As Byte()
        Dim mycount, iCounter As Integer
        Dim charBytes() As Byte

        mycount = mystring.Length
        ReDim charBytes(mycount - 1)
        For iCounter = 1 To mycount
            charBytes(iCounter - 1) = CByte(Asc(Mid(mystring, iCounter, 1)))
        Next
        Return charBytes
    End Function

    ''' <summary>
    ''' Starts a new document by assigning the RTF prolog to RTFString, which discards anything
    ''' built earlier, and returns it. Font 0 (Arial) at \fs30, which is 15 pt since sizes are
    ''' half-points, sets the bold heading. Font 1 at \fs18 (9 pt) is left active for the body.
    ''' Colour-table indices 1, 2 and 3 are red, orange and brown, which ColumnAssociation selects
    ''' with \cf1 to \cf3.
    ''' </summary>
    Public Function RTFHeader(ByVal heading As String) As String
        RTFString = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fswiss\fcharset0 Arial;}{\f1\fnil\fcharset0 Microsoft Sans Serif;}}"
        RTFString &= "Saved on: " & CStr(Now) & "\par "
        RTFString &= "\uc1\pard\b\f0\fs30 " & heading & "\b0\par "
        RTFString &= "{\colortbl ;\red255\green0\blue0; \red255\green165\blue0; \red165\green42\blue42;}"
        RTFString &= "\f1\fs18 "
        RTFHeader = RTFString
    End Function
    ''' <summary>
    ''' Expects pairs of arguments: a column text followed by its width in twips. An odd count makes
    ''' columns(iCounter + 1) fall out of range. Replaces RTFString with the table text and returns
    ''' it: one bold row of the texts, then a second row definition with the same cell edges.
    ''' </summary>
    Public Function RTFTableString(ByVal ParamArray columns() As String) As String
        Dim iCounter As Integer
        Dim totwidth As Integer
        RTFString = "\trowd\trgaph108\trleft-108\trbrdrl\brdrs\brdrw10 " & _
                    "\trbrdrt\brdrs\brdrw10 \trbrdrr\brdrs\brdrw10 " & _
                    "\trbrdrb\brdrs\brdrw10 " & _
                    "\trpaddl108\trpaddr108\trpaddfl3\trpaddfr3 "
        totwidth = 0
        ' \cellx takes a cell's right edge rather than its width, so widths are accumulated. Three
        ' widths of 1450 give \cellx1450, \cellx2900 and \cellx4350. Widths arrive as strings and
        ' go through CDbl before being added to the Integer total.
        For iCounter = 0 To UBound(columns) Step 2
            totwidth += CDbl(columns(iCounter + 1))
            RTFString &= "\clbrdrl\brdrw15\brdrs\clbrdrt\brdrw15\brdrs\clbrdrr\brdrw15\brdrs\clbrdrb\brdrw15\brdrs " & _
                    "\cellx" & CStr(totwidth)
        Next
        RTFString &= "\pard\intbl "
        RTFString &= "\b "
        For iCounter = 0 To UBound(columns) Step 2
            ' Backslashes are doubled first; escaping braces first would get their added
            ' backslashes doubled again. For example, "a{b}" becomes "a\{b\}" and "c\d" becomes
            ' "c\\d".
            RTFString &= Replace(Replace(Replace(columns(iCounter), "\", "\\"), "{", "\{"), "}", "\}") & "\cell "
        Next iCounter
        RTFString &= "\b0 "
        RTFString &= "\row "
        ' Rebuilds the row definition from the same widths, so the second row lines up with the
        ' first cell for cell.
        RTFString &= "\trowd\trgaph108\trleft-108\trbrdrl\brdrs\brdrw10 "
        RTFString &= "\trbrdrt\brdrs\brdrw10 \trbrdrr\brdrs\brdrw10 "
        RTFString &= "\trbrdrb\brdrs\brdrw10 "
        RTFString &= "\trpaddl108\trpaddr108\trpaddfl3\trpaddfr3 "
        totwidth = 0
        For iCounter = 0 To UBound(columns) Step 2
            totwidth += CDbl(columns(iCounter + 1))
            RTFString &= "\clbrdrl\brdrw15\brdrs\clbrdrt\brdrw15\brdrs\clbrdrr\brdrw15\brdrs\clbrdrb\brdrw15\brdrs " & _
                    "\cellx" & CStr(totwidth)
        Next
        RTFString &= "\pard\intbl "

        RTFTableString = RTFString
    End Function
    ''' <summary>
    ''' Builds the whole RTF document into RTFString. The header row comes from column Names, while
    ''' printing uses HeaderText; then each grid row becomes one ColumnAssociation table. Any
    ''' exception stops the rows early with a message, but the settings code and closing brace are
    ''' still appended.
    ''' </summary>
    Public Function PriorityReportStructure() As String
        Dim Value As List(Of String)
        Dim HeaderValue As List(Of String) = New List(Of String)
        Value = New List(Of String)
        ' Black maps to no colour word in ColumnAssociation, so the header row takes the default
        ' text colour.
        Dim TextColor As Color = Color.Black
        RTFString = RTFHeader("Engineering Report (Applicator Level Report)")
        RTFString &= "Using data collected by ADM software \par "
        RTFString &= DisclaimerText
        Try
            For x As Integer = 0 To PriorityReportDataGridView.Columns.Count - 1
                HeaderValue.Add(PriorityReportDataGridView.Columns(x).Name)
            Next x
            ' The header row goes through the same table path as the data rows, so with more than
            ' 16 columns the "too many" message appears for the header and again for every row.
            ColumnAssociation(HeaderValue, PriorityReportDataGridView.Columns.Count, TextColor)
            Dim I As Integer = 0
            Dim J As Integer = 0
            With (PriorityReportDataGridView)
                Do While I < .RowCount
                    Dim PrintRow As DataGridViewRow = .Rows(I)
                    ' J counts the cells collected into Value. When J reaches the last column
                    ' index, the whole row is emitted and the list emptied, so Value never holds
                    ' more than one row. For example, with 5 columns the cells at J = 0 to 4 are
                    ' added and the table is written at J = 4.
                    For Each Box As DataGridViewCell In PrintRow.Cells
                        Value.Add(CStr(If(IsDBNull(Box.Value), "", Box.Value)))
                        ' The row's DefaultCellStyle.ForeColor colours the whole row; fore colours
                        ' set on individual cells are not read.
                        TextColor = PriorityReportDataGridView.Rows(I).DefaultCellStyle.ForeColor
                        If J = PriorityReportDataGridView.Columns.Count - 1 Then
                            ColumnAssociation(Value, PriorityReportDataGridView.Columns.Count, TextColor)
                            Value.Clear()
                        End If
                        J += 1
                    Next
                    J = 0
                    I += 1
                Loop
                I = 0
            End With
        Catch ex As Exception
            ' An exception from reading cells or from ColumnAssociation, such as Value holding
            ' fewer items than Size, stops the rows here. Rows already appended stay in RTFString.
            MsgBox(MainForm.TranslateInfoText("The report is incomplete") & ": " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        RTFString &= "\pard\par "
        ' The same three strings make up the settings code in the printed closing footer, so saved
        ' and printed reports carry the same code.
        RTFString &= "Report settings code: " & ReportTypeCyclesString & ", " & ReportTypeDaysString & ", " & PrioritySettingsString & "."
        RTFString &= "\pard\par "

        ' Closes the group opened by RTFHeader. It is appended even after a caught exception, so
        ' the document still ends in a single group.
        RTFString &= "}"
        PriorityReportStructure = RTFString
    End Function
    ''' <summary>
    ''' Picks column widths in twips by column count and appends one coloured table row to
    ''' RTFString, returning the updated text. Value must hold at least Size items. Twelve to 16
    ''' columns share one width (16 × 650 = 10400, 12 × 890 = 10680), 8 to 11 use per-column widths,
    ''' and 1 to 7 use 1450 each (7 × 1450 = 10150).
    ''' </summary>
    Public Function ColumnAssociation(ByRef Value As List(Of String), ByVal Size As Integer, ByVal TextColor As Color) As String
        Dim Header As String = ""
        Dim Footer As String = "\cf0"
        Dim DefaultColumnWidth As Integer = 1450
        ' Only colours equal to Color.Red, Color.Orange or Color.Brown get a colour word, and any
        ' other leaves Header empty. Footer's \cf0 returns to the default colour after the row.
        If TextColor = Color.Red Then
            Header = "\cf1"
        End If
        If TextColor = Color.Orange Then
            Header = "\cf2"
        End If
        If TextColor = Color.Brown Then
            Header = "\cf3"
        End If
        ' Above 16 columns only the message shows and nothing is appended; Size 0 appends nothing.
        If Size > 16 Then MsgBox("To many columns to display...")
        ' Exactly one branch matches a given Size, and each passes text and width pairs to
        ' RTFTableString in the order it expects.
        If Size = 16 Then
            RTFString &= Header & RTFTableString(Value(0), 650, Value(1), 650, Value(2), 650, Value(3), 650, Value(4), 650, Value(5), 650, Value(6), 650, Value(7), 650, Value(8), 650, Value(9), 650, Value(10), 650, Value(11), 650, Value(12), 650, Value(13), 650, Value(14), 650, Value(15), 650) & Footer
        End If
        If Size = 15 Then
            RTFString &= Header & RTFTableString(Value(0), 700, Value(1), 700, Value(2), 700, Value(3), 700, Value(4), 700, Value(5), 700, Value(6), 700, Value(7), 700, Value(8), 700, Value(9), 700, Value(10), 700, Value(11), 700, Value(12), 700, Value(13), 700, Value(14), 700) & Footer
        End If
        If Size = 14 Then
            RTFString &= Header & RTFTableString(Value(0), 750, Value(1), 750, Value(2), 750, Value(3), 750, Value(4), 750, Value(5), 750, Value(6), 750, Value(7), 750, Value(8), 750, Value(9), 750, Value(10), 750, Value(11), 750, Value(12), 750, Value(13), 750) & Footer
        End If
        If Size = 13 Then
            RTFString &= Header & RTFTableString(Value(0), 800, Value(1), 800, Value(2), 800, Value(3), 800, Value(4), 800, Value(5), 800, Value(6), 800, Value(7), 800, Value(8), 800, Value(9), 800, Value(10), 800, Value(11), 800, Value(12), 800) & Footer
        End If
        If Size = 12 Then
            RTFString &= Header & RTFTableString(Value(0), 890, Value(1), 890, Value(2), 890, Value(3), 890, Value(4), 890, Value(5), 890, Value(6), 890, Value(7), 890, Value(8), 890, Value(9), 890, Value(10), 890, Value(11), 890) & Footer
        End If
        If Size = 11 Then
            ' These eleven widths sum to 10390 twips. The 8- to 10-column branches drop entries
            ' from this list; the 10-column widths sum to 9540.
            RTFString &= Header & RTFTableString(Value(0), 930, Value(1), 850, Value(2), 1050, Value(3), 960, Value(4), 960, Value(5), 970, Value(6), 860, Value(7), 840, Value(8), 900, Value(9), 920, Value(10), 1150) & Footer
        End If
        If Size = 10 Then
            RTFString &= Header & RTFTableString(Value(0), 930, Value(1), 1050, Value(2), 960, Value(3), 960, Value(4), 970, Value(5), 860, Value(6), 840, Value(7), 900, Value(8), 920, Value(9), 1150) & Footer
        End If
        If Size = 9 Then
            RTFString &= Header & RTFTableString(Value(0), 930, Value(1), 1050, Value(2), 960, Value(3), 970, Value(4), 860, Value(5), 840, Value(6), 900, Value(7), 920, Value(8), 1150) & Footer
        End If
        If Size = 8 Then
            RTFString &= Header & RTFTableString(Value(0), 930, Value(1), 1050, Value(2), 970, Value(3), 860, Value(4), 840, Value(5), 900, Value(6), 920, Value(7), 1150) & Footer
        End If
        If Size = 7 Then
            RTFString &= Header & RTFTableString(Value(0), DefaultColumnWidth, Value(1), DefaultColumnWidth, Value(2), DefaultColumnWidth, Value(3), DefaultColumnWidth, Value(4), DefaultColumnWidth, Value(5), DefaultColumnWidth, Value(6), DefaultColumnWidth) & Footer
        End If
        If Size = 6 Then
            RTFString &= Header & RTFTableString(Value(0), DefaultColumnWidth, Value(1), DefaultColumnWidth, Value(2), DefaultColumnWidth, Value(3), DefaultColumnWidth, Value(4), DefaultColumnWidth, Value(5), DefaultColumnWidth) & Footer
        End If
        If Size = 5 Then
            RTFString &= Header & RTFTableString(Value(0), DefaultColumnWidth, Value(1), DefaultColumnWidth, Value(2), DefaultColumnWidth, Value(3), DefaultColumnWidth, Value(4), DefaultColumnWidth) & Footer
        End If
        If Size = 4 Then
            RTFString &= Header & RTFTableString(Value(0), DefaultColumnWidth, Value(1), DefaultColumnWidth, Value(2), DefaultColumnWidth, Value(3), DefaultColumnWidth) & Footer
        End If
        If Size = 3 Then
            RTFString &= Header & RTFTableString(Value(0), DefaultColumnWidth, Value(1), DefaultColumnWidth, Value(2), DefaultColumnWidth) & Footer
        End If
        If Size = 2 Then
            RTFString &= Header & RTFTableString(Value(0), DefaultColumnWidth, Value(1), DefaultColumnWidth) & Footer
        End If
        If Size = 1 Then
            RTFString &= Header & RTFTableString(Value(0), DefaultColumnWidth) & Footer
        End If
        Return RTFString
    End Function
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim DResult As DialogResult
        ReportSetupDialog.Document = PriorityReportPrintDocument
        ReportPrintDialog.Document = PriorityReportPrintDocument

        ' Page margins are in hundredths of an inch, so 10 is a tenth of an inch on each side.
        ' Printing proceeds only when both the setup dialog and the print dialog return OK.
        ReportSetupDialog.PageSettings.Landscape = True
        ReportSetupDialog.PageSettings.Margins.Bottom = 10
        ReportSetupDialog.PageSettings.Margins.Left = 10
        ReportSetupDialog.PageSettings.Margins.Right = 10
        ReportSetupDialog.PageSettings.Margins.Top = 10
        DResult = ReportSetupDialog.ShowDialog()
        If DResult = DialogResult.OK Then
            DResult = ReportPrintDialog.ShowDialog
            If DResult = DialogResult.OK Then
                ' The print preview leaves its own controller on the document.
                PriorityReportPrintDocument.PrintController = New Printing.StandardPrintController
                PriorityReportPrintDocument.Print()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The pages that printing grid takes: the rows that fit under the header and above the
    ''' 30-unit footer band, as the page breaks of both print pages do, and one page more where the
    ''' closing footer (FooterHeight units) does not fit under the rows of the last page.
    ''' </summary>
    Public Shared Function PageTotal(ByVal grid As DataGridView, ByVal Bounds As Rectangle, ByVal FooterHeight As Integer) As Integer
        ' The height of a copy: under Mono, reading the template's own gives it a cell style that
        ' every row added later shares, and one row's colours would become all of theirs.
        Dim RowHeight As Integer = CType(grid.RowTemplate.Clone(), DataGridViewRow).Height
        ' Reserves the 30-unit page-count band and one row height for the column header. Example:
        ' a margin height of 830 with 22-unit rows gives (830 - 30) \ 22 - 1 = 35 rows per page.
        ' If only one whole row fits in the height minus 30, this is 0 and the Mod below throws
        ' DivideByZeroException.
        Dim RowsPerPage As Integer = (Bounds.Height - 30) \ RowHeight - 1
        Dim LastPageRows As Integer = grid.RowCount Mod RowsPerPage
        ' Continuing the example, 100 rows give 100 \ 35 + 1 = 3 pages with 30 rows on the last.
        ' With Top 10 and Bottom 840, the check 10 + 31 × 22 + 90 = 782 stays within the page, so
        ' no page is added.
        PageTotal = grid.RowCount \ RowsPerPage + 1
        If LastPageRows > 0 And Bounds.Top + (LastPageRows + 1) * RowHeight + FooterHeight > Bounds.Bottom Then PageTotal += 1
    End Function

    ''' <summary>
    ''' Kept between PrintPage calls so each page resumes at the first row not yet drawn; set back
    ''' to 0 after the closing footer.
    ''' </summary>
    Dim mRow As Integer = 0 ' Index of printing row
    ''' <summary>
    ''' Zero-based count of finished pages, shown plus one in "Page n of N" and reset with the
    ''' closing footer.
    ''' </summary>
    Dim mPage As Integer = 0
    ''' <summary>
    ''' Recomputed by PageTotal on every page, using 90 as the closing footer height.
    ''' </summary>
    Dim NumberOfPages As Integer = 0
    ''' <summary>
    ''' The print document calls this once per page for as long as the previous call set
    ''' HasMorePages. Each call draws the column header, then rows from mRow until the next row plus
    ''' the 30-unit band would pass the bottom margin. It then writes "Page n of N" and asks for
    ''' another page. After the last row it draws the closing footer, or leaves it for one more page
    ''' when 90 units no longer fit.
    ''' </summary>
    Private Sub PrintReportDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PriorityReportPrintDocument.PrintPage
        ' Starts True on every call, so each page gets the header once, drawn before the first
        ' cell of its first row.
        Dim Heading As Boolean = True
        If e.HasMorePages = True Then
            mRow = 32 * mPage + 1
        End If

        Dim TextWidth As Integer = 0
        Dim DefaultWidth As Integer = 0
        ' LineLimit lays out only whole lines within each rectangle, and EllipsisCharacter marks
        ' text that was cut short.
        Dim StringFormat As New StringFormat(StringFormatFlags.LineLimit Or StringFormatFlags.NoClip)
        Dim Overflow As Boolean
        Dim sngTop As Single = e.MarginBounds.Top
        Dim pageGridView As DataGridView = PriorityReportDataGridView
        With StringFormat
            .LineAlignment = StringAlignment.Center
            .Trimming = StringTrimming.EllipsisCharacter
        End With
        NumberOfPages = PageTotal(pageGridView, e.MarginBounds, 90)
        Do While (mRow < pageGridView.RowCount)
            Dim Row As DataGridViewRow = pageGridView.Rows(mRow)
            Dim LeftEdge As Single = e.MarginBounds.Left
            Dim MaxCellHeight As Single = 0
            For Each Box As DataGridViewCell In Row.Cells
                ' Created per cell and disposed at the end of each pass. The fill comes from the
                ' cell's own Style, and the text colour from the row's DefaultCellStyle.
                Dim Brush As New SolidBrush(Box.Style.BackColor)
                Dim brushColor As New SolidBrush(Row.DefaultCellStyle.ForeColor)
                Dim LeftHeaderEdge As Single = e.MarginBounds.Left
                Dim headerHeight As Single = 0
                If Heading Then
                    For Each Cells As DataGridViewCell In Row.Cells
                        ' Sums the first row's cell widths and compares the total with
                        ' MarginBounds.Right, the x position of the right margin rather than its
                        ' width.
                        TextWidth += Cells.Size.Width
                    Next
                    If TextWidth >= e.MarginBounds.Right Then
                        Overflow = True
                        ' On overflow, every header and data column gets an equal share. For
                        ' example, a Right of 1090 across 10 columns gives 109 each.
                        DefaultWidth = CInt(e.MarginBounds.Right / pageGridView.Columns.Count)
                    End If
                    Dim iCounter As Integer = 0
                    For Each Box2 As DataGridViewCell In Row.Cells
                        If Not Overflow Then
                            DefaultWidth = Box2.Size.Width
                        End If
                        Dim HeaderRecRect As New RectangleF(LeftHeaderEdge, sngTop, DefaultWidth, Box2.Size.Height)
                        'Draw the section header
                        e.Graphics.FillRectangle(Brush, HeaderRecRect.Left, HeaderRecRect.Top, _
                        HeaderRecRect.Width, HeaderRecRect.Height)
                        e.Graphics.DrawRectangle(Pens.Black, HeaderRecRect.Left, HeaderRecRect.Top, _
                        HeaderRecRect.Width, HeaderRecRect.Height)
                        ' Cells are matched to columns by position through iCounter. Every header
                        ' cell is filled with the back colour of the first data cell on the page.
                        e.Graphics.DrawString(PriorityReportDataGridView.Columns(iCounter).HeaderText, pageGridView.Font, _
                                Brushes.Black, HeaderRecRect, StringFormat)
                        LeftHeaderEdge += HeaderRecRect.Width
                        ' MaxCellHeight is still 0 at this point, so headerHeight ends up as the
                        ' height of the last header cell.
                        headerHeight = Math.Max(MaxCellHeight, HeaderRecRect.Height)
                        iCounter += 1
                    Next
                    sngTop += headerHeight
                End If
                If Not Overflow Then
                    DefaultWidth = Box.Size.Width
                End If
                Dim RecRect As New RectangleF(LeftEdge, sngTop, DefaultWidth, Box.Size.Height)
                'Draw the cell data
                e.Graphics.FillRectangle(Brush, RecRect.Left, RecRect.Top, _
                    RecRect.Width, RecRect.Height)
                e.Graphics.DrawRectangle(Pens.Black, RecRect.Left, RecRect.Top, _
                    RecRect.Width, RecRect.Height)
                e.Graphics.DrawString(Box.FormattedValue.ToString, pageGridView.Font, _
                    brushColor, RecRect, StringFormat)

                ' Move left
                LeftEdge += RecRect.Width

                MaxCellHeight = Math.Max(MaxCellHeight, RecRect.Height)
                ' Cleared after the first cell, so later cells and rows on this page draw no
                ' header.
                Heading = False
                Brush.Dispose()
                brushColor.Dispose()
            Next
            'Move down
            sngTop += MaxCellHeight
            ' Increment the row index
            mRow += 1
            ' Tests whether one more row of the same height plus the 30-unit band would fit. If
            ' not, the page count is drawn just under the last row and the call returns with mRow
            ' already pointing at the next row.
            Dim bottom As Single = sngTop + MaxCellHeight + 30
            If bottom > e.MarginBounds.Bottom Then
                Dim bottomcenter As Single
                bottomcenter = sngTop
                ' Footer rectangles sit at a fixed x of 10 with width 800 instead of being taken
                ' from the margins.
                Dim PageCountFooter As New RectangleF(10, bottomcenter, 800, 30)
                e.Graphics.DrawString(MainForm.TranslateInfoText("Page") & " " & CStr(mPage + 1) & " " & _
                                      MainForm.TranslateInfoText("of") & " " & NumberOfPages, pageGridView.Font, Brushes.Black, _
                                      PageCountFooter, StringFormat)
                e.HasMorePages = True
                mPage += 1
                Exit Sub
            End If
        Loop ' mRow<pageGridView.RowCount

        ' Decides, after the last row, whether to ask for one more page: when the closing footer
        ' (90 units) does not fit under the rows, a further page carries only the footer.
        If sngTop + 90 > e.MarginBounds.Bottom Then
            Dim bottomcenter As Single
            bottomcenter = sngTop
            Dim PageCountFooter As New RectangleF(10, bottomcenter, 800, 30)
            e.Graphics.DrawString(MainForm.TranslateInfoText("Page") & " " & CStr(mPage + 1) & " " & _
                                  MainForm.TranslateInfoText("of") & " " & NumberOfPages, pageGridView.Font, Brushes.Black, _
                                  PageCountFooter, StringFormat)
            ' The next call finds mRow at RowCount, skips the row loop and so draws no header, and
            ' prints only the closing footer from the top margin.
            e.HasMorePages = True
            mPage += 1
            Exit Sub
        End If
        ' Reached once every row is drawn, and straight away for an empty grid.
        If mRow = pageGridView.RowCount Then
            Dim bottomcenter As Single
            bottomcenter = sngTop
            Dim ReportTime As New RectangleF(10, bottomcenter, 800, 30)
            e.Graphics.DrawString(MainForm.TranslateInfoText("Report printed on") & ": " & CStr(Date.Now), pageGridView.Font, Brushes.Black, _
                                      ReportTime, StringFormat)
            ' Footer lines step down 15 units each: print time, data source, red disclaimer,
            ' settings code, then page count. The page count starts 60 below the last row and its
            ' 30-unit box reaches 90, the height given to PageTotal.
            sngTop += 15
            bottomcenter = sngTop

            Dim ReportCopyrightBottom As New RectangleF(10, bottomcenter, 800, 30)
            e.Graphics.DrawString(MainForm.TranslateInfoText("Using data collected by") & " ADM Software (c) Garlemex Designs Ltd", pageGridView.Font, Brushes.Black, _
                                      ReportCopyrightBottom, StringFormat)
            sngTop += 15
            bottomcenter = sngTop
            Dim ReportCopyrightBottom2 As New RectangleF(10, bottomcenter, 800, 30)
            e.Graphics.DrawString(MainForm.TranslateInfoText("This report is provided for illustration purposes only"), pageGridView.Font, Brushes.Red, _
                                      ReportCopyrightBottom2, StringFormat)
            sngTop += 15
            bottomcenter = sngTop
            Dim ReportSetupString As New RectangleF(10, bottomcenter, 800, 30)
            e.Graphics.DrawString(MainForm.TranslateInfoText("Report settings code") & ": " & ReportTypeCyclesString & ", " & ReportTypeDaysString & ", " & PrioritySettingsString & _
                                  ".", pageGridView.Font, Brushes.Black, _
                                      ReportSetupString, StringFormat)
            sngTop += 15
            bottomcenter = sngTop
            Dim PageCountFooter As New RectangleF(10, bottomcenter, 800, 30)
            e.Graphics.DrawString(MainForm.TranslateInfoText("Page") & " " & CStr(mPage + 1) & " " & _
                                  MainForm.TranslateInfoText("of") & " " & NumberOfPages, pageGridView.Font, Brushes.Black, _
                                  PageCountFooter, StringFormat)
            ' Reset here so the next print or preview numbers from page 1 with a fresh total.
            mPage = 0
            NumberOfPages = 0
        End If
        ' Reached only on the final page; earlier pages return before this and keep their
        ' position.
        mRow = 0
        pageGridView = Nothing
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' Preview uses the same document and PrintPage handler, so it pages exactly like printing.
        ' With no setup dialog shown, the settings go straight onto DefaultPageSettings.
        ReportPrintPreviewDialog.Document = PriorityReportPrintDocument
        ReportPrintDialog.Document = PriorityReportPrintDocument

        ReportPrintPreviewDialog.Document.DefaultPageSettings.Landscape = True
        ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Bottom = 10
        ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Left = 10
        ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Right = 10
        ReportPrintPreviewDialog.Document.DefaultPageSettings.Margins.Top = 10
        ReportPrintPreviewDialog.ShowDialog()

    End Sub

    ''' <summary>
    ''' Toggles the settings window and relabels the menu item with the translated opposite action.
    ''' </summary>
    Private Sub ShowHideSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideSettingsToolStripMenuItem.Click
        If PriorityReportSettings.Visible = True Then
            HideSettingsToolStripMenuItem.Text = MainForm.TranslateInfoText("Show Settings")
            PriorityReportSettings.Visible = False
        Else
            HideSettingsToolStripMenuItem.Text = MainForm.TranslateInfoText("Hide Settings")
            ' Radio buttons are preselected before the window is shown, and Update then repaints
            ' it straight away.
            PriorityReportSettings.PreselectRadioButtons()
            PriorityReportSettings.Visible = True
            PriorityReportSettings.Update()
        End If
    End Sub


    ''' <summary>
    ''' Empties the grid's rows, then passes the clicked item through as sender to
    ''' MainForm.PreSetReportView.
    ''' </summary>
    Private Sub EngineeringReportViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EngineeringReportViewToolStripMenuItem.Click
        PriorityReportDataGridView.SelectAll()
        PriorityReportDataGridView.Rows.Clear()

        MainForm.PreSetReportView(sender, e)
    End Sub

    Private Sub PurchasingReportViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchasingReportViewToolStripMenuItem.Click
        PriorityReportDataGridView.SelectAll()
        PriorityReportDataGridView.Rows.Clear()

        MainForm.PreSetReportView(sender, e)
    End Sub

    Private Sub ShoppingListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShoppingListToolStripMenuItem.Click
        PriorityReportDataGridView.SelectAll()
        PriorityReportDataGridView.Rows.Clear()

        MainForm.PreSetReportView(sender, e)
    End Sub

    ''' <summary>
    ''' Unlike the other view items, this one leaves the grid's rows in place before handing over to
    ''' MainForm.
    ''' </summary>
    Private Sub MainReportViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainReportViewToolStripMenuItem.Click
        MainForm.PreSetReportView(sender, e)
    End Sub

End Class
