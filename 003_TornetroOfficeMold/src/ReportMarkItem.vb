Public Class ReportMarkItem
    ''' <summary>
    ''' Created per instance and never replaced, so FieldNames always returns this same live list.
    ''' </summary>
    Private FieldNames_ As New List(Of String)
    Private Fields_ As ReportFieldItemCollection

    ''' <summary>
    ''' Values are explicit, so a new member needs an unused number. Reusing a number would make two
    ''' mark kinds equal.
    ''' </summary>
    Public Enum MarkTypes
        Text = 0
        Bookmark = 1
        Shape = 2
        WordHeader = 3
        WordFooter = 4

        ExcelRange = 5
        ExcelRow = 6
        ExcelColumn = 7
        '新加入Excel的页眉
        ExcelLeftHeader = 8
        ExcelCenterHeader = 9
        ExcelRightHeader = 10
        '新加入Excel的页脚
        ExcelLeftFooter = 11
        ExcelCenterFooter = 12
        ExcelRightFooter = 13

        ExcelDataCollection = 14

    End Enum


    Public Sub New()

    End Sub

#Region "初始化"
    ''' <summary>
    ''' Keeps the reference, not a copy, so later changes to that collection show here.
    ''' </summary>
    Friend Sub ResolveFields(ByRef fields As ReportFieldItemCollection)
        Fields_ = fields
    End Sub
#End Region

#Region "属性"

    ''' <summary>
    ''' 获取或者设置标记名。
    ''' </summary>

    Public Property Mark() As String


    ''' <summary>
    ''' 获取或设置标记类型
    ''' </summary>

    Public Property MarkType() As MarkTypes


    ''' <summary>
    ''' 获取字段集合
    ''' </summary>

    Public ReadOnly Property FieldNames() As List(Of String)
        Get
            Return FieldNames_
        End Get
    End Property

    ''' <summary>
    ''' 获取或设置格式化字符串
    ''' </summary>

    Public Property FormatString() As String

    ''' <summary>
    ''' 获取标记的文本：各字段的值按其类型读出，再用格式化字符串组成。
    ''' With no FormatString the values are joined as they are.
    ''' </summary>
    Public ReadOnly Property Text() As String
        Get
            Dim values As New List(Of Object)
            For Each name As String In FieldNames_
                values.Add(FieldValue(Fields_(name)))
            Next
            If String.IsNullOrEmpty(FormatString) Then Return String.Concat(values)
            Return String.Format(FormatString, values.ToArray())
        End Get
    End Property

    ''' <summary>
    ''' A field's value read as its ValueType: a field with no value takes its DefaultValue, a
    ''' Predefined field always does; an empty value stays an empty string.
    ''' </summary>
    Friend Shared Function FieldValue(ByVal field As ReportFieldItem) As Object
        Dim value As String = field.Value
        If field.ValueGrundlagen = ReportFieldItem.ValueGrundlagens.Predefined OrElse String.IsNullOrEmpty(value) Then
            value = field.DefaultValue
        End If
        If String.IsNullOrEmpty(value) Then Return ""
        Select Case field.ValueType
            Case ReportFieldItem.ValueTypes.DateType
                Return CDate(value)
            Case ReportFieldItem.ValueTypes.NumberType, ReportFieldItem.ValueTypes.MoneyType
                Return CDec(value)
            Case ReportFieldItem.ValueTypes.BooleanType
                Return CBool(value)
            Case Else
                Return value
        End Select
    End Function

#End Region


End Class
