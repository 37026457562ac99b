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

    ''' <summary>
    ''' Runs an action on the first shown form that matches (a dialog or a message box), from the
    ''' message loop that shows it; the test goes on to the call that shows the form.
    ''' </summary>
    Friend Sub WhenShown(match As Func(Of Form, Boolean), action As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso match(f))
                                   If form Is Nothing Then Return
                                   timer.Dispose()
                                   action(form)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Clicks a tool strip item as the mouse does: under Mono PerformClick raises only the item's
    ''' Click, while a mouse click also raises its strip's ItemClicked.
    ''' </summary>
    Friend Sub Click(item As ToolStripItem)
        item.PerformClick()
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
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
