Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports FactoryToolingOverview

''' <summary>Issue 7: Help > Check for Updates and Help > Upgrade to Full Version...</summary>
<Collection("UI")>
Public Class HelpMenuTests

    ''' <summary>Where the program looks for its updates folder and key file (My.Application.Info.DirectoryPath).</summary>
    Private Shared Function ProgramFolder() As String
        ' This is the folder of the program's assembly, not of the tests, because the program
        ' looks for the updates folder and the key file there.
        Return Global.FactoryToolingOverview.My.MyProject.Application.Info.DirectoryPath
    End Function

    ''' <summary>The update stand-in (stubs/UpdateServer, copied beside the tests) on a free loopback port.</summary>
    Private Class UpdateServer
        Implements IDisposable
        Public ReadOnly Port As Integer
        Public ReadOnly Log As New List(Of String)
        Private ReadOnly Server As Process

        Sub New(ByVal folder As String)
            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateServer.exe")
            ' Both paths are quoted so that spaces in them survive as single arguments to mono.
            Server = New Process With {.StartInfo = New ProcessStartInfo("mono", """" & exe & """ """ & folder & """ " & Port) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .CreateNoWindow = True}}
            Dim serving As New Threading.ManualResetEventSlim
            AddHandler Server.OutputDataReceived, Sub(s, e)
                                                      ' A null Data marks the end of the output stream.
                                                      If e.Data Is Nothing Then Exit Sub
                                                      ' Output lines arrive on another thread while
                                                      ' Requests may be reading, so both sides lock Log.
                                                      SyncLock Log
                                                          Log.Add(e.Data)
                                                      End SyncLock
                                                      If e.Data.StartsWith("Serving ") Then serving.Set()
                                                  End Sub
            Server.Start()
            Server.BeginOutputReadLine()
            ' The constructor's caller gets no object to dispose if this throws, so the process is
            ' killed here first.
            If Not serving.Wait(TimeSpan.FromSeconds(30)) Then Dispose() : Throw New TimeoutException("The update stand-in did not start")
        End Sub

        Function Requests() As String()
            SyncLock Log
                Return Log.Where(Function(l) l.StartsWith("GET ")).ToArray()
            End SyncLock
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not Server.HasExited Then Server.Kill()
            Server.WaitForExit(10000)
            Server.Dispose()
        End Sub
    End Class

    <Fact>
    Sub CheckForUpdatesOffersANewerVersionAndSaysAnEqualOneIsUpToDate()
        Dim served = Path.Combine(Path.GetTempPath(), "fto-help-tests")
        If Directory.Exists(served) Then Directory.Delete(served, True)
        Dim offer = Path.Combine(served, "download", "admsentry", "ftoupdate")
        Directory.CreateDirectory(offer)
        ' Set-up: the program's build makes the updates folder beside the program, not beside the tests.
        Dim updates = Path.Combine(ProgramFolder(), "updates")
        Directory.CreateDirectory(updates)
        Dim url = "http://www.tooling-vendor.example/download/admsentry/ftoupdate/"
        Using server As New UpdateServer(served)
            ' The program's web requests go through the stand-in, as http_proxy makes them when it runs.
            Dim proxy = WebRequest.DefaultWebProxy
            ' DefaultWebProxy is shared by the whole process, so the earlier value is restored in
            ' the Finally block, and later tests do not go through a stopped server.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & server.Port)
            Try
                WithMainWindow("", {}, Sub(w)
                                           File.WriteAllText(Path.Combine(offer, "fto_version.txt"), "9.0.0.0")
                                           ' Closing the Yes/No box answers No: nothing is downloaded or run.
                                           Assert.Equal({"A new FTO Software version 9.0.0.0 is available. Would you like to download and install it now?"},
                                                        MessageBoxes(AddressOf w.CheckForUpdatesToolStripMenuItem.PerformClick))
                                           ' The offered version file is copied into the updates
                                           ' folder even when the answer is No, but the installer
                                           ' is not fetched.
                                           Assert.Equal("9.0.0.0", File.ReadAllText(Path.Combine(updates, "fto_version.txt")))
                                           Assert.False(File.Exists(Path.Combine(updates, "setup.exe")))

                                           ' The same version, also with the line end that a text file ends with.
                                           For Each version In {ProdVersion, ProdVersion & Environment.NewLine}
                                               File.WriteAllText(Path.Combine(offer, "fto_version.txt"), version)
                                               Assert.Equal({"You have the latest version of the software. No updates are needed."},
                                                            MessageBoxes(AddressOf w.CheckForUpdatesToolStripMenuItem.PerformClick))
                                           Next
                                           Assert.False(Dialogs().DownloadProgress.Visible)
                                       End Sub)
            Finally
                WebRequest.DefaultWebProxy = proxy
            End Try
            Assert.Equal(Enumerable.Repeat("GET " & url & "fto_version.txt 200 OK", 3), server.Requests())
        End Using
    End Sub

    <Fact>
    Sub UpgradeRefusesAnEmptyAndAWrongKeyAndStaysLite()
        Dim keyFile = Path.Combine(ProgramFolder(), "ftolicensekey.txt")
        ' With no key file the program starts as Lite, which the final assertions rely on.
        Assert.False(File.Exists(keyFile))
        WithMainWindow("", {}, Sub(w)
                                   Dim request As String = Nothing
                                   Dim ticks = 0
                                   Dim texts As List(Of String)
                                   Dim usable As Boolean
                                   Try
                                       ' Answers the upgrade window that the menu item opens with ShowDialog.
                                       Using answer As New Timer With {.Interval = 100}
                                           AddHandler answer.Tick,
                                               Sub()
                                                   ticks += 1
                                                   Dim k = Application.OpenForms.OfType(Of KeyWindow).FirstOrDefault(Function(f) f.Visible)
                                                   If k Is Nothing Then
                                                       ' At 100 ms a tick, it gives up after about 10
                                                       ' seconds if no upgrade window appears.
                                                       If ticks > 100 Then answer.Stop()
                                                       Exit Sub
                                                   End If
                                                   ' The timer is stopped before acting, because the
                                                   ' message boxes that the clicks raise would
                                                   ' otherwise let further ticks act again.
                                                   answer.Stop()
                                                   Try
                                                       request = k.RequestTextBox.Text
                                                       ' A blank code and then a wrong code each raise one
                                                       ' message box, which MessageBoxes collects in this
                                                       ' order.
                                                       k.UnlockKeyTextBox.Text = ""
                                                       k.Save_Button.PerformClick()
                                                       k.UnlockKeyTextBox.Text = "ABCDE-FGHIJ-KLMNO"
                                                       k.Save_Button.PerformClick()
                                                   Finally
                                                       ' Exit runs even if a click throws, so ShowDialog
                                                       ' always returns and the test does not hang.
                                                       k.ExitButton.PerformClick()
                                                   End Try
                                               End Sub
                                           answer.Start()
                                           texts = MessageBoxes(AddressOf w.UpgradeToFullVersionToolStripMenuItem.PerformClick)
                                       End Using
                                       ' Enabled is captured before the Finally block sets it to
                                       ' True, so the last assertion checks the state the program
                                       ' itself left.
                                       usable = w.Enabled
                                       Assert.Equal("", request)
                                       Assert.Equal({"The unlock code cannot be blank.", "The provided unlock code is invalid. Please try again."}, texts)
                                       Assert.False(Dialogs().KeyWindow.Visible)
                                       Assert.False(Dialogs().KeyWindow.LicensedValidationFlag)
                                   Finally
                                       ' The harness can close a disabled main window only once it is enabled again; the
                                       ' upgrade window (owner of the message boxes) must not outlive the test: Mono's
                                       ' finalizer then lays it out at unload and the run ends without its summary.
                                       w.Enabled = True
                                       Dialogs().KeyWindow.Dispose()
                                   End Try
                                   ' Neither refused code may write a key file or leave the
                                   ' program licensed: it stays Lite, the upgrade item stays
                                   ' offered and all five full-version items stay disabled.
                                   Assert.False(File.Exists(keyFile))
                                   Assert.Equal("Lite", SoftwareVersion)
                                   Assert.True(w.UpgradeToFullVersionToolStripMenuItem.Available)
                                   Assert.Equal({False, False, False, False, False},
                                                {w.HistoryReportToolStripMenuItem.Enabled, w.ConnectionLogToolStripMenuItem.Enabled, w.ReportToolStripMenuItem.Enabled,
                                                 w.SaveToolStripMenuItem.Enabled, w.PrintToolStripMenuItem.Enabled})
                                   ' Back from the modal window the main window takes input again.
                                   Assert.True(usable, "the main window stays disabled after the upgrade window's Exit")
                               End Sub)
    End Sub
End Class
