''' <summary>
''' 添加方案 / 方案详情. With Source set before it is shown, the form shows that plan; otherwise
''' the user picks a plan file and OK sets Source from it.
''' </summary>
Public Class AddPlanFrom

    ''' <summary>
    ''' Set by the caller before showing to view a plan, or by OK after the user picks a file.
    ''' </summary>
    Public Property Source() As ReportPlanInfo

    Private Sub AddPlanFrom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without Source the form stays in add mode, with browsing and Cancel available.
        If Source Is Nothing Then Return
        NameTextBox.Text = Source.Name
        ' A plan may have no version, shown as empty text.
        VersionTextBox.Text = If(Source.Version Is Nothing, "", Source.Version.ToString())
        AuthorTextBox.Text = Source.Author
        PathTextBox.Text = Source.Path
        StateTextBox.Text = Source.State.ToString()
        ' The read-only path marks view mode; OK_Button_Click tests it to skip the file check.
        PathTextBox.ReadOnly = True
        BrowseButton.Visible = False
        Cancel_Button.Visible = False
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Using dialog As New OpenFileDialog()
            dialog.Filter = "报表方案 (*.xml)|*.xml|所有文件 (*.*)|*.*"
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then PathTextBox.Text = dialog.FileName
        End Using
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' In view mode Source is already set, so OK only closes the dialog.
        If Not PathTextBox.ReadOnly Then
            If Not ReportPlanHelper.CheckFile(PathTextBox.Text) Then
                MessageBox.Show("不是有效的报表方案文件：" & PathTextBox.Text, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Return keeps the dialog open so the user can choose another file.
                Return
            End If
            Source = ReportPlanHelper.GetReportPlanInfo(PathTextBox.Text)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
