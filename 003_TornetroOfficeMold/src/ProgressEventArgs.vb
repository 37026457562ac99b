Namespace Global.Tornetro.Office
''' <summary>
''' 进度事件参数
''' </summary>
Public Class ProgressEventArgs
    Inherits System.EventArgs
    Dim _value As Integer
    Dim _target As String
    ''' <summary>
    ''' ProgressType has no zero member, so an unassigned field would hold 0 and match no named
    ''' stage. The constructor always assigns it.
    ''' </summary>
    Dim _type As ProgressType
    ''' <summary>
    ''' 进度类型
    ''' </summary>
    Public Enum ProgressType
        ''' <summary>
        ''' 开始
        ''' </summary>
        Start = 1
        ''' <summary>
        ''' 完成
        ''' </summary>
        Done = 2
        ''' <summary>
        ''' 错误
        ''' </summary>
        [Err] = 3
        ''' <summary>
        ''' 百分比
        ''' </summary>
        Percent = 4
        ''' <summary>
        ''' 步骤
        ''' </summary>
        [Step] = 5
    End Enum
    ''' <summary>
    ''' Value is stored unchecked and has no implied range or unit.
    ''' </summary>
    Sub New(ByVal value As Integer, ByVal target As String, ByVal type As ProgressType)
        _value = value
        _target = target
        _type = type
    End Sub
    ''' <summary>
    ''' 进度
    ''' </summary>
    ReadOnly Property Type() As ProgressType
        Get
            Return _type
        End Get
    End Property
    ''' <summary>
    ''' 进度值
    ''' </summary>
    ReadOnly Property Value() As Integer
        Get
            Return _value
        End Get
    End Property
    ''' <summary>
    ''' 对象
    ''' </summary>
    ReadOnly Property Target() As String
        Get
            Return _target
        End Get
    End Property
End Class
End Namespace
