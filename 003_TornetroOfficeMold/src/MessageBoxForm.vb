''' <summary>
''' Shows a message in a label and moves the window across the screen's working area, bouncing off
''' its edges, until a timer closes it. Load sets a 2-pixel step on each axis and starts both
''' timers. Timer2 moves the window on each tick, and Timer1 disposes the form and clears the shared
''' instance.
''' </summary>
Public Class MessageBoxForm

    ''' <summary>
    ''' These are pixels moved per tick. The sign flips at an edge so the window reverses direction.
    ''' </summary>
    Private pStepX As Integer
    Private pStepY As Integer
    Friend Shared _instance As MessageBoxForm

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Me.Dispose()
        _instance = Nothing
    End Sub

    Public Property Message() As String
        Get
            Return LabelMessage.Text
        End Get
        Set(ByVal v As String)
            LabelMessage.Text = v
        End Set
    End Property

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim tmpX As Integer
        Dim tmpY As Integer

        tmpX = Me.Left + pStepX
        tmpY = Me.Top + pStepY

        ' For example, with a working width of 1920 and a form width of 300, an X of 1621 is
        ' pulled back to 1619 and the step becomes -2.
        If (tmpX > (SystemInformation.WorkingArea.Width - Width)) Then
            tmpX = SystemInformation.WorkingArea.Width - Width - 1
            pStepX = -pStepX
        End If

        If (tmpX < 0) Then
            tmpX = 1
            pStepX = -pStepX
        End If

        If (tmpY < 0) Then
            tmpY = 1
            pStepY = -pStepY
        End If

        If (tmpY > (SystemInformation.WorkingArea.Height - Height)) Then
            tmpY = SystemInformation.WorkingArea.Height - Height - 1
            pStepY = -pStepY
        End If

        Me.Left = tmpX
        Me.Top = tmpY

    End Sub

    Private Sub MessageBoxForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        pStepX = 2
        pStepY = 2
        Timer1.Start()
        Timer2.Start()
    End Sub

    Private Sub MessageBoxForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub
End Class
