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
    End Enum
    Dim _type As CompletedType
    ''' <summary>
    ''' The type is stored unchecked. None is the zero default, so only Paused and Cancelled name an
    ''' actual completion state.
    ''' </summary>
    Sub New(ByVal type As CompletedType)
        _type = type
    End Sub
    ''' <summary>
    ''' 完成类型
    ''' </summary>
    ReadOnly Property Type() As CompletedType
        Get
            Return _type
        End Get
    End Property

End Class
