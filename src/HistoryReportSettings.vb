''' <summary>
''' Collects history report options on this settings form and hands report generation to MainForm.
''' The generate handler encodes the chosen event categories into the shared
''' HistoryReportTypeString, has MainForm read the edits journal, then saves the column checkboxes
''' to user settings. Load and close keep MainForm's settings menu item in step by switching its
''' translated caption between hide and show.
''' </summary>
Public Class HistoryReportSettings

    Private Sub GenerateReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateReportButton.Click
        ClickEventsDisabled = True
        Cursor.Current = Cursors.WaitCursor
        ' Cleared first so letters from an earlier run don't carry over: with servicing and other
        ' checked the result is "SO", and with none checked it stays empty.
        HistoryReportTypeString = ""
        If ServicingEventsCheckBox.Checked Then
            HistoryReportTypeString = "S"
        End If
        If ConfigurationEventsCheckBox.Checked Then
            HistoryReportTypeString = HistoryReportTypeString & "C"
        End If
        If OtherEventsCheckBox.Checked Then
            HistoryReportTypeString = HistoryReportTypeString & "O"
        End If

        ' Called only after HistoryReportTypeString holds every selected category letter.
        MainForm.GetAllDataFromEditsJournal()

        ADMSelected = False
        SaveHistoryAndConnectionCheckBoxValues()
        Cursor.Current = Cursors.Default
        ClickEventsDisabled = False
    End Sub

    Sub SaveHistoryAndConnectionCheckBoxValues()
        ' Each checkbox has its own setting, and the Save call at the end writes them all
        ' together.
        My.Settings.HRDChecked = HRDCheckBox.Checked
        My.Settings.HCChecked = HCCheckBox.Checked
        My.Settings.HCRChecked = HCRCheckBox.Checked
        My.Settings.HMIDChecked = HMIDCheckBox.Checked
        My.Settings.HSIDChecked = HSIDCheckBox.Checked
        My.Settings.HONChecked = HONCheckBox.Checked
        My.Settings.HCIDChecked = HCIDCheckBox.Checked
        My.Settings.HFChecked = HFCheckBox.Checked
        My.Settings.HCHFChecked = HCHFCheckBox.Checked
        My.Settings.HCHTChecked = HCHTCheckBox.Checked
        My.Settings.HRChecked = HRCheckBox.Checked
        My.Settings.HCNChecked = HCNCheckBox.Checked
        My.Settings.HDBPChecked = HDBPCheckBox.Checked
        My.Settings.HDBVChecked = HDBVCheckBox.Checked
        My.Settings.Save()
    End Sub

    Private Sub HistoryReportSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Puts back the caption that Load replaced, so the menu reads Show Settings once this form
        ' closes.
        MainForm.HideSettingsToolStripMenuItem.Text = MainForm.TranslateInfoText("Show Settings")
    End Sub

    Private Sub HistoryReportSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainForm.HideSettingsToolStripMenuItem.Enabled = ConnectionLogReport Or ServiceHistoryReport
        MainForm.HideSettingsToolStripMenuItem.Text = MainForm.TranslateInfoText("Hide Settings")
        MainForm.HistoryRepSettingsTranslationUpdate()
    End Sub
End Class
