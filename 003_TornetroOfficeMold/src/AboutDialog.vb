''' <summary>
''' OK returns DialogResult.Cancel and is also the CancelButton, so closing with OK or Esc gives
''' callers the same result.
''' </summary>
Friend NotInheritable Class AboutDialog

    Private _tickCount As Integer
    Private _remainingSeconds As Integer

#Region "UI界面相关设置"
    Private Sub SplashForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub SplashForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    End Sub

    Private Sub HomepageLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HomepageLinkLabel.LinkClicked
    End Sub

    Private Sub EmailLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmailLinkLabel.LinkClicked
    End Sub

    ''' <summary>
    ''' This has no Handles clause, so it runs only when attached with AddHandler; the designer
    ''' leaves Timer1 stopped.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RegisterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LicenseLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub UpdateLogLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

#End Region
End Class
