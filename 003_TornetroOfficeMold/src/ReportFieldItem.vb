''' <summary>
''' One field whose value fills marks. It is keyed by Name in ReportFieldItemCollection, so set Name
''' before adding the item and do not change it afterwards.
''' </summary>
Public Class ReportFieldItem

#Region "公开属性"
    ''' <summary>
    ''' 获取或者设置标识域的名称。
    ''' </summary>
    ''' <value>标识域的名字。 </value>
    Public Property Name() As String

    ''' <summary>
    ''' 获取或者设置一个值，它指示标识域是否为必选项。
    ''' </summary>
    ''' <value>默认值为<c>true</c>。</value>
    Public Property Required() As Boolean = True

    ''' <summary>
    ''' 获取或设置标识域的值的来源：用户输入或者预定义值
    ''' </summary>
    ''' <value>标识域的值的来源</value>
    Public Property ValueGrundlagen() As ValueGrundlagens

    ''' <summary>
    ''' 获取或设置标识域的值的类型。
    ''' </summary>
    ''' <value>若值的来源为用户输入，则标识域的值的类型不能为 <see cref="ValueTypes.BooleanType"/>。默认值是 <see cref="ValueTypes.StringType"/>。</value>
    Public Property ValueType() As ValueTypes


    ''' <summary>
    ''' 获取或设置域的值。
    ''' </summary>
    Public Property Value() As String


    ''' <summary>
    ''' 获取或设置域的默认值。
    ''' </summary>
    Public Property DefaultValue() As String


#End Region

    ''' <summary>
    ''' An unset ValueGrundlagen is UserInput, the zero member.
    ''' </summary>
    Public Enum ValueGrundlagens
        UserInput = 0
        Predefined = 1
    End Enum

    ''' <summary>
    ''' An unset ValueType is StringType, the zero member.
    ''' </summary>
    Public Enum ValueTypes
        StringType = 0
        MoneyType = 1
        DateType = 2
        BooleanType = 3
        NumberType = 4
    End Enum

    ''' <summary>
    ''' 获取或设置一个值，它指示标识域是否为公共域。
    ''' </summary>
    ''' <value>默认为<c>true</c>。</value>
    Public Property CommonField() As Boolean = True
End Class
