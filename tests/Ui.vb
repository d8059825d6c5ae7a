' Test helper: runs the program's forms on one thread with a message loop, as the program runs,
' and answers the modal dialogs that the program shows on the way.
Imports System.Threading

Friend Module Ui
    Private Pump As Control
    Private ReadOnly Answers As New List(Of KeyValuePair(Of String, DialogResult))
    Private WithEvents Answerer As Windows.Forms.Timer
    Private Stuck As Boolean

    ' Runs Work on the program's thread and rethrows what it threw.
    Sub Run(Work As Action)
        If Pump Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim UiThread As New Thread(Sub()
                                           Pump = New Control
                                           Pump.CreateControl()
                                           Answerer = New Windows.Forms.Timer With {.Interval = 200}
                                           Answerer.Start()
                                           Ready.Set()
                                           Application.Run()
                                       End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
            Ready.WaitOne()
        End If
        If Not Pump.InvokeRequired Then
            Work()
            Return
        End If
        Dim Failure As Exception = Nothing
        ' Without the test thread's context, so that what the program sets on its thread (the
        ' culture of Form2's Load) stays there as in the program.
        Dim Done As IAsyncResult
        Using ExecutionContext.SuppressFlow()
            Done = Pump.BeginInvoke(Sub()
                                        Try
                                            Work()
                                        Catch ex As Exception
                                            Failure = ex
                                        End Try
                                    End Sub)
        End Using
        ' A modal form that no test answers would hold the program's thread: after a minute every
        ' open modal form is cancelled and the test fails, so that the next tests can run.
        If Not Done.AsyncWaitHandle.WaitOne(60000) Then
            Dim Open = String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name))
            Stuck = True
            Done.AsyncWaitHandle.WaitOne(10000)
            Stuck = False
            Throw New TimeoutException("The program's thread did not come back; open forms: " & Open)
        End If
        If Failure IsNot Nothing Then Throw New Exception(Failure.GetType.Name & ": " & Failure.Message, Failure)
    End Sub

    ' The start page as the program shows it at start (My.Forms.Form2, with its Load), opened when
    ' it is not open.
    Function StartPage() As GalroFen.Form2
        Dim Page As GalroFen.Form2 = Nothing
        Run(Sub()
                Page = GalroFen.My.MyProject.Forms.Form2
                If Not Page.Visible Then Page.Show()
            End Sub)
        Wait(300)
        Return Page
    End Function

    ' Closes the start page through its own close (as Ctrl+E does), so the next StartPage starts
    ' the program's page anew.
    Sub CloseStartPage()
        Run(Sub() GalroFen.My.MyProject.Forms.Form2.Close())
        Wait(300)
    End Sub

    ' The next time a modal form of this name shows, it is closed with Result.
    Sub Answer(FormName As String, Result As DialogResult)
        SyncLock Answers
            Answers.Add(New KeyValuePair(Of String, DialogResult)(FormName, Result))
        End SyncLock
    End Sub

    ' Starts Work on the program's thread and returns at once: for a step that opens a modal form
    ' (ShowDialog) in which the test goes on working through Run.
    Sub Post(Work As Action)
        Run(Sub() Pump.BeginInvoke(Work))
    End Sub

    ' A click of Button on Target as the mouse gives it (MouseDown, Click only for the left button,
    ' MouseUp); call it on the program's thread (in Run or Post).
    Sub Press(Target As Control, Optional Button As MouseButtons = MouseButtons.Left)
        Dim Args As New MouseEventArgs(Button, 1, Target.Width \ 2, Target.Height \ 2, 0)
        For Each Name In If(Button = MouseButtons.Left, {"OnMouseDown", "OnClick", "OnMouseUp"}, {"OnMouseDown", "OnMouseUp"})
            GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {Args})
        Next
    End Sub

    ' Name and Label1 text of each modal form that Answer closed, oldest first.
    Friend ReadOnly Answered As New List(Of String)

    ' Lets the program's own timers and messages run for a while.
    Sub Wait(Milliseconds As Integer)
        Dim Until = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Run(Sub() Application.DoEvents())
            Thread.Sleep(20)
        Loop
    End Sub

    ' Types keys into the program's focused control, as the keyboard or the remote does.
    Sub Keys(Text As String)
        Run(Sub() SendKeys.SendWait(Text))
        Wait(100)
    End Sub

    ' Types text into the focused control through the X server, as a keyboard does (xdotool).
    Sub TypeText(Text As String)
        Xdotool("type --delay 40 """ & Text & """")
    End Sub

    ' Presses keys by their X names ("Return", "Next" for PageDown, "ctrl+e"), each held 0.12 s as
    ' a remote or a hand does.
    Sub PressKeys(ParamArray Names() As String)
        For Each Name In Names
            Xdotool("keydown " & Name & " sleep 0.12 keyup " & Name)
        Next
    End Sub

    ' Moves the display's pointer onto the middle of Target, as a hand on the mouse does.
    Sub MovePointer(Target As Control)
        Dim Middle As Point
        Run(Sub() Middle = Target.PointToScreen(New Point(Target.Width \ 2, Target.Height \ 2)))
        Xdotool("mousemove " & Middle.X & " " & Middle.Y)
    End Sub

    Private Sub Xdotool(Arguments As String)
        Using Tool = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False})
            Tool.WaitForExit()
        End Using
        Thread.Sleep(300)
        Wait(100)
    End Sub

    ' The open form of this name (Nothing when none is open).
    Function OpenForm(FormName As String) As Form
        Dim Found As Form = Nothing
        Run(Sub() Found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = FormName))
        Return Found
    End Function

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        SyncLock Answers
            For Each Form As Form In Application.OpenForms.Cast(Of Form).ToList
                Dim Found = Answers.FindIndex(Function(a) a.Key = Form.Name)
                If Stuck AndAlso Form.Modal Then Form.DialogResult = DialogResult.Cancel
                If Found >= 0 AndAlso Form.Modal AndAlso Form.Visible Then
                    Dim Label = Form.Controls.Find("Label1", True)
                    Answered.Add(Form.Name & ": " & If(Label.Length > 0, Label(0).Text, ""))
                    Form.DialogResult = Answers(Found).Value
                    Answers.RemoveAt(Found)
                End If
            Next
        End SyncLock
    End Sub
End Module
