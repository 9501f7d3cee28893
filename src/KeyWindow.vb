''' <summary>
''' Shows the machine's request code when the window loads. When Save is clicked, it turns the typed
''' unlock code into bytes, reads them as ASCII and reverses the text. The code is accepted only if
''' the reversed text equals the request code followed by a fixed suffix. On a match it saves the
''' code, sets LicensedValidationFlag and calls EnableProFeatures, which changes global limits and
''' main-form menus.
''' </summary>
Public Class KeyWindow

    ''' <summary>
    ''' Set True only after a matching code; a wrong code or the Exit button sets it False.
    ''' </summary>
    Public LicensedValidationFlag As Boolean
    Private Sub KeyWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Allocating HDD ID for request code into a string
        RequestTextBox.Text = License.HDDID
        'Translate FTO UpgradeWindow text
        MainForm.KeyWindowTranslationUpdate()
    End Sub
    Private Sub Save_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Button.Click
        Dim UnlockKeyString As String = UnlockKeyTextBox.Text
        Dim thedata As Byte() = Nothing
        Dim theascii As String = Nothing
        Dim ReverseString As String = Nothing
        Dim cnt As Integer

        ' An empty text box takes the Else branch and shows the blank-code message.
        If UnlockKeyString <> Nothing Then
            thedata = License.StringToData(UnlockKeyString)
            ' If the code cannot be converted, the handler returns with no message and the window
            ' stays open.
            If thedata Is Nothing Then
                Exit Sub
            End If
            theascii = System.Text.Encoding.ASCII.GetString(thedata)
            ' Putting each character in front of the text built so far reverses it, so "ABC"
            ' becomes "CBA".
            For cnt = 0 To theascii.Length - 1
                ReverseString = theascii(cnt) & ReverseString
            Next

            If ReverseString = License.HDDID + "2B" Then
                'Protection code has been matched. Enable "Pro" features
                'Also, save the Unlock Code
                License.SaveUnlockCodeAsATextFile(UnlockKeyString)
                LicensedValidationFlag = True
                EnableProFeatures()
                MsgBox("The FTO software upgrade was successful.", MsgBoxStyle.Information, "Thank you")
            Else
                LicensedValidationFlag = False
                MsgBox("The provided unlock code is invalid. Please try again.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
        Else
            MsgBox("The unlock code cannot be blank.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        'Close upgrade form
        Me.Close()
    End Sub
    ''' <summary>
    ''' Also raises the database connection limit to 999 and hides the upgrade menu item.
    ''' </summary>
    Public Sub EnableProFeatures()
        Globals.SoftwareVersion = "Pro"
        Globals.EnableHistAndPrioRep = True
        Globals.MaxDBConnectionLimit = 999
        Globals.EnablePurchasingRep = True
        MainForm.UpgradeToFullVersionToolStripMenuItem.Visible = False
        MainForm.HistoryReportToolStripMenuItem.Enabled = True
        MainForm.ConnectionLogToolStripMenuItem.Enabled = True
        MainForm.RequalificationJournalToolStripMenuItem.Enabled = True
        MainForm.ReportToolStripMenuItem.Enabled = True
        MainForm.SaveToolStripMenuItem.Enabled = True
        MainForm.PrintToolStripMenuItem.Enabled = True
        MainForm.PrintPreviewToolStripMenuItem.Enabled = True
        MainForm.HideSettingsToolStripMenuItem.Enabled = True
        MainForm.PurchasingOverviewComponentLevelInfoToolStripMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Clears the flag even if a code was accepted earlier.
    ''' </summary>
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        LicensedValidationFlag = False
        Me.Close()
    End Sub
End Class
