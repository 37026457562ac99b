''' <summary>
''' One template file, keyed by Path in ReportFileItemCollection. Each instance has its own mark
''' collection.
''' </summary>
Public Class ReportFileItem
    Private Marks_ As New ReportMarkItemCollection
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
    ''' </summary>
    Public ReadOnly Property FileType() As FileTypes
        Get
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

    ''' <summary>
    ''' This is the live collection, so callers add marks to it directly.
    ''' </summary>
    Public ReadOnly Property Marks() As ReportMarkItemCollection
        Get
            Return Marks_

        End Get
    End Property
End Class
