Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's code on one UI thread, as the program itself does, and answers its message
''' boxes, input boxes and dialogs the way a user would.
''' </summary>
Public Module UI
    Private ReadOnly _work As New BlockingCollection(Of Action)
    Private _thread As Thread
    Private ReadOnly _answers As New Queue(Of Object)
    Private ReadOnly _dialogs As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly _handled As New HashSet(Of Form)
    Private ReadOnly _paths As New Queue(Of String)
    Private _failed As Exception

    ''' <summary>The text of every message box shown, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Runs action on the UI thread and waits for it; its exception is rethrown.</summary>
    Public Sub Run(ByVal action As Action)
        If _thread Is Nothing Then
            _thread = New Thread(AddressOf Loop_) With {.IsBackground = True}
            _thread.SetApartmentState(ApartmentState.STA)
            _thread.Start()
        End If
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        _work.Add(Sub()
                      Try
                          action()
                      Catch ex As Exception
                          err = ex
                      End Try
                      If err Is Nothing Then err = _failed
                      _failed = Nothing
                      done.Set()
                  End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The UI thread did not finish.")
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    Private Sub Loop_()
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, AddressOf Answer
        t.Start()
        For Each a As Action In _work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    ''' <summary>
    ''' Answers for the next message boxes (a MsgBoxResult) and input boxes (a String), in order.
    ''' A box with no answer queued is cancelled.
    ''' </summary>
    Public Sub Reply(ByVal ParamArray answers() As Object)
        SyncLock _answers
            _answers.Clear()
            For Each a As Object In answers : _answers.Enqueue(a) : Next
        End SyncLock
        Messages.Clear()
    End Sub

    ''' <summary>What to do with the next dialog of type T when it is shown.</summary>
    Public Sub OnDialog(Of T As Form)(ByVal handler As Action(Of T))
        _dialogs.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) handler(CType(f, T))))
    End Sub

    ''' <summary>
    ''' Paths for the next file and folder dialogs (Mono shows them in a form of its own internal
    ''' type), in order: each is typed or picked there and OK clicked, as a user does.
    ''' </summary>
    Public Sub Choose(ByVal ParamArray paths() As String)
        SyncLock _paths
            _paths.Clear()
            For Each p As String In paths : _paths.Enqueue(p) : Next
        End SyncLock
    End Sub

    ''' <summary>Lets the UI thread handle its pending events for a while.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>Lets the UI thread handle its events until done is true, for a minute at most.</summary>
    Public Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(60)
        While Not done() AndAlso DateTime.Now < until
            Application.DoEvents() : Thread.Sleep(20)
        End While
    End Sub

    Private Function NextAnswer(Of T)(ByVal fallback As T) As T
        SyncLock _answers
            If _answers.Count > 0 AndAlso TypeOf _answers.Peek() Is T Then Return CType(_answers.Dequeue(), T)
        End SyncLock
        Return fallback
    End Function

    ' A dialog is answered once each time it is shown (default instances are shown again).
    Private Sub Handled(ByVal f As Form)
        _handled.Add(f)
        AddHandler f.VisibleChanged, Sub() If Not f.Visible Then _handled.Remove(f)
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse _handled.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Handled(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = CType(NextAnswer(Of MsgBoxResult)(MsgBoxResult.Cancel), DialogResult)
            ElseIf f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any() Then
                Handled(f)
                Dim text As String = NextAnswer(Of String)(Nothing)
                If text Is Nothing Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    f.Controls.OfType(Of TextBox).First().Text = text
                    f.DialogResult = DialogResult.OK
                End If
            ElseIf f.GetType().Name = "DialogForm" Then
                ' Mono's file and folder dialogs: its field "owner" is the FileDialog or FolderBrowserDialog.
                Dim p As String
                SyncLock _paths
                    If _paths.Count = 0 Then Continue For
                    p = _paths.Dequeue()
                End SyncLock
                Handled(f)
                Dim dialog As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                If TypeOf dialog Is FolderBrowserDialog Then
                    CType(dialog, FolderBrowserDialog).SelectedPath = p
                Else
                    CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox).Text = p
                End If
                f.AcceptButton.PerformClick()
            Else
                Dim i As Integer = _dialogs.FindIndex(Function(d) d.Key Is f.GetType())
                If i < 0 OrElse Not f.Modal Then Continue For
                Handled(f)
                Dim handler As Action(Of Form) = _dialogs(i).Value
                _dialogs.RemoveAt(i)
                ' The steps run after this tick, so dialogs they open are answered too. A step that
                ' fails closes its dialog, and Run throws its exception.
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 handler(f)
                                             Catch ex As Exception
                                                 If _failed Is Nothing Then _failed = ex
                                                 f.Close()
                                             End Try
                                         End Sub))
            End If
        Next
    End Sub

    ''' <summary>Calls a handler of the program that only its Handles clause or its class reaches.</summary>
    Public Function Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        Dim m As MethodInfo = t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
        Try
            Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function
End Module

''' <summary>The program, started through its own start-up on a fresh data folder.</summary>
Public Module Program
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "amsse-tests-" & Process.GetCurrentProcess().Id)
    Private _main As Main

    ''' <summary>The data folder the program uses (where start-up looks for amsse.xml).</summary>
    Public ReadOnly Property DataFolder As String
        Get
            Return Path.Combine(Home, "config", "ZALVINIA", "AMSSE")
        End Get
    End Property

    ''' <summary>The folder of the program's files (App.exe, langs, data).</summary>
    Public ReadOnly Property AppFolder As String
        Get
            Return Path.GetDirectoryName(GetType(Declarer).Assembly.Location)
        End Get
    End Property

    ''' <summary>
    ''' Starts the program afresh, as a new user does: installs the seed data file as the README's
    ''' start step does (setup may then add files to the data folder), runs start-up (the Startup
    ''' event of My.MyApplication) with default settings, and shows the main form.
    ''' </summary>
    Public Sub Start(Optional ByVal setup As Action(Of String) = Nothing)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, "config"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Home, "data"))
        UI.Run(Sub()
                   ' The last main window goes, with its timers, so nothing of it shows up later.
                   If _main Is Nothing Then Return
                   _main.tStart.Stop() : _main.t.Stop()
                   Declarer.templateChanged = False
                   _main.Close()
                   My.Forms.Main = Nothing
               End Sub)
        If Directory.Exists(DataFolder) Then Directory.Delete(DataFolder, True)
        Directory.CreateDirectory(DataFolder)
        File.Copy(Path.Combine(AppFolder, "data", "amsse.xml"), Path.Combine(DataFolder, "amsse.xml"), True)
        If setup IsNot Nothing Then setup(DataFolder)
        UI.Run(Sub()
                   My.Settings.Reset()
                   Dim app As New My.MyApplication()
                   UI.Invoke(app, "OnStartup", New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {})))
                   _main = My.Forms.Main
                   _main.Show()
                   UI.Pump(500)
                   ' The step start-up's timer takes 2 s later (the question to add a first account,
                   ' cancelled), taken here so that it comes at the same point in every test.
                   _main.tStart.Stop()
                   UI.Reply()
                   UI.Invoke(_main, "tStart_Tick", _main, EventArgs.Empty)
               End Sub)
    End Sub

    ''' <summary>Waits for start-up's background jobs (licence, server date) to finish.</summary>
    Public Sub WaitForBackJobs()
        Dim until As DateTime = DateTime.Now.AddSeconds(60)
        While Not Declarer.doneJobs AndAlso DateTime.Now < until
            Thread.Sleep(100)
        End While
        Assert.True(Declarer.doneJobs, "start-up's background jobs did not finish (is the web stand-in running?)")
    End Sub
End Module
