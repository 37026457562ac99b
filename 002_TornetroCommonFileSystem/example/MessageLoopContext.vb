Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs posted callbacks one at a time on the thread that calls Run, as a window's message loop
''' does, so FileSearcher's events arrive in the order the search sends them. Post waits until its
''' callback has run, so a handler that calls StopSearch stops the search before it goes on.
''' </summary>
Public Class MessageLoopContext
    Inherits SynchronizationContext

    Private ReadOnly queue As New BlockingCollection(Of Action)
    Private loopThread As Thread

    Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
        If Thread.CurrentThread Is loopThread Then
            d(state)
            Return
        End If
        Using done As New ManualResetEventSlim
            queue.Add(Sub()
                          Try
                              d(state)
                          Finally
                              done.Set()
                          End Try
                      End Sub)
            done.Wait()
        End Using
    End Sub

    ''' <summary>
    ''' Runs the callbacks until Quit is called.
    ''' </summary>
    Public Sub Run()
        loopThread = Thread.CurrentThread
        For Each callback As Action In queue.GetConsumingEnumerable()
            callback()
        Next
    End Sub

    Public Sub Quit()
        queue.CompleteAdding()
    End Sub

End Class
