' Holds plan summaries keyed by PlanId, plus the Guid of the default plan.
Imports System.Collections.ObjectModel

''' <summary>
''' 报表计划集合
''' </summary>
Public Class ReportPlanInfoCollection
    Inherits KeyedCollection(Of Guid, ReportPlanInfo)

    ''' <summary>
    ''' Two plans sharing a PlanId cannot both be added.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(item As ReportPlanInfo) As Guid
        Return item.PlanId
    End Function


    Public Property DefaultPlan As Guid


End Class
