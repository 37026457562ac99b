''' <summary>
''' OK returns DialogResult.Cancel and is also the CancelButton, so closing with OK or Esc gives
''' callers the same result.
''' </summary>
Friend NotInheritable Class AboutDialog

    Private _tickCount As Integer
    Private _remainingSeconds As Integer

#Region "UI界面相关设置"
    Private Sub AboutDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 设置 Logo
        LogoPicture.Image = My.Resources.Coming

        ' 设置窗体的标题：程序集标题，否则为程序集的文件名
        Dim appInfo As ApplicationServices.AssemblyInfo = My.Application.Info
        ' Falls back to the assembly's file name when the Title attribute is empty, so the caption
        ' never ends with a blank title.
        Dim appTitle As String = If(appInfo.Title <> "", appInfo.Title, appInfo.AssemblyName)
        Me.Text = String.Format("关于 {0}", appTitle)

        ProductLabel.Text = String.Format("{0} {1}", appInfo.ProductName, appInfo.Version)
        ComingLabel.Text = "王小明(网名:Dev)"
        QQTextBox.Text = "10000001"
        CopyrightLabel.Text = appInfo.Copyright
    End Sub

    Private Sub AboutDialog_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    End Sub

    Private Sub HomepageLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HomepageLinkLabel.LinkClicked
        ' Process.Start passes the URL to the shell's default handler. An exception skips the next
        ' line, so the link is marked visited only after a successful launch. The error is shown
        ' in a message box instead of escaping the event handler.
        Try
            Process.Start("http://www.homepage.example/")
            HomepageLinkLabel.LinkVisited = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EmailLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmailLinkLabel.LinkClicked
        ' The mailto scheme makes the shell open the default mail client. As with the homepage
        ' link, the link is marked visited only when the launch does not throw, and failures are
        ' shown in a message box captioned with the product name.
        Try
            Process.Start("MailTo:author@mail.example")
            EmailLinkLabel.LinkVisited = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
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
