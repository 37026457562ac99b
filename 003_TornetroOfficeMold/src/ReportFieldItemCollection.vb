' Keeps report fields keyed by their Name, so they can be looked up by a mark's field names. Add
' builds a field from the given settings, leaves Value unset and CommonField at True, then stores
' and returns it.
Imports System.Collections.ObjectModel

Public Class ReportFieldItemCollection
    Inherits KeyedCollection(Of String, ReportFieldItem)


    ''' <summary>
    ''' Names are compared case-sensitively, and adding a second field with the same name throws
    ''' ArgumentException.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(ByVal item As ReportFieldItem) As String
        Return item.Name
    End Function

    Public Function Add(ByVal Name As String, ByVal Required As Boolean, _
                       ByVal DefaultValue As String, ByVal ValueType As ReportFieldItem.ValueTypes, _
                       ByVal ValueGrundlagen As ReportFieldItem.ValueGrundlagens) As ReportFieldItem
        Dim item As New ReportFieldItem
        With item
            .Name = Name
            .Required = Required
            .DefaultValue = DefaultValue
            .ValueType = ValueType
            .ValueGrundlagen = ValueGrundlagen
        End With
        MyBase.Add(item)
        Return item
    End Function

End Class
