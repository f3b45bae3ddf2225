Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' One thread for every call into the library: Visual Basic keeps My.Application, and with it
''' the log writer, per thread, and the update windows belong to the thread that first made them.
''' Mono hands every posted callback, such as a finished download's, to the thread that first made
''' a WindowsFormsSynchronizationContext, so this thread makes it before any test makes a window.
''' The thread pumps messages only while a test's work runs (dialogs, waits).
''' </summary>
Public NotInheritable Class LibraryThread

    Public Shared ReadOnly Instance As New LibraryThread()

    Private ReadOnly Queue As New BlockingCollection(Of Action)

    ''' <summary>What stopped the thread from making its context (no display, say).</summary>
    Private StartFailure As Exception

    Private Sub New()
        Dim Ready As New ManualResetEvent(False)
        Dim Worker As New Thread(Sub()
                                     Try
                                         SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                     Catch Thrown As Exception
                                         StartFailure = Thrown
                                         Return
                                     Finally
                                         Ready.Set()
                                     End Try
                                     For Each Work As Action In Queue.GetConsumingEnumerable()
                                         Work()
                                     Next
                                 End Sub) With {.IsBackground = True}
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        Ready.WaitOne()
    End Sub

    ''' <summary>Runs Work on the library thread and passes on what it throws.</summary>
    Public Sub Run(ByVal Work As Action)
        If StartFailure IsNot Nothing Then Throw New InvalidOperationException("The library thread did not start.", StartFailure)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Using Done As New ManualResetEvent(False)
            Queue.Add(Sub()
                          Try
                              Work()
                          Catch Thrown As Exception
                              Failure = ExceptionDispatchInfo.Capture(Thrown)
                          Finally
                              Done.Set()
                          End Try
                      End Sub)
            Done.WaitOne()
        End Using
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>Closes the windows the library thread still holds.</summary>
    Public Sub CloseWindows()
        Run(Sub()
                For Each Window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(Open) Not Open.InvokeRequired).ToArray()
                    Window.Dispose()
                Next
            End Sub)
    End Sub
End Class
