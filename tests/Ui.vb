Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Creates the main form as the program's start does, through My.MyApplication.
''' </summary>
Friend Class TestApplication
    Inherits Global.Blade_Runner_Installer.My.MyApplication

    ''' <summary>
    ''' The subclass reaches the protected OnCreateMainForm, so the form is built as at program
    ''' start without running the application's message loop. Show and Pump then let its Load and
    ''' first events run.
    ''' </summary>
    Friend Shared Function Start() As bladesetup
        Dim app As New TestApplication()
        app.OnCreateMainForm()
        Dim form = DirectCast(app.MainForm, bladesetup)
        form.Show()
        Ui.Pump()
        Return form
    End Function
End Class

Friend Module Ui

    ''' <summary>
    ''' Gives about 100 ms of message handling, in 20 rounds with 5 ms sleeps, so queued messages
    ''' and short timers run on the test's thread.
    ''' </summary>
    Friend Sub Pump()
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ''' <summary>
    ''' Pumps messages while polling, so form timers and worker events can change the state being
    ''' awaited. It throws once the given seconds, 60 by default, have passed.
    ''' </summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Throw New TimeoutException("The condition was not met in time.")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Friend Sub Run(ByVal program As String, ByVal ParamArray args() As String)
        ' Each argument is wrapped in double quotes so that paths stay single arguments, and any
        ' nonzero exit fails the test.
        Dim info As New ProcessStartInfo(program, String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False}
        Using p = Process.Start(info)
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    Friend Function NewFolderName(ByVal prefix As String) As String
        ' Builds a path only and creates nothing; the GUID's 32 hex digits keep runs apart.
        Return IO.Path.Combine(IO.Path.GetTempPath(), prefix & Guid.NewGuid().ToString("N"))
    End Function

    Friend Sub Click(ByVal control As Control)
        ' Raises Click through the protected OnClick, for controls such as picture boxes that have
        ' no PerformClick.
        control.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub
End Module

''' <summary>
''' Reads and answers every message box and folder dialog that opens while it lives, in order, from
''' a timer on the test's thread, by clicking the button of the answer; a box with no answer left gets OK.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Friend ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As Queue(Of DialogResult)
    Private ReadOnly answered As New HashSet(Of Form)
    ''' <summary>
    ''' The timer ticks on the thread that made it, and it keeps ticking while a modal box runs its
    ''' own loop.
    ''' </summary>
    Private WithEvents timer As New Timer With {.Interval = 50}

    Friend Sub New(ByVal ParamArray replies() As DialogResult)
        answers = New Queue(Of DialogResult)(replies)
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim boxes As List(Of Form)
        Try
            ' OpenForms can change during enumeration and throw; that tick is skipped and the next
            ' one retries.
            boxes = Application.OpenForms.Cast(Of Form).Where(Function(f) {"MessageBoxForm", "DialogForm"}.Contains(f.GetType().Name) AndAlso f.Visible).ToList()
        Catch ex As InvalidOperationException
            Exit Sub
        End Try
        ' HashSet.Add returns False for a box already seen, so each box is recorded and answered
        ' once.
        For Each box In boxes.Where(Function(b) answered.Add(b))
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Texts.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
            Dim reply = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK).ToString()
            Dim button = box.Controls.OfType(Of Button)().First(Function(b) b.Text = reply)
            ' The button is found by the reply's name, such as "OK" or "Cancel". BeginInvoke runs
            ' the click after this tick returns.
            box.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>
''' The sample disc of stubs/disc.sh, holding BASE and CD1 to CD(lastDisc), mounted at Root.
''' </summary>
Friend Class SampleDisc
    Implements IDisposable

    Friend ReadOnly Root As String = NewFolderName("blade-disc-")

    Friend Sub New(Optional ByVal lastDisc As Integer = 4)
        ' Runs disc.sh beside the test assembly to mount BASE and CD1 to CD(lastDisc) at Root;
        ' Dispose unmounts it.
        Ui.Run("bash", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "disc.sh"), "mount", Root, CStr(lastDisc))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run("bash", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "disc.sh"), "umount", Root)
    End Sub
End Class
