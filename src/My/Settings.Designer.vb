Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataPaths() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("DataPaths"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("DataPaths") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxCycRem() As Boolean
            Get
                Return CType(Me("CheckBoxCycRem"),Boolean)
            End Get
            Set
                Me("CheckBoxCycRem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CheckBoxNoOfCyclesTillInspection() As Boolean
            Get
                Return CType(Me("CheckBoxNoOfCyclesTillInspection"),Boolean)
            End Get
            Set
                Me("CheckBoxNoOfCyclesTillInspection") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxNoOfCyclesTillReplacement() As Boolean
            Get
                Return CType(Me("CheckBoxNoOfCyclesTillReplacement"),Boolean)
            End Get
            Set
                Me("CheckBoxNoOfCyclesTillReplacement") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxNoOfCyclesTillRequalification() As Boolean
            Get
                Return CType(Me("CheckBoxNoOfCyclesTillRequalification"),Boolean)
            End Get
            Set
                Me("CheckBoxNoOfCyclesTillRequalification") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxDaysRem() As Boolean
            Get
                Return CType(Me("CheckBoxDaysRem"),Boolean)
            End Get
            Set
                Me("CheckBoxDaysRem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxNoOfDaysRemTimeLimitedRequ() As Boolean
            Get
                Return CType(Me("CheckBoxNoOfDaysRemTimeLimitedRequ"),Boolean)
            End Get
            Set
                Me("CheckBoxNoOfDaysRemTimeLimitedRequ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxNoOfDaysRemCycleLimitedRequ() As Boolean
            Get
                Return CType(Me("CheckBoxNoOfDaysRemCycleLimitedRequ"),Boolean)
            End Get
            Set
                Me("CheckBoxNoOfDaysRemCycleLimitedRequ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ChekBoxNoOfDaysRemIns() As Boolean
            Get
                Return CType(Me("ChekBoxNoOfDaysRemIns"),Boolean)
            End Get
            Set
                Me("ChekBoxNoOfDaysRemIns") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChekBoxNoOfDaysRemRep() As Boolean
            Get
                Return CType(Me("ChekBoxNoOfDaysRemRep"),Boolean)
            End Get
            Set
                Me("ChekBoxNoOfDaysRemRep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RadMean() As Boolean
            Get
                Return CType(Me("RadMean"),Boolean)
            End Get
            Set
                Me("RadMean") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadHarmonic_mean() As Boolean
            Get
                Return CType(Me("RadHarmonic_mean"),Boolean)
            End Get
            Set
                Me("RadHarmonic_mean") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadMedian() As Boolean
            Get
                Return CType(Me("RadMedian"),Boolean)
            End Get
            Set
                Me("RadMedian") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadMax() As Boolean
            Get
                Return CType(Me("RadMax"),Boolean)
            End Get
            Set
                Me("RadMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadMin() As Boolean
            Get
                Return CType(Me("RadMin"),Boolean)
            End Get
            Set
                Me("RadMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadWMA() As Boolean
            Get
                Return CType(Me("RadWMA"),Boolean)
            End Get
            Set
                Me("RadWMA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadEMA() As Boolean
            Get
                Return CType(Me("RadEMA"),Boolean)
            End Get
            Set
                Me("RadEMA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CheckBoxAppID() As Boolean
            Get
                Return CType(Me("CheckBoxAppID"),Boolean)
            End Get
            Set
                Me("CheckBoxAppID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxCompID() As Boolean
            Get
                Return CType(Me("CheckBoxCompID"),Boolean)
            End Get
            Set
                Me("CheckBoxCompID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CheckBoxEarlyWarn() As Boolean
            Get
                Return CType(Me("CheckBoxEarlyWarn"),Boolean)
            End Get
            Set
                Me("CheckBoxEarlyWarn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadEWCyclesSet() As Boolean
            Get
                Return CType(Me("RadEWCyclesSet"),Boolean)
            End Get
            Set
                Me("RadEWCyclesSet") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadEWDaysSet() As Boolean
            Get
                Return CType(Me("RadEWDaysSet"),Boolean)
            End Get
            Set
                Me("RadEWDaysSet") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadLocation() As Boolean
            Get
                Return CType(Me("RadLocation"),Boolean)
            End Get
            Set
                Me("RadLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RadRecDate() As Boolean
            Get
                Return CType(Me("RadRecDate"),Boolean)
            End Get
            Set
                Me("RadRecDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SetEarlyWarningCyclesTicked() As Boolean
            Get
                Return CType(Me("SetEarlyWarningCyclesTicked"),Boolean)
            End Get
            Set
                Me("SetEarlyWarningCyclesTicked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property UsersEarlyWarning() As Long
            Get
                Return CType(Me("UsersEarlyWarning"),Long)
            End Get
            Set
                Me("UsersEarlyWarning") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property IgnorePriorityUsesBelow_Cycles() As Long
            Get
                Return CType(Me("IgnorePriorityUsesBelow_Cycles"),Long)
            End Get
            Set
                Me("IgnorePriorityUsesBelow_Cycles") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("365")>  _
        Public Property HighlightPriorityDataOlderThan_Days() As Long
            Get
                Return CType(Me("HighlightPriorityDataOlderThan_Days"),Long)
            End Get
            Set
                Me("HighlightPriorityDataOlderThan_Days") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1050")>  _
        Public Property IgnorePriorityDataOlderThan_Days() As Long
            Get
                Return CType(Me("IgnorePriorityDataOlderThan_Days"),Long)
            End Get
            Set
                Me("IgnorePriorityDataOlderThan_Days") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("365")>  _
        Public Property HighlightHistoryDataOlderThan_Days() As Long
            Get
                Return CType(Me("HighlightHistoryDataOlderThan_Days"),Long)
            End Get
            Set
                Me("HighlightHistoryDataOlderThan_Days") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1050")>  _
        Public Property IgnoreHistoryDataOlderThan_Days() As Long
            Get
                Return CType(Me("IgnoreHistoryDataOlderThan_Days"),Long)
            End Get
            Set
                Me("IgnoreHistoryDataOlderThan_Days") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowBlankADMs() As Boolean
            Get
                Return CType(Me("ShowBlankADMs"),Boolean)
            End Get
            Set
                Me("ShowBlankADMs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SetEarlyWarningDaysTicked() As Boolean
            Get
                Return CType(Me("SetEarlyWarningDaysTicked"),Boolean)
            End Get
            Set
                Me("SetEarlyWarningDaysTicked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property SetEarlyWarningDaysVal() As String
            Get
                Return CType(Me("SetEarlyWarningDaysVal"),String)
            End Get
            Set
                Me("SetEarlyWarningDaysVal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2000")>  _
        Public Property SetEarlyWarningCyclesVal() As String
            Get
                Return CType(Me("SetEarlyWarningCyclesVal"),String)
            End Get
            Set
                Me("SetEarlyWarningCyclesVal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowSubDaysAsColumns() As Boolean
            Get
                Return CType(Me("ShowSubDaysAsColumns"),Boolean)
            End Get
            Set
                Me("ShowSubDaysAsColumns") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowSubCyclesAsColumns() As Boolean
            Get
                Return CType(Me("ShowSubCyclesAsColumns"),Boolean)
            End Get
            Set
                Me("ShowSubCyclesAsColumns") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HRDChecked() As Boolean
            Get
                Return CType(Me("HRDChecked"),Boolean)
            End Get
            Set
                Me("HRDChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HCChecked() As Boolean
            Get
                Return CType(Me("HCChecked"),Boolean)
            End Get
            Set
                Me("HCChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HCRChecked() As Boolean
            Get
                Return CType(Me("HCRChecked"),Boolean)
            End Get
            Set
                Me("HCRChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HMIDChecked() As Boolean
            Get
                Return CType(Me("HMIDChecked"),Boolean)
            End Get
            Set
                Me("HMIDChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HSIDChecked() As Boolean
            Get
                Return CType(Me("HSIDChecked"),Boolean)
            End Get
            Set
                Me("HSIDChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HONChecked() As Boolean
            Get
                Return CType(Me("HONChecked"),Boolean)
            End Get
            Set
                Me("HONChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HCIDChecked() As Boolean
            Get
                Return CType(Me("HCIDChecked"),Boolean)
            End Get
            Set
                Me("HCIDChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HFChecked() As Boolean
            Get
                Return CType(Me("HFChecked"),Boolean)
            End Get
            Set
                Me("HFChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HCHFChecked() As Boolean
            Get
                Return CType(Me("HCHFChecked"),Boolean)
            End Get
            Set
                Me("HCHFChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HCHTChecked() As Boolean
            Get
                Return CType(Me("HCHTChecked"),Boolean)
            End Get
            Set
                Me("HCHTChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HRChecked() As Boolean
            Get
                Return CType(Me("HRChecked"),Boolean)
            End Get
            Set
                Me("HRChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HCNChecked() As Boolean
            Get
                Return CType(Me("HCNChecked"),Boolean)
            End Get
            Set
                Me("HCNChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HDBPChecked() As Boolean
            Get
                Return CType(Me("HDBPChecked"),Boolean)
            End Get
            Set
                Me("HDBPChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HDBVChecked() As Boolean
            Get
                Return CType(Me("HDBVChecked"),Boolean)
            End Get
            Set
                Me("HDBVChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LocationVisualizationPath() As String
            Get
                Return CType(Me("LocationVisualizationPath"),String)
            End Get
            Set
                Me("LocationVisualizationPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TranslationFilePath() As String
            Get
                Return CType(Me("TranslationFilePath"),String)
            End Get
            Set
                Me("TranslationFilePath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("EnglishLanguageToolStripMenuItem")>  _
        Public Property LanguageName() As String
            Get
                Return CType(Me("LanguageName"),String)
            End Get
            Set
                Me("LanguageName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property LanguageIndex() As Integer
            Get
                Return CType(Me("LanguageIndex"),Integer)
            End Get
            Set
                Me("LanguageIndex") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.FactoryToolingOverview.My.MySettings
            Get
                Return Global.FactoryToolingOverview.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
