<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the program's windows as a user would: the main window as the program shows it, a button
''' pressed, and the modal dialog it opens handled from a timer while the dialog waits.
''' </summary>
Friend Module Ui
    ' Runs Body on a thread of its own, then closes the forms it left, and fails when it has not ended
    ' within a minute, as when a dialog waits for a reply that never comes.
    Sub OnUiThread(ByVal Body As Action)
        Dim Failure As Exception = Nothing
        Dim Worker As New Threading.Thread(
            Sub()
                Try
                    Body()
                Catch ex As Exception
                    Failure = ex
                End Try
                Application.OpenForms.Cast(Of Form)().ToList().ForEach(Sub(F) F.Close())
            End Sub)
        Worker.IsBackground = True
        Worker.SetApartmentState(Threading.ApartmentState.STA)
        Worker.Start()
        Assert.True(Worker.Join(60000), "the windows did not answer within a minute")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ' The main window as the program shows it, with the port and speed chosen from its lists.
    Function MainWindow(ByVal PortIndex As Integer, ByVal SpeedIndex As Integer) As Form1
        MainWindow = New Form1
        MainWindow.Show()
        MainWindow.ComboBox1.SelectedIndex = PortIndex
        MainWindow.ComboBox2.SelectedIndex = SpeedIndex
    End Function

    ' Lets the forms' timers run for the given time.
    Sub Wait(ByVal Milliseconds As Integer)
        Dim Watch = Diagnostics.Stopwatch.StartNew()
        Do While Watch.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' The forms shown now. Mono keeps its message boxes out of Application.OpenForms, so they are
    ' found through its table of windows.
    Function ShownForms() As List(Of Form)
        Dim HwndType = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd")
        Dim Windows = CType(HwndType.GetField("windows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Collections.IDictionary)
        Dim Handlers = Windows.Values.Cast(Of Object)().Select(Function(W) CType(HwndType.GetProperty("Handle").GetValue(W), IntPtr)).ToList()
        Return Handlers.Select(Function(H) TryCast(Control.FromHandle(H), Form)).Where(Function(F) F IsNot Nothing AndAlso F.Visible).Distinct().ToList()
    End Function

    ' The text of a message box that MsgBox shows.
    Function MessageText(ByVal Box As Form) As String
        Return CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
    End Function

    ' Presses Opener. While the modal dialog it opens waits, each step in turn runs on the first
    ' shown form whose type has the step's name, which is then closed; any form still shown after
    ' the last step, or after a step failed, is closed too.
    Sub Click(ByVal Opener As Button, ByVal ParamArray Steps() As (Name As String, Body As Action(Of Form)))
        Dim Owner As Form = Opener.FindForm()
        Dim Failure As Exception = Nothing
        Dim StepIndex As Integer = 0
        Dim Poll As New Timer With {.Interval = 50}
        AddHandler Poll.Tick,
            Sub()
                Poll.Stop()
                Dim Shown = ShownForms().Where(Function(F) F IsNot Owner).ToList()
                If Failure Is Nothing AndAlso StepIndex < Steps.Length Then
                    Dim Found = Shown.FirstOrDefault(Function(F) F.GetType().Name = Steps(StepIndex).Name)
                    If Found IsNot Nothing Then
                        Try
                            Steps(StepIndex).Body?.Invoke(Found)
                        Catch ex As Exception
                            Failure = ex
                        End Try
                        StepIndex += 1
                        If Found.Visible Then Found.Close()
                    End If
                Else
                    Shown.ForEach(Sub(F) F.Close())
                End If
                Poll.Start()
            End Sub
        Poll.Start()
        Opener.PerformClick()
        Poll.Dispose()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
        Assert.True(StepIndex = Steps.Length, Steps(Math.Min(StepIndex, Steps.Length - 1)).Name & " was not shown")
    End Sub

    Sub Click(Of T As Form)(ByVal Opener As Button, ByVal Body As Action(Of T))
        Click(Opener, (GetType(T).Name, Sub(F) Body(DirectCast(F, T))))
    End Sub
End Module

''' <summary>
''' A new receiver stand-in for each test, behind a pseudo-terminal linked as the port in the
''' test's working folder, as the start command runs it.
''' </summary>
Public MustInherit Class WithReceiver
    Implements IDisposable
    Private ReadOnly Port As String
    Private ReadOnly Socat As Process

    Protected Sub New(ByVal Port As String)
        Me.Port = Port
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Socat = Linked(Port, "mono Receiver.exe memory.txt")
    End Sub

    ' Runs Program behind a pseudo-terminal linked as Port, once the link is there.
    Protected Shared Function Linked(ByVal Port As String, ByVal Program As String) As Process
        IO.File.Delete(Port)
        Linked = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " EXEC:""" & Program & """") With {.UseShellExecute = False})
        Dim Watch = Diagnostics.Stopwatch.StartNew()
        Do Until IO.File.Exists(Port) OrElse Watch.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(20)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
        Socat.WaitForExit()
        IO.File.Delete(Port)
    End Sub
End Class
