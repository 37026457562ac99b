Imports System.IO

''' <summary>
''' 报表计划的概要信息
''' </summary>
Public Class ReportPlanInfo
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
    ''' 文件路径
    ''' </summary>
    Public Property Path As String

    ''' <summary>
    ''' 状态
    ''' </summary>
    Public Property State As ReportPlanState

    ''' <summary>
    ''' Nested, so outside this class it is named ReportPlanInfo.ReportPlanState. An unset State is
    ''' 0, which reads as Regular.
    ''' </summary>
    Public Enum ReportPlanState
        ''' <summary>
        ''' 正常
        ''' </summary>
        Regular = 0
        ''' <summary>
        ''' 禁用
        ''' </summary>
        Disabled = 1
        ''' <summary>
        ''' 模板文件丢失
        ''' </summary>
        LostFile = 2
    End Enum

    Public Property Register As Boolean


    ''' <summary>
    ''' 标识
    ''' </summary>
    Public Property PlanId As Guid

    Public Property Key As String


End Class
