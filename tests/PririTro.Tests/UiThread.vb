' Runs each test's body on a thread of its own, as the program runs Form1 on its main thread;
' one test at a time, since the benchmarks time the processors and the windows share one display.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module UiThread

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Form1 as the program creates and shows it: My application's main form is its default instance.
    Public Function ShowMainForm() As Form1
        Dim form As Form1 = My.MyProject.Forms.Form1
        form.Show()
        Return form
    End Function

    ' The forms of this thread open now, Form1's message boxes among them.
    Public Function OpenForms() As Form()
        Return Application.OpenForms.Cast(Of Form)().ToArray()
    End Function

    ' Pumps the message loop until the condition holds, for two seconds at most.
    Public Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(2)
        While Not condition() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function

End Module
