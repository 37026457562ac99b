Option Compare Binary
Option Explicit On
Option Strict On
Imports Tornetro.Office.Mold.ReportMarkItem

''' <summary>
''' 报表的计划信息
''' </summary>
Public Class ReportPlan
    Implements IDisposable

    ''' <summary>
    ''' 名称
    ''' </summary>
    Public Property Name As String

    ''' <summary>
    ''' 版本
    ''' </summary>
    Public Property Version As System.Version

    ''' <summary>
    ''' 作者
    ''' </summary>
    Public Property Author As String

    ''' <summary>
    ''' 标识
    ''' </summary>
    Public Property PlanId As Guid

    ''' <summary>
    ''' Read-only, so callers cannot swap in another collection, but they can still add or remove
    ''' fields through it.
    ''' </summary>
    Public ReadOnly Property Fields As New ReportFieldItemCollection

    ''' <summary>
    ''' The same holds for files: the reference is fixed from outside, the contents are not.
    ''' </summary>
    Public ReadOnly Property Files As New ReportFileItemCollection

    Public Sub Dispose() Implements IDisposable.Dispose
        Fields.Clear()
        Files.Clear()
    End Sub

End Class
