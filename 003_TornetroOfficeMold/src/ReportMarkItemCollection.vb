' Holds a file's marks keyed by mark name, and duplicate names make Add throw. The two Add
' overloads differ only in whether field names are copied in. Neither overload calls
' ResolveFields, so the fields that Text reads must be attached separately.
Imports System.Collections.ObjectModel

Public Class ReportMarkItemCollection
    Inherits KeyedCollection(Of String, ReportMarkItem)


    Protected Overrides Function GetKeyForItem(ByVal item As ReportMarkItem) As String
        Return item.Mark
    End Function

    Public Function Add(ByVal Mark As String, ByVal MarkType As ReportMarkItem.MarkTypes, _
                        ByVal FormatString As String) As ReportMarkItem
        Dim item As New ReportMarkItem
        With item
            .Mark = Mark
            .MarkType = MarkType
            .FormatString = FormatString
        End With
        MyBase.Add(item)
        Return item
    End Function

    Public Function Add(ByVal Mark As String, ByVal MarkType As ReportMarkItem.MarkTypes, _
                       ByVal FormatString As String, ByVal FieldNames As List(Of String)) As ReportMarkItem
        Dim item As New ReportMarkItem
        With item
            .Mark = Mark
            .MarkType = MarkType
            ' The names are copied into the mark's own list, so later changes to the caller's list
            ' don't reach the mark. Passing Nothing leaves the mark with no fields.
            If FieldNames IsNot Nothing Then .FieldNames.AddRange(FieldNames)
            .FormatString = FormatString
        End With
        MyBase.Add(item)
        Return item
    End Function
End Class
