''' <summary>
''' Edits three saved settings (a report path and two folder flags) through one shared dialog
''' instance. ShowOption copies the settings into the controls, shows the dialog modally, and saves
''' changes only on OK. The buttons hide the form instead of closing it, so the instance can be
''' shown again. Two checkbox handlers keep open-folder from being on without create-folder.
''' </summary>
Public Class OptionDialog
    ''' <summary>
    ''' Created once and reused by every ShowOption call.
    ''' </summary>
    Shared _option As OptionDialog = New OptionDialog

    ''' <summary>
    ''' Shows the shared dialog with the saved options; OK saves them, Cancel leaves them.
    ''' </summary>
    Public Shared Function ShowOption(ByVal owner As IWin32Window) As DialogResult
        With _option
            .PathTextBox.Text = My.Settings.ReportPath
            .CreateFolderCheckBox.Checked = My.Settings.CreateFolder
            .OpenFolderCheckBox.Checked = My.Settings.OpenFolder
            ' Returns whichever result the button handler set before hiding.
            ShowOption = .ShowDialog(owner)
            If ShowOption = DialogResult.OK Then
                My.Settings.ReportPath = .PathTextBox.Text
                My.Settings.CreateFolder = .CreateFolderCheckBox.Checked
                My.Settings.OpenFolder = .OpenFolderCheckBox.Checked
                My.Settings.Save()
            End If
        End With
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub PathButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles PathButton.Click
        Dim dialog As New FolderBrowserDialog()
        ' The browser always starts at My Documents, not the current path; Cancel keeps the text.
        dialog.SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.PathTextBox.Text = dialog.SelectedPath
        End If

    End Sub

    Private Sub OpenFolderCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderCheckBox.CheckedChanged
        If Me.OpenFolderCheckBox.Checked = True Then
            ' Checking open forces create on; the create handler then does nothing further.
            Me.CreateFolderCheckBox.Checked = True
        End If
    End Sub

    Private Sub CreateFolderCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateFolderCheckBox.CheckedChanged
        If Me.CreateFolderCheckBox.Checked = False Then
            ' Unchecking create clears open; the open handler then stops, so the two never loop.
            Me.OpenFolderCheckBox.Checked = False
        End If
    End Sub

End Class
