' Test helper: runs the program's forms on one thread with a message loop, as the program runs,
' and answers the modal dialogs that the program shows on the way.
Imports System.Threading

Friend Module Ui
    Private Pump As Control
    Private ReadOnly Answers As New List(Of KeyValuePair(Of String, DialogResult))
    Private WithEvents Answerer As Windows.Forms.Timer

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
        Dim Failure As Exception = Nothing
        Pump.Invoke(Sub()
                        Try
                            Work()
                        Catch ex As Exception
                            Failure = ex
                        End Try
                    End Sub)
        If Failure IsNot Nothing Then Throw New Exception(Failure.GetType.Name & ": " & Failure.Message, Failure)
    End Sub

    ' The next time a modal form of this name shows, it is closed with Result.
    Sub Answer(FormName As String, Result As DialogResult)
        SyncLock Answers
            Answers.Add(New KeyValuePair(Of String, DialogResult)(FormName, Result))
        End SyncLock
    End Sub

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

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        SyncLock Answers
            For Each Form As Form In Application.OpenForms.Cast(Of Form).ToList
                Dim Found = Answers.FindIndex(Function(a) a.Key = Form.Name)
                If Found >= 0 AndAlso Form.Modal AndAlso Form.Visible Then
                    Form.DialogResult = Answers(Found).Value
                    Answers.RemoveAt(Found)
                End If
            Next
        End SyncLock
    End Sub
End Module
