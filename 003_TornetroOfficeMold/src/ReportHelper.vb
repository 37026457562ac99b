Imports Tornetro.Office

''' <summary>
''' 报表生成：按计划填写每个模板文件并保存。
''' </summary>
Public Class ReportHelper
    Implements IDisposable

    Public Event ThreadException(ByVal sender As Object, ByVal e As ExceptionEventArgs)
    Public Event Progress(ByVal sender As Object, ByVal e As ProgressEventArgs)
    Public Event Operate(ByVal sender As Object, ByVal e As OperateEventArgs)
    Public Event Completed(ByVal sender As Object, ByVal e As CompletedEventArgs)

    Private ReadOnly _plan As ReportPlan

    Public Sub New(ByVal plan As ReportPlan)
        _plan = plan
    End Sub

    Public Sub Start()
    End Sub

    Public Sub [Stop]()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub

End Class
