Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents OffsetLabel2 As System.Windows.Forms.Label
    Friend WithEvents MCLabel As System.Windows.Forms.Label
    Friend WithEvents CyclesToRequalLabel As System.Windows.Forms.Label
    Friend WithEvents MIDLabel As System.Windows.Forms.Label
    Friend WithEvents EarlyWarningDaysTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EarlyWarningCycLabel As System.Windows.Forms.Label
    Friend WithEvents ReportCellNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EarlyWarningDaysLabel As System.Windows.Forms.Label
    Friend WithEvents CellNameLabel As System.Windows.Forms.Label
    Friend WithEvents LastForceAlarmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DBPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LastForceAlarmLabel As System.Windows.Forms.Label
    Friend WithEvents DBLabel As System.Windows.Forms.Label
    Friend WithEvents ViewForceLimitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DBVersionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ForceLmtLabel As System.Windows.Forms.Label
    Friend WithEvents DBVerLabel As System.Windows.Forms.Label
    Friend WithEvents IPAddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IPLabel As System.Windows.Forms.Label


#Region "Constants, Variables and Settings Declarations"


    ''' <summary>
    ''' As a Public Const this Short is copied into every caller when it is compiled. Changing it
    ''' only reaches code in another assembly after that assembly is rebuilt too.
    ''' </summary>
    Public Const StartingIndexForTranslationfileSearch As Short = 2
    ''' <summary>
    ''' This stays Nothing until assigned, so any reader must check for Nothing first. Each entry is
    ''' one String array, and nothing here fixes its length.
    ''' </summary>
    Public WholeTranslationFile As List(Of String())
    Private delimiter As String
    ''' <summary>
    ''' This is Public, so other classes can replace or change the list at any time. It is Nothing
    ''' until first assigned.
    ''' </summary>
    Public languagearray As List(Of String)
    ''' <summary>
    ''' The age limits are kept as text, so any numeric or date comparison must convert them first.
    ''' Converting an empty string or Nothing with a strict parse throws.
    ''' </summary>
    Private IgnoreDataOlderThanValue As String
    Private HighlightDataOlderThanValue As String
    ''' <summary>
    ''' These counters start at 0 when the form is created and keep their values between uses. Any
    ''' routine that relies on them must reset them before it starts over.
    ''' </summary>
    Private mRow As Integer
    Private mPage As Integer
    Private NumberOfPages As Integer

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is always disposed, so its window handle and
        ' child controls are released even if disposing the component container throws.
        Try
            ' Disposing is False when this runs from the finalizer, and other managed objects must
            ' not be touched then. The container stays Nothing when the form holds no non-visual
            ' components, so the null check is required.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
