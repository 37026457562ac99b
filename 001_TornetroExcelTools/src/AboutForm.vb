Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public NotInheritable Class AboutForm

#Region " 私有字段 "
    ''' <summary>
    ''' Current x coordinate of the gradient's end point in Timer1_Tick. It starts at 0 and moves by
    ''' gradientStep after each tick.
    ''' </summary>
    Private gradientEnd As Integer
    ''' <summary>
    ''' Signed step added to gradientEnd on each tick. Timer1_Tick switches it between 5 and -5 at
    ''' the ends of its range.
    ''' </summary>
    Private gradientStep As Integer = 5
#End Region

#Region " 窗体代码 (修改标题/程序集信息请打开““项目 > 属性... > 应用程序””菜单选项) "

    ''' <summary>
    ''' Fills the dialog from assembly metadata. The caption falls back to the assembly name when
    ''' the title is empty, so the window always shows "关于" followed by some name.
    ''' </summary>
    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 设置 Logo
        LogoPicture.Image = My.Resources.Coming

        ' 设置窗体的标题。程序集标题(在 MyApplicationInfo 中可用)，否则
        ' 将窗体标题设置为程序集文件的文件名
        Dim appInfo As ApplicationServices.AssemblyInfo = My.Application.Info
        Dim appTitle As String = If(appInfo.Title <> "", appInfo.Title, appInfo.AssemblyName)
        Me.Text = String.Format("关于 {0}", appTitle)

        ' 初始化对话框的文本。尽可能多地使用可用的程序集信息
        ProductLabel.Text = appInfo.ProductName
        ComingLabel.Text = "王小明(网名:Dev)"
        QQTextBox.Text = "10000001"
        CopyrightLabel.Text = appInfo.Copyright
    End Sub

    Private Sub TitlePicture_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TitlePicture.Paint
        ' The radius is the box's diagonal, so 300×100 gives sqrt(90000+10000)≈316. A circle that
        ' size, centred on the top-left corner, covers the whole box.
        Dim radius As Integer = CInt(Math.Sqrt(CDbl(TitlePicture.Width) ^ 2 + CDbl(TitlePicture.Height) ^ 2))
        Dim path As New GraphicsPath()
        ' Centring the ellipse on (0,0) places the SteelBlue centre color at the top-left corner,
        ' fading to DarkBlue toward the far corner.
        path.AddEllipse(-radius, -radius, radius * 2, radius * 2)
        Dim GraphicsPathBrush As New PathGradientBrush(path)
        GraphicsPathBrush.CenterColor = Color.SteelBlue
        GraphicsPathBrush.SurroundColors = New Color() {Color.DarkBlue}

        ' Only the background fill uses the brush and path, so both are released right after it.
        e.Graphics.FillRectangle(GraphicsPathBrush, 0, 0, TitlePicture.Width, TitlePicture.Height)
        GraphicsPathBrush.Dispose()
        path.Dispose()
        Dim titleFont As New Font("宋体", 16, FontStyle.Bold)
        Dim companyFont As New Font("Calibri", 26)
        Dim appInfo As ApplicationServices.AssemblyInfo = My.Application.Info
        ' Uses the same assembly-name fallback as the Load handler, so the painted title matches
        ' the caption.
        Dim title As String = If(appInfo.Title.Length > 0, appInfo.Title, appInfo.AssemblyName)

        ' Each string is drawn twice: first a gray copy offset 2 pixels down and right, then the
        ' light copy on top, which gives a drop shadow.
        e.Graphics.DrawString(title, titleFont, Brushes.Gray, 10.0F, 10.0F)
        e.Graphics.DrawString(title, titleFont, Brushes.AliceBlue, 8.0F, 8.0F)

        e.Graphics.DrawString(appInfo.Version.ToString, titleFont, Brushes.Gray, 10.0F, 32.0F)
        e.Graphics.DrawString(appInfo.Version.ToString, titleFont, Brushes.AliceBlue, 8.0F, 30.0F)
        ' Measuring the company name lets it be right-aligned. Its bottom-right corner sits 10
        ' pixels inside the box's corner, and the shadow sits at 8 pixels.
        Dim companySize As SizeF = e.Graphics.MeasureString(appInfo.CompanyName, companyFont)
        e.Graphics.DrawString(appInfo.CompanyName, companyFont, Brushes.Gray, TitlePicture.Width - companySize.Width - 8.0F, TitlePicture.Height - companySize.Height - 8.0F)
        e.Graphics.DrawString(appInfo.CompanyName, companyFont, Brushes.SkyBlue, TitlePicture.Width - companySize.Width - 10.0F, TitlePicture.Height - companySize.Height - 10.0F)
        titleFont.Dispose()
        companyFont.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the system's mail handler. Any exception from Process.Start is shown in a message box
    ''' instead of propagating. The link is only marked visited when the start succeeds.
    ''' </summary>
    Private Sub EmailLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmailLinkLabel.LinkClicked
        Try
            Process.Start("MailTo:author@mail.example")
            EmailLinkLabel.LinkVisited = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the mail link, but for a web address opened by the default browser.
    ''' </summary>
    Private Sub HomepageLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HomepageLinkLabel.LinkClicked
        Try
            Process.Start("http://www.homepage.example/")
            HomepageLinkLabel.LinkVisited = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Redraws the company name at the same spot as in TitlePicture_Paint, using a blue-to-sky-blue
    ''' gradient whose span changes each tick. Because it draws straight onto the control surface, a
    ''' later Paint covers it until the next tick draws again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim g As Graphics = TitlePicture.CreateGraphics()
        Dim appInfo As ApplicationServices.AssemblyInfo = My.Application.Info
        Dim companyFont As New Font("Calibri", 26)
        Dim companySize As SizeF = g.MeasureString(appInfo.CompanyName, companyFont)
        Dim p1 As New PointF(0.0F, 0.0F)
        ' Only the end point's x follows gradientEnd, so the gradient's length and angle sweep with each
        ' tick.
        Dim p2 As New PointF(Me.gradientEnd, 20.0F)
        Dim LineInBrush As LinearGradientBrush = New LinearGradientBrush(p1, p2, Color.Blue, Color.SkyBlue)

        g.DrawString(appInfo.CompanyName, companyFont, LineInBrush, (TitlePicture.Width - companySize.Width) - 10.0F, TitlePicture.Height - companySize.Height - 10.0F)
        g.Dispose()
        LineInBrush.Dispose()
        companyFont.Dispose()

        ' The step is added after drawing, so each tick paints with the value left by the previous
        ' tick.
        Me.gradientEnd += gradientStep

        ' gradientEnd bounces between 0 and 200 in steps of 5. Reaching 200 flips the step to -5, and
        ' reaching 0 flips it back to 5, so the sequence runs 0, 5, …, 200, 195, …, 0.
        If Me.gradientEnd >= 200 Then
            gradientStep = -5
        ElseIf Me.gradientEnd <= 0 Then
            gradientStep = 5
        End If
    End Sub

    ''' <summary>
    ''' Passes the path of License.rtf, under the Bin folder of Config.ApplicationPath, to the
    ''' license dialog. Using disposes the form once the modal dialog closes.
    ''' </summary>
    Private Sub LicenseLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LicenseLinkLabel.LinkClicked
        LicenseLinkLabel.LinkVisited = True
        Using form As New LicenseForm()
            form.ShowDialog(Core.Config.ApplicationPath & "Bin\License.rtf")
        End Using
    End Sub

    ''' <summary>
    ''' Shows the donation dialog modally. The form is disposed when it closes.
    ''' </summary>
    Private Sub RegisterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterButton.Click
        Using form As New DonationForm()
            form.ShowDialog()
        End Using
    End Sub
#End Region

End Class
