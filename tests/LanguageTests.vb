Imports System.IO
Imports FactoryToolingOverview

''' <summary>Issue 6: the translation file, the Language menu and the texts that follow it.</summary>
<Collection("UI")>
Public Class LanguageTests
    ''' <summary>English and two other languages; French has no text for "Applicator Locator".</summary>
    Private Shared ReadOnly Rows As String() = {
        "Id" & vbTab & "English" & vbTab & "Deutsch" & vbTab & "Français",
        "1" & vbTab & "Setup" & vbTab & "Einrichtung" & vbTab & "Configuration",
        "2" & vbTab & "Master ID" & vbTab & "Stamm-ID" & vbTab & "ID maître",
        "3" & vbTab & "Applicator Locator" & vbTab & "Applikator-Finder" & vbTab & "",
        "4" & vbTab & "Factory Tooling Overview" & vbTab & "Werkzeugübersicht" & vbTab & "Aperçu de l'outillage"}

    Private Shared Function TranslationFile() As String
        ' CreateDirectory does nothing when the folder already exists, so every test can call
        ' this.
        Dim dir = Path.Combine(Path.GetTempPath(), "fto-language-tests")
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, "languages.txt")
        ' The file is rewritten on each call. UTF-8 keeps the accented German and French texts
        ' intact.
        IO.File.WriteAllLines(file, Rows, Text.Encoding.UTF8)
        Return file
    End Function

    ''' <summary>
    ''' As WithMainWindow, but the start reads the given translation file and language; English and
    ''' no file are saved again at the end.
    ''' </summary>
    Private Shared Sub WithLanguage(ByVal file As String, ByVal index As Integer, ByVal body As Action(Of MainForm))
        Try
            ' The view starts with no sources, using the given translation file and language
            ' index.
            WithMainWindow("", {}, body, file, index)
        Finally
            ' This runs in Finally, so the next test starts in English with no file, even after a
            ' failure.
            Settings.LanguageName = "EnglishLanguageToolStripMenuItem"
            SaveSettings("")
        End Try
    End Sub

    Private Shared Function Texts(ByVal w As MainForm) As String()
        ' Returns four texts in a fixed order: the Setup menu, the Master ID label, a lookup of
        ' "Applicator Locator" and the Master Count label.
        Return {w.SetupToolStripMenuItem.Text, w.MIDLabel.Text, w.TranslateInfoText("Applicator Locator"), w.MCLabel.Text}
    End Function

    ''' <summary>Answers the open dialog of Browse... with file (Mono's dialog: its editable box and Open).</summary>
    Private Shared Sub Browse(ByVal w As MainForm, ByVal file As String)
        Dim answered = False
        Dim ticks = 0
        ' The Browse click shows a modal dialog and blocks, so a timer polls every 100 ms to find
        ' the dialog and answer it.
        Using answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick,
                Sub()
                    ticks += 1
                    Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.GetType().Name = "DialogForm")
                    If dialog Is Nothing Then
                        ' Gives up after 100 ticks, about ten seconds; answered stays False and
                        ' the final assertion reports it.
                        If ticks > 100 Then answer.Stop()
                        Exit Sub
                    End If
                    ' Stopping first makes the handler answer only once.
                    answer.Stop()
                    Try
                        Dim name = dialog.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        Dim open = dialog.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open")
                        Assert.Equal("Translation file", dialog.Text)
                        name.Text = file
                        open.PerformClick()
                        answered = True
                    Finally
                        ' Closing in Finally ends the modal loop even if an assertion above fails.
                        If dialog.Visible Then dialog.Close()
                    End Try
                End Sub
            answer.Start()
            ' The click returns only after the dialog closes, and no message box may appear.
            Assert.Empty(MessageBoxes(AddressOf w.BrowseToolStripMenuItem.PerformClick))
        End Using
        Assert.True(answered, "the open dialog was not answered")
    End Sub

    <Fact>
    Sub BrowseNamesTheLanguagesAndChoosingOneTranslatesAndEnglishRestores()
        Dim file = TranslationFile()
        ' Starts with no file and index 1, which is the index English gives after its own click
        ' below.
        WithLanguage("", 1, Sub(w)
                                ' With no file loaded, the other-language items are hidden.
                                Assert.False(w.OtherLanguage1ToolStripMenuItem.Available)
                                Browse(w, file)
                                Assert.Equal(file, Settings.TranslationFilePath)
                                ' The items take their names from the file's header columns. Only
                                ' two other languages exist, so the third item stays hidden.
                                Assert.Equal({"Deutsch", "Français"}, {w.OtherLanguage1ToolStripMenuItem.Text, w.OtherLanguage2ToolStripMenuItem.Text})
                                Assert.Equal({True, True, False}, {w.OtherLanguage1ToolStripMenuItem.Available, w.OtherLanguage2ToolStripMenuItem.Available, w.OtherLanguage3ToolStripMenuItem.Available})
                                ' Loading a file does not change the current language.
                                Assert.Equal({"Setup", "Master ID", "Applicator Locator", "Master Count"}, Texts(w))

                                w.OtherLanguage1ToolStripMenuItem.PerformClick()
                                Assert.True(w.OtherLanguage1ToolStripMenuItem.Checked)
                                Assert.False(w.EnglishLanguageToolStripMenuItem.Checked)
                                ' Index 2 is the Deutsch column of the file.
                                Assert.Equal(2, Settings.LanguageIndex)
                                Assert.Equal("OtherLanguage1ToolStripMenuItem", Settings.LanguageName)
                                ' Master Count is not in the file: it stays in English.
                                Assert.Equal({"Einrichtung", "Stamm-ID", "Applikator-Finder", "Master Count"}, Texts(w))
                                ' The report title follows the language too.
                                Assert.Equal("Applikator-Finder", w.ReportTitleLabel.Text)

                                w.EnglishLanguageToolStripMenuItem.PerformClick()
                                Assert.True(w.EnglishLanguageToolStripMenuItem.Checked)
                                Assert.Equal(1, Settings.LanguageIndex)
                                Assert.Equal({"Setup", "Master ID", "Applicator Locator", "Master Count"}, Texts(w))
                                Assert.Equal("Applicator Locator", w.ReportTitleLabel.Text)
                            End Sub)
    End Sub

    <Fact>
    Sub TheStartComesUpInTheSavedLanguageAndAnEmptyFieldStaysEnglish()
        Dim file = TranslationFile()
        ' Index 3 starts the window in Français, the third language column.
        WithLanguage(file, 3, Sub(w)
                                  Assert.True(w.OtherLanguage2ToolStripMenuItem.Checked)
                                  ' The French field of "Applicator Locator" is empty: English.
                                  Assert.Equal({"Configuration", "ID maître", "Applicator Locator", "Master Count"}, Texts(w))
                                  Assert.Equal("Applicator Locator", w.ReportTitleLabel.Text)
                                  ' A text with no row in the file comes back unchanged.
                                  Assert.Equal("Not in the file", w.TranslateInfoText("Not in the file"))
                                  ' A text in another language finds its row too.
                                  Assert.Equal("Configuration", w.TranslateInfoText("Einrichtung"))
                                  ' Message boxes follow the language (About goes through TranslateInfoText).
                                  Dim about = MessageBoxes(AddressOf w.AboutToolStripMenuItem.PerformClick)
                                  Assert.Equal(1, about.Count)
                                  Assert.StartsWith("Aperçu de l'outillage ", about(0))

                                  w.OtherLanguage1ToolStripMenuItem.PerformClick()
                                  Assert.Equal({"Einrichtung", "Stamm-ID", "Applikator-Finder", "Master Count"}, Texts(w))
                              End Sub)
    End Sub
End Class
