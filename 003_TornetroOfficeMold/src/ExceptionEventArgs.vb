' Passes an error's message and source text to an event handler, along with a DialogResult that
' the handler can overwrite through Result so the code that raised the event can read back how the
' error was answered.
Imports System.Windows.Forms
Namespace Global.Tornetro.Office

''' <summary>
''' 异常事件参数
''' </summary>
Public Class ExceptionEventArgs
    Dim _message As String
    Dim _source As String
    Dim _result As DialogResult
    Dim _reply As Boolean

    ''' <summary>
    ''' With this constructor Result starts as DialogResult.None (0), the enum's default, until a
    ''' handler assigns it.
    ''' </summary>
    Sub New(ByVal message As String, ByVal source As String)
        _message = message
        _source = source
    End Sub
    Sub New(ByVal message As String, ByVal source As String, ByVal result As DialogResult)
        _message = message
        _source = source
        _result = result
    End Sub
    ''' <summary>
    ''' 应答
    ''' </summary>
    ReadOnly Property Reply() As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' 消息
    ''' </summary>
    ReadOnly Property Message() As String
        Get
            Return _message
        End Get
    End Property

    ReadOnly Property Source() As String
        Get
            Return _source
        End Get
    End Property
    ''' <summary>
    ''' 处理结果
    ''' </summary>
    Property Result() As DialogResult
        Get
            Return _result
        End Get
        Set(ByVal value As DialogResult)
            _result = value
        End Set
    End Property


End Class
End Namespace
