Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' One thread with a message loop for every call into the library: Visual Basic keeps
''' My.Application, and with it the log writer, per thread and call context, and the update
''' windows belong to the thread that first made them.
''' </summary>
Public NotInheritable Class LibraryThread
    Implements IDisposable

    Private ReadOnly Target As Control

    Public Sub New()
        Dim Ready As New ManualResetEvent(False)
        Dim Made As Control = Nothing
        Dim Worker As New Thread(Sub()
                                     Made = New Control()
                                     Made.CreateControl()
                                     Ready.Set()
                                     Application.Run()
                                 End Sub) With {.IsBackground = True}
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        Ready.WaitOne()
        Target = Made
    End Sub

    ''' <summary>Runs Work on the library thread and passes on what it throws.</summary>
    Public Sub Run(ByVal Work As Action)
        Dim Failure As ExceptionDispatchInfo = Nothing
        ' My.Application lives in the call context, which Invoke would bring from the caller.
        Using Flow As AsyncFlowControl = ExecutionContext.SuppressFlow()
            Target.Invoke(Sub()
                              Try
                                  Work()
                              Catch Thrown As Exception
                                  Failure = ExceptionDispatchInfo.Capture(Thrown)
                              End Try
                          End Sub)
        End Using
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Target.Invoke(Sub()
                          For Each Window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(Open) Not Open.InvokeRequired).ToArray()
                              Window.Dispose()
                          Next
                          Target.Dispose()
                          Application.ExitThread()
                      End Sub)
    End Sub
End Class
