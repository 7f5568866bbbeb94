Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a thread of its own, where the program's default-instance mainForm is new, shown
''' as the program shows it, and closed at the end. Controls are driven and timers tick there.
''' </summary>
Friend Module Gui
    Sub Run(ByVal body As Action(Of DP40.mainForm))
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim form As DP40.mainForm = DP40.My.MyProject.Forms.mainForm
                                Try
                                    form.Show()
                                    body(form)
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    form.Close()
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Lets the form's events and timers run for the given time.</summary>
    Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Runs a test with the module stand-in started and the form connected to it.</summary>
    Sub RunConnected(ByVal body As Action(Of DP40.mainForm))
        Using device As New ModuleStandIn()
            Run(Sub(form)
                    Connect(form)
                    body(form)
                End Sub)
        End Using
    End Sub

    ''' <summary>Answers the confirmation and the success message, as a user connecting does.</summary>
    Sub Connect(ByVal form As DP40.mainForm)
        Dim dialogs As New Answers("OK", "OK")
        form.btnConnect.PerformClick()
        dialogs.Done()
        Assert.Equal({"Please select address and buadrate according to DIP SWITCH before connecting port", "Connect Module Successful."}, dialogs.Messages)
    End Sub

    ''' <summary>Reads registers through the program's own port, as the form does.</summary>
    Function Registers(ByVal form As DP40.mainForm, ByVal strAddressLength As String) As String
        Return form.SendCommandREG("R", strAddressLength, form.numAddress.Value)
    End Function
End Module

''' <summary>
''' Answers the program's modal dialogs in turn, as a user does: a String clicks that button on a
''' message box and keeps its text in Messages; an Action(Of Form) works another dialog. A message
''' box with no answer left is closed with its first button, and kept, so that the test sees it.
''' </summary>
Friend Class Answers
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly pending As New Queue(Of Object)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents tmrAnswer As New Windows.Forms.Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray answerList() As Object)
        For Each answer As Object In answerList
            pending.Enqueue(answer)
        Next
        tmrAnswer.Start()
    End Sub

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        ' A dialog is answered once Mono has raised its Shown event, so not while its Load still runs.
        If dialog Is Nothing OrElse answered.Contains(dialog) OrElse Not CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)) Then Exit Sub
        answered.Add(dialog)
        Dim answer As Object = If(pending.Count > 0, pending.Dequeue(), Nothing)
        Dim action As Action(Of Form) = TryCast(answer, Action(Of Form))
        If action IsNot Nothing Then
            ' Mono fires no timer whose Tick still runs, so the work waits until this Tick is over.
            dialog.BeginInvoke(action, dialog)
            Exit Sub
        End If
        Messages.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
        Dim buttons = dialog.Controls.OfType(Of Button)()
        Dim button As Button = If(buttons.FirstOrDefault(Function(b) b.Text = CStr(answer)), buttons.First())
        button.PerformClick()
    End Sub

    ''' <summary>Stops answering.</summary>
    Public Sub Done()
        tmrAnswer.Stop()
    End Sub
End Class

''' <summary>
''' The module stand-in on COM3 in the working folder, which xunit makes the test build folder,
''' started by stubs/module.sh as the start command starts it, with fresh registers.
''' </summary>
Friend Class ModuleStandIn
    Implements IDisposable
    Private ReadOnly socat As Process

    Public Sub New(Optional ByVal station As Integer = 1)
        IO.File.Delete("COM3")
        socat = Process.Start(New ProcessStartInfo("sh", "../../../../../stubs/module.sh " & station) With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim ready As Task(Of String) = socat.StandardError.ReadLineAsync()
        If Not ready.Wait(30000) OrElse Not ready.Result.Contains("ready") Then Throw New Exception("The module stand-in did not start: " & ready.Result)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not socat.HasExited Then socat.Kill()
        socat.WaitForExit()
    End Sub
End Class
