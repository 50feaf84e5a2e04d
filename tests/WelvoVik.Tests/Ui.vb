Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs the form tests on one thread, as the program runs its window on one: Mono's Windows
''' Forms keeps a window's messages and timers on the thread that made it.
''' </summary>
Public Module Ui

    Private ReadOnly mWork As New BlockingCollection(Of Action)
    Private ReadOnly mThread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each work As Action In mWork.GetConsumingEnumerable()
                                    work()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal work As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            mWork.Add(Sub()
                          Try
                              work()
                          Catch ex As Exception
                              failure = ex
                          Finally
                              done.Set()
                          End Try
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

End Module
