''' <summary>
''' Has no progress logic, only a background image and title.
''' </summary>
Public Class DownloadProgress
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
