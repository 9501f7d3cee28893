Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Every test class is in this collection: its fixture ends the UI thread after the last test.</summary>
<CollectionDefinition("UI")>
Public Class UiCollection
    Implements ICollectionFixture(Of UiCollection.Shutdown)

    Public Class Shutdown
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
            Ui.Stop()
        End Sub
    End Class
End Class

''' <summary>
''' One long-lived STA thread for every test body: the program's default form instances (My.Forms)
''' belong to the thread that made them, and Mono's WinForms wants a single UI thread.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Failures As New List(Of Exception)
    Private ReadOnly UiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(AddressOf Pump) With {.IsBackground = True, .Name = "UI"}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Private Sub Pump()
        ' An exception in an event handler fails the test instead of opening Mono's exception window.
        AddHandler Application.ThreadException, Sub(s, e) Failures.Add(e.Exception)
        Do Until Work.IsCompleted
            Dim job As Action = Nothing
            If Work.TryTake(job, 20) Then job() Else Application.DoEvents()
        Loop
        ' Mono can hang at exit (or unloading the tests' domain) while this thread and its windows live on.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Application.ExitThread()
    End Sub

    ''' <summary>Ends the UI thread after the last test.</summary>
    Sub [Stop]()
        Work.CompleteAdding()
        UiThread.Join(TimeSpan.FromSeconds(10))
    End Sub

    ''' <summary>Runs body on the UI thread and fails the calling test with its exception.</summary>
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Failures.Clear()
                     Try
                         body()
                         If Failures.Count > 0 Then failure = Failures(0)
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread did not finish the test")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Calls action (on the UI thread) while a timer closes every message box it shows; returns
    ''' their texts.
    ''' </summary>
    Function MessageBoxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using closer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If box.GetType().Name <> "MessageBoxForm" Then Continue For
                                            Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                            texts.Add(If(text IsNot Nothing, CStr(text.GetValue(box)), box.Text))
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>Calls action while a timer hands the first window of type typeName that it opens to answer; whether one opened.</summary>
    Function Answering(ByVal typeName As String, ByVal answer As Action(Of Form), ByVal action As Action) As Boolean
        Dim answered = False
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.GetType().Name = typeName AndAlso o.Visible)
                                       If f Is Nothing Then Exit Sub
                                       timer.Stop()
                                       answered = True
                                       answer(f)
                                   End Sub
            timer.Start()
            action()
        End Using
        Return answered
    End Function

    ''' <summary>Raises the Click of control, as a mouse click does after the selection that it makes.</summary>
    Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
End Module
