''' <summary>
''' 报表计划信息的操作
''' </summary>
Public Class ReportPlanHelper

    ''' <summary>
    ''' Shared, so one list serves the whole process; callers can change its items but not replace
    ''' it.
    ''' </summary>
    Public Shared ReadOnly Property PlanInfoList As ReportPlanInfoCollection

    Public Shared Sub SavePlanState(ByRef plans As ReportPlanInfoCollection)

    End Sub

    Public Shared Function LoadFromFile(file As String) As ReportPlan

    End Function

    Public Shared Function GetReportPlanInfo(file As String) As ReportPlanInfo

    End Function

    Public Shared Function CheckFile(file As String) As Boolean

    End Function

End Class
