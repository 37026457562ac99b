''' <summary>
''' Describes one template file: its name, its path, its type, and the marks to fill in it.
''' ReportFileItemCollection.Add stores the requested type in FileType_. FileType returns that
''' stored type, or falls back to the path's extension when the stored type is Other.
''' </summary>
Public Class ReportFileItem
    ''' <summary>
    ''' The collection is created with the item and exposed read-only, so marks are added through
    ''' Marks.Add and the collection itself is never replaced.
    ''' </summary>
    Private Marks_ As New ReportMarkItemCollection
    Friend FileType_ As FileTypes
    Public Enum FileTypes
        Other = 0
        Word = 1
        Excel = 2
    End Enum


    ''' <summary>
    ''' 获取或者设置模板名称。
    ''' </summary>
    Public Property Name() As String

    ''' <summary>
    ''' 获取或设置模板文件路径。
    ''' </summary>
    Public Property Path() As String


    ''' <summary>
    ''' 文件类型：Word，Excel，Other
    ''' The type given to ReportFileItemCollection.Add; with Other, the one the path's extension shows.
    ''' </summary>
    Public ReadOnly Property FileType() As FileTypes
        Get
            ' For example, Other with the path "a.XLSX" lowercases to ".xlsx" and gives Excel,
            ' while a path with no extension stays Other.
            If FileType_ <> FileTypes.Other Then Return FileType_
            Select Case IO.Path.GetExtension(Path).ToLowerInvariant()
                Case ".doc", ".docx", ".docm", ".dot", ".dotx", ".dotm"
                    Return FileTypes.Word
                Case ".xls", ".xlsx", ".xlsm", ".xlt", ".xltx", ".xltm"
                    Return FileTypes.Excel
                Case Else
                    Return FileTypes.Other
            End Select
        End Get

    End Property

    Public ReadOnly Property Marks() As ReportMarkItemCollection
        Get
            Return Marks_

        End Get
    End Property
End Class
