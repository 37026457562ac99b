Namespace Global.Tornetro.Office
''' <summary>
''' 执行完成事件参数
''' </summary>
Public Class CompletedEventArgs
    ''' <summary>
    ''' 完成类型
    ''' </summary>
    Public Enum CompletedType
        ''' <summary>
        ''' 无定义
        ''' </summary>
        None = 0
        ''' <summary>
        ''' 已挂起
        ''' </summary>
        Paused = 1
        ''' <summary>
        ''' 已取消
        ''' </summary>
        Cancelled = 2
        ''' <summary>
        ''' 已完成
        ''' </summary>
        OK = 3
        ''' <summary>
        ''' 无结果
        ''' </summary>
        [Nothing] = 4
        ''' <summary>
        ''' 用户取消
        ''' </summary>
        UserCancel = 5
        ''' <summary>
        ''' 出错
        ''' </summary>
        [Error] = 6
    End Enum
    Dim _type As CompletedType
    Dim _content As String
    ''' <summary>
    ''' The type is stored unchecked. None is the zero default, so only Paused and Cancelled name an
    ''' actual completion state.
    ''' </summary>
    Sub New(ByVal type As CompletedType)
        _type = type
    End Sub
    Sub New(ByVal type As CompletedType, ByVal content As String)
        _type = type
        _content = content
    End Sub
    ''' <summary>
    ''' 完成类型
    ''' </summary>
    ReadOnly Property Type() As CompletedType
        Get
            Return _type
        End Get
    End Property
    ''' <summary>
    ''' 完成的内容
    ''' </summary>
    ReadOnly Property Content() As String
        Get
            Return _content
        End Get
    End Property

End Class
End Namespace
