' Wraps one operation message for an event handler, tagged with an OperateType saying whether it
' is an ordinary or special operation, text for the current step, or a log entry, plus an optional
' colour for logging. Every value is fixed at construction and only exposed read-only.
Namespace Global.Tornetro.Office
''' <summary>
''' 操作事件
''' </summary>
Public Class OperateEventArgs
    Inherits System.EventArgs
    Dim _operate As String

    ''' <summary>
    ''' 操作类型
    ''' </summary>
    Public Enum OperateType
        ''' <summary>
        ''' 正常操作
        ''' </summary>
        Normal = 0
        ''' <summary>
        ''' 特殊操作
        ''' </summary>
        Special = 1
        ''' <summary>
        ''' 显示当前步骤
        ''' </summary>
        SetText = 2
        ''' <summary>
        ''' 记录日志
        ''' </summary>
        Log = 3
    End Enum

    Dim _type As OperateType
    Dim _color As System.Drawing.Color

    ''' <summary>
    ''' Type is left as Normal (0) and Color as Color.Empty, because the unassigned fields keep
    ''' their default values.
    ''' </summary>
    Sub New(ByVal operate As String)
        _operate = operate
    End Sub
    ''' <summary>
    ''' Color stays Color.Empty here, so a handler colouring log output sees no colour set.
    ''' </summary>
    Sub New(ByVal operate As String, ByVal type As OperateType)
        _operate = operate
        _type = type
    End Sub
    Sub New(ByVal operate As String, ByVal type As OperateType, ByVal color As System.Drawing.Color)
        _operate = operate
        _type = type
        _color = color
    End Sub
    ''' <summary>
    ''' 操作内容
    ''' </summary>
    ReadOnly Property Operate() As String
        Get
            Return _operate
        End Get
    End Property

    ReadOnly Property Type() As OperateType
        Get
            Return _type
        End Get
    End Property
    ''' <summary>
    ''' 日志的颜色
    ''' </summary>
    ReadOnly Property Color() As System.Drawing.Color
        Get
            Return _color
        End Get
    End Property
End Class
End Namespace
