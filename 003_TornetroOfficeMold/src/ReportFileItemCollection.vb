' Holds template files keyed by their path. Add creates the item and sets its stored file type.
Imports System.Collections.ObjectModel

Public Class ReportFileItemCollection
    Inherits KeyedCollection(Of String, ReportFileItem)

    Protected Overrides Function GetKeyForItem(ByVal item As ReportFileItem) As String
        ' Keying by path lets one name appear on several files, but a repeated path makes Add
        ' throw ArgumentException.
        Return item.Path
    End Function

    Public Function Add(ByVal Path As String, ByVal Name As String, ByVal FileType As ReportFileItem.FileTypes) As ReportFileItem
        Dim item As New ReportFileItem
        item.Name = Name
        item.Path = Path
        item.FileType_ = FileType
        MyBase.Add(item)
        Return item
    End Function

End Class
