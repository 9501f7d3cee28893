''' <summary>
''' Keeps a list of ".data" file paths in the shared SourcePaths collection, shows it through
''' DataSourcesListBox and caps it at MaxDBConnectionLimit entries. Add and Remove each unbind the
''' list box, change SourcePaths and then rebind it, so the display is rebuilt from the collection;
''' both then call LimitDBConnections to set the Add button. OK calls SaveSourcePaths, then
''' LoadSourcePaths, then either regenerates MainForm's Master ID report or blanks MainForm's list
''' and detail boxes, depending on whether SourcePaths is empty. Cancel only closes with a Cancel
''' result.
''' </summary>
Public Class DataSourceDialog
    Private Sub AddBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddBtn.Click
        Dim myFileDlg As New OpenFileDialog
        myFileDlg.Filter = "databases|*.data"
        myFileDlg.FilterIndex = 0
        myFileDlg.DefaultExt = "data"
        myFileDlg.DereferenceLinks = True
        myFileDlg.CheckPathExists = True
        myFileDlg.CheckFileExists = True
        myFileDlg.Multiselect = False
        DataSourcesListBox.BeginUpdate()
        ' The list box is unbound before SourcePaths changes and rebound afterwards, so it shows
        ' the collection's new contents.
        DataSourcesListBox.DataSource = Nothing

        ' The file dialog is always shown, and the limit is checked only after it closes. With a
        ' limit of 2 and two paths already held, 2 > 2 is false, so the chosen file is dropped.
        If myFileDlg.ShowDialog(Me) = DialogResult.OK AndAlso MaxDBConnectionLimit > SourcePaths.Count Then
            SourcePaths.Add(myFileDlg.FileName)
        End If
        myFileDlg.Dispose()
        DataSourcesListBox.DataSource = SourcePaths
        DataSourcesListBox.EndUpdate()
        ' Rebinding resets the selection, so Remove stays disabled until the user clicks an item
        ' again.
        RemoveBtn.Enabled = False
        LimitDBConnections()


    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DataSourcesListBox.DataSource = SourcePaths
        RemoveBtn.Enabled = False
        DataSourcesListBox.SelectedItem = Nothing

    End Sub

    

    Private Sub DataSourcesListBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataSourcesListBox.Click
        ' Clicking the list is the only way Remove becomes enabled.
        RemoveBtn.Enabled = DataSourcesListBox.SelectedItem IsNot Nothing
    End Sub

    Private Sub DeleteBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveBtn.Click

        If DataSourcesListBox.SelectedItem IsNot Nothing Then
            Dim removeItem As String
            ' The items are the file name strings that AddBtn_Click put into SourcePaths.
            removeItem = CType(DataSourcesListBox.SelectedItem, String)

            DataSourcesListBox.BeginUpdate()
            DataSourcesListBox.DataSource = Nothing
            SourcePaths.Remove(removeItem)
            ' Refreshes the binding manager for SourcePaths so it reflects the removal before the
            ' list box is bound again.
            CType(DataSourcesListBox.BindingContext(SourcePaths), CurrencyManager).Refresh()
            DataSourcesListBox.DataSource = SourcePaths
            DataSourcesListBox.EndUpdate()
            RemoveBtn.Enabled = False
        End If
        ' This runs even when nothing was selected. With a limit of 3 and three paths, removing
        ' one gives 3 > 2, which enables Add again.
        LimitDBConnections()
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click


        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Needed to force refresh of settings in the assembly.  if ran from installed assy, needed to recognise the installd app and stop reading from the cached version of the file on disk.
        My.Settings.Reload()

        ' A bound ListBox cannot have its Items cleared, so DataSource is set to Nothing first.
        If MainForm.ADMsViewListBox.Items.Count > 0 Then
            MainForm.ADMsViewListBox.DataSource = Nothing
            MainForm.ADMsViewListBox.Items.Clear()
        End If

        SaveSourcePaths()
        LoadSourcePaths()
        ' The count is checked after LoadSourcePaths, so the branch follows the reloaded contents.
        If SourcePaths.Count <> 0 Then

            MainForm.GenerateReportOtherThanPriority(MainForm.ADMasterIDToolStripMenuItem)
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List ordered by Master ID")
            MainForm.ADMasterIDToolStripMenuItem.Image = My.Resources.tickboxclear

        Else
            If MainForm.ADMsViewListBox.Items.Count > 0 Then
                MainForm.ADMsViewListBox.DataSource = Nothing
                MainForm.ADMsViewListBox.Items.Clear()
            End If
            ' With no sources left, every MainForm detail box is blanked.
            MainForm.MasterIDTextBox.Text = ""
            MainForm.LastLocationTextBox.Text = ""
            MainForm.MasterCountTextBox.Text = ""
            MainForm.ReportCellNameTextBox.Text = ""
            MainForm.MainOperatorNameTextBox.Text = ""
            MainForm.OperatorOneNameTextBox.Text = ""
            MainForm.OperatorTwoNameTextBox.Text = ""
            MainForm.MainEngineerTimeStampTextBox.Text = ""
            MainForm.OperatorTimeStampTextBox.Text = ""
            MainForm.ViewOffSetTextBox.Text = ""
            MainForm.NextRequalificationDateTextBox.Text = ""
            MainForm.IPAddressTextBox.Text = ""
            MainForm.ViewOffSetTextBox.Text = ""
            MainForm.LastForceAlarmTextBox.Text = ""
            MainForm.DaysToRequalificationTextBox.Text = ""
            MainForm.CyclesToRequalificationTextBox.Text = ""
            MainForm.EarlyWarningCyclesTextBox.Text = ""
            MainForm.EarlyWarningDaysTextBox.Text = ""
            MainForm.DBPathTextBox.Text = ""
            MainForm.DBVersionTextBox.Text = ""
            MainForm.TimeStampTextBox.Text = ""
            MainForm.ADMListLabel.Text = MainForm.TranslateInfoText("ADMs List")
        End If

        ' DialogResult is set before Close, so the caller sees OK.
        DialogResult = DialogResult.OK

        Close()

    End Sub

    Private Sub DataSourceDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MainForm.TranslateControlText(Me)
        MainForm.TranslateControlText(RemoveBtn)
        MainForm.TranslateControlText(AddBtn)
        MainForm.TranslateControlText(OK_Button)
        MainForm.TranslateControlText(Cancel_Button)
        ' Sets the Add button's state before the dialog first shows.
        LimitDBConnections()
    End Sub

    Sub LimitDBConnections()
        ' The comparison is strict, so Add stays enabled only while the count is below the limit.
        ' A limit of 0 keeps it disabled.
        If MaxDBConnectionLimit > SourcePaths.Count Then
            AddBtn.Enabled = True
        Else
            AddBtn.Enabled = False
        End If

    End Sub

    
End Class
