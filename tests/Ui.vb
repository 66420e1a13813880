Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs every test body on one UI thread, where the program's forms and My.Forms' default instances
''' live, each with its own USB bus folder, in a working folder of the run's own that holds a config
''' from the program's first start; answers the modal windows a test expects, in order.
''' </summary>
Public NotInheritable Class Ui
    ''' <summary>
    ''' Test bodies, consumed one at a time by the single STA thread.
    ''' </summary>
    Private Shared ReadOnly work As New BlockingCollection(Of Action)()
    ' Each expected window: when it is ready for its step, and the step.
    Private Shared ReadOnly answers As New Queue(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))()
    ''' <summary>
    ''' Modal forms the answerer must skip: those already answered and those open when the last
    ''' expectation was queued.
    ''' </summary>
    Private Shared ReadOnly answered As New List(Of Form)()
    Public Shared Bus As String
    ''' <summary>
    ''' First exception from an answering step, rethrown by Run once the body returns.
    ''' </summary>
    Private Shared failed As ExceptionDispatchInfo

    ''' <summary>
    ''' A WinForms timer on this thread also ticks inside a modal dialog's message loop, so Answer
    ''' runs while the body is blocked showing a dialog.
    ''' </summary>
    Shared Sub New()
        topdir = Path.Combine(Path.GetTempPath(), "opn_dl_" & Guid.NewGuid().ToString("N"))
        Dim thread As New Thread(
            Sub()
                Dim answerer As New Windows.Forms.Timer() With {.Interval = 100}
                AddHandler answerer.Tick, AddressOf Answer
                answerer.Start()
                For Each body As Action In work.GetConsumingEnumerable()
                    body()
                Next
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        ' A background thread does not keep the test process alive after the run.
        thread.IsBackground = True
        thread.Start()
    End Sub

    ''' <summary>
    ''' Posts the body to the UI thread and blocks for up to two minutes; ExceptionDispatchInfo
    ''' rethrows a failure here with its original stack trace.
    ''' </summary>
    Public Shared Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         ' Clears what a previous test left queued or recorded.
                         answers.Clear()
                         failed = Nothing
                         ' Each test gets a new, empty bus folder, published through the OPN_USB
                         ' variable.
                         Bus = Path.Combine(Path.GetTempPath(), "opn_usb_" & Guid.NewGuid().ToString("N"))
                         Directory.CreateDirectory(Bus)
                         Environment.SetEnvironmentVariable("OPN_USB", Bus)
                         ' With no config yet, reading it is expected to raise one box, pressed
                         ' OK, as on the program's first start.
                         If Not IO.File.Exists(Path.Combine(topdir, "OPN_DL.cfg")) Then
                             Expect(Press("OK"))
                             ReadConfig()
                         End If
                         body()
                         ' A step failure is rethrown before leftover expectations are counted.
                         If failed IsNot Nothing Then failed.Throw()
                         Assert.True(answers.Count = 0, answers.Count & " expected window(s) never opened")
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread is stuck")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' Each step answers the next modal window that opens; the windows open now are not answered.
    Public Shared Sub Expect(ByVal ParamArray steps() As Action(Of Form))
        For Each s As Action(Of Form) In steps
            ' An always-true predicate makes the step answer the next eligible window as soon as
            ' it appears.
            Expect(Function(f) True, s)
        Next
    End Sub

    ' A step that waits until its window is ready for it.
    Public Shared Sub Expect(ByVal isReady As Func(Of Form, Boolean), ByVal [step] As Action(Of Form))
        answered.Clear()
        ' Snapshots the modal windows already showing, replacing the previous list, so none of
        ' them is taken for the expected one.
        answered.AddRange(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible))
        answers.Enqueue(Tuple.Create(isReady, [step]))
    End Sub

    Private Shared Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        ' Closed windows leave the list, so the list holds only windows still showing.
        answered.RemoveAll(Function(f) Not f.Visible)
        If answers.Count = 0 Then Return
        ' The most recently opened modal window that is visible and not skipped.
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f))
        ' If the window is not ready, the step stays queued and the check repeats on the next
        ' tick.
        If top Is Nothing OrElse Not answers.Peek().Item1(top) Then Return
        answered.Add(top)
        Dim [step] As Action(Of Form) = answers.Dequeue().Item2
        ' Posting the step lets the tick return first. On failure, disposing the window ends its
        ' modal loop so the body does not hang.
        top.BeginInvoke(New Action(Sub()
                                       Try
                                           [step](top)
                                       Catch ex As Exception
                                           If failed Is Nothing Then failed = ExceptionDispatchInfo.Capture(ex)
                                           top.Dispose()
                                       End Try
                                   End Sub))
    End Sub

    Public Shared Function All(ByVal c As Control) As IEnumerable(Of Control)
        ' Depth first: each child followed by all of its descendants.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    Public Shared Function Press(ByVal text As String, Optional ByVal shown As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(f)
                   If shown IsNot Nothing Then shown.Add(f.Text)
                   ' The ampersand is dropped so mnemonic captions match; no match makes First
                   ' throw, which is recorded as the step's failure.
                   All(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
               End Sub
    End Function

    ' Types a name into a file dialog and presses its Save or Open button.
    Public Shared Function Choose(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   ' The editable combo box is taken to be the file name box.
                   All(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   All(f).OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        ' Messages are pumped while polling, so the UI thread keeps running its forms and timers.
        Dim limit As Date = Now.AddSeconds(seconds)
        While Not condition()
            If Now > limit Then Throw New TimeoutException("Condition not met in " & seconds & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ' Plugs a scanner into the bus: its file appears whole, as a device does.
    Public Shared Function Plug(ByVal port As Integer, ByVal ParamArray memory() As String) As String
        Dim file As String = Path.Combine(Bus, "scanner" & port)
        ' Writing to a temp file and then moving it keeps a half-written scanner file from ever
        ' appearing in the bus.
        Dim staged As String = Path.GetTempFileName()
        IO.File.WriteAllLines(staged, {"Manufacturer=OPTO ELECTRONICS", "Caption=Barcode Scanner (COM" & port & ")", "DeviceId=104233", "Firmware=RBBV0251", "Protocol=C", "Battery=0"}.Concat(memory))
        IO.File.Move(staged, file)
        Return file
    End Function

    Public Shared Function Held(ByVal device As String, ByVal name As String) As String
        ' Returns the text after "name=" on the first matching line, or Nothing if none matches;
        ' for a plugged scanner, Held(file, "Battery") gives "0".
        Return IO.File.ReadAllLines(device).Where(Function(l) l.StartsWith(name & "=")).Select(Function(l) l.Substring(name.Length + 1)).FirstOrDefault()
    End Function

    Public Shared Function Temp(ByVal name As String) As String
        ' Gives a path beside the bus folder, such as the bus path plus "_nolog"; nothing is
        ' created here.
        Return Bus & "_" & name
    End Function
End Class
