Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the Windows Forms message loop of the test's thread until a condition holds, so that
''' posted events and dialogs run as they do in the program.
''' </summary>
Friend Module Pump

    ''' <summary>
    ''' Gives the test's thread the synchronization context a form's thread has.
    ''' </summary>
    Friend Sub InstallContext()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    Friend Sub Until(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim deadline = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

End Module
