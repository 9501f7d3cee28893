Imports System.Collections.Specialized
Imports FactoryToolingOverview

''' <summary>The program's default instances and settings, as its own code reaches them.</summary>
Friend Module Program
    Function Window() As MainForm
        Return Global.FactoryToolingOverview.My.MyProject.Forms.MainForm
    End Function

    Function Dialogs() As Global.FactoryToolingOverview.My.MyProject.MyForms
        Return Global.FactoryToolingOverview.My.MyProject.Forms
    End Function

    Function Settings() As Global.FactoryToolingOverview.My.MySettings
        Return Global.FactoryToolingOverview.My.MySettings.Default
    End Function

    ''' <summary>Saves what a start reads: the data sources, the location pictures folder, English.</summary>
    Sub SaveSettings(ByVal pictures As String, ByVal ParamArray sources() As String)
        SaveSettings(pictures, sources, "", 1)
    End Sub

    ''' <summary>Saves what a start reads, with a translation file and the language of its field index.</summary>
    Sub SaveSettings(ByVal pictures As String, ByVal sources() As String, ByVal translationFile As String, ByVal languageIndex As Integer)
        Settings.DataPaths = New StringCollection
        Settings.DataPaths.AddRange(sources)
        Settings.LocationVisualizationPath = pictures
        Settings.TranslationFilePath = translationFile
        Settings.LanguageIndex = languageIndex
        Settings.Save()
    End Sub

    ''' <summary>
    ''' On the UI thread: starts the main window (its Load) on the saved sources, runs body, closes it.
    ''' </summary>
    Sub WithMainWindow(ByVal pictures As String, ByVal sources() As AdmDatabase, ByVal body As Action(Of MainForm),
                       Optional ByVal translationFile As String = "", Optional ByVal languageIndex As Integer = 1)
        Ui.Run(Sub()
                   SaveSettings(pictures, sources.Select(Function(s) s.Path).ToArray(), translationFile, languageIndex)
                   Dim w = Window()
                   Try
                       Assert.Empty(MessageBoxes(AddressOf w.Show))
                       body(w)
                   Finally
                       w.Close()
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Previews document, printed by owner: each page, whether one follows, and the page total of its footer
    ''' (owner's NumberOfPages, which the last page resets to 0).
    ''' </summary>
    Function PreviewedPages(ByVal document As Drawing.Printing.PrintDocument, ByVal owner As Form) As String()
        Dim total = owner.GetType().GetField("NumberOfPages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim calls As New List(Of String)
        Dim record As Drawing.Printing.PrintPageEventHandler = Sub(s, e) calls.Add(e.HasMorePages & " " & total.GetValue(owner))
        Dim controller As New Drawing.Printing.PreviewPrintController
        AddHandler document.PrintPage, record
        document.PrintController = controller
        document.Print()
        RemoveHandler document.PrintPage, record
        Assert.Equal(calls.Count, controller.GetPreviewPageInfo().Length)
        Return calls.ToArray()
    End Function

    Function Listed(ByVal w As MainForm) As String()
        Return w.ADMsViewListBox.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function
End Module
