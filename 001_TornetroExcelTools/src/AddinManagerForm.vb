' Lists the loaded add-ins and lets the user enable, disable or delete them. When the form is
' shown, each add-in becomes a list item whose Name holds the add-in's path, and that path is the
' key for every later lookup in Application.Addins and Config.Addins. The group an item sits in
' (Enable, Disable or Error) decides which buttons are active. Each action handler saves its
' change first and only then moves the item or refreshes the buttons.
Imports Tornetro.ExcelTools.Core

Public Class AddinManagerForm

    Private Sub CloseButton_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The button's caption is the only record of whether details are showing, so the literal
    ''' compared here must match the caption set in the Else branch. The form widens to 626 to show
    ''' the info panel and shrinks back to 324 to hide it.
    ''' </summary>
    Private Sub InfoButton_Click(sender As System.Object, e As System.EventArgs) Handles InfoButton.Click
        If InfoButton.Text = "显示详情>" Then
            InfoButton.Text = "<隐藏详情"
            Me.Width = 626
            InfoGroupBox.Visible = True
        Else
            InfoButton.Text = "显示详情>"
            Me.Width = 324
            InfoGroupBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' With no selection, all buttons are disabled and the detail fields are cleared, so no stale
    ''' details remain.
    ''' </summary>
    Private Sub AddinsListView_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles AddinsListView.SelectedIndexChanged
        If AddinsListView.SelectedItems.Count = 0 Then
            EnableButton.Enabled = False
            DisableButton.Enabled = False
            DeleteButton.Enabled = False
            NameTextBox.Text = ""
            VersionTextBox.Text = ""
            AuthorTextBox.Text = ""
            CopyrightTextBox.Text = ""
            MainpageLinkLabel.Text = ""
            DescriptionTextBox.Text = ""
            PathTextBox.Text = ""
            ErrorsButton.Visible = False

            Exit Sub
        End If

        ' Every later step reads FocusedItem, which can be Nothing even while items are selected.
        If AddinsListView.FocusedItem Is Nothing Then
            Exit Sub
        End If
        Dim groupName As String = AddinsListView.FocusedItem.Group.Name
        If groupName = "Enable" Then
            EnableButton.Enabled = False
            DisableButton.Enabled = True
            DeleteButton.Enabled = True
            ErrorsButton.Visible = False
        ElseIf groupName = "Disable" Then
            EnableButton.Enabled = True
            DisableButton.Enabled = False
            ErrorsButton.Visible = False
            DeleteButton.Enabled = True
        ElseIf groupName = "Error" Then
            EnableButton.Enabled = False
            DisableButton.Enabled = True
            DeleteButton.Enabled = True
            ErrorsButton.Visible = True
        End If
        ' The item's Name is the add-in path set when the list is filled, and it keys the lookup
        ' into Application.Addins.
        With Application.Addins.Item(AddinsListView.FocusedItem.Name).Info
            NameTextBox.Text = .Name
            VersionTextBox.Text = .Version.ToString
            AuthorTextBox.Text = .Author
            CopyrightTextBox.Text = .Copyright
            MainpageLinkLabel.Text = .URL.ToString
            DescriptionTextBox.Text = .Description
            PathTextBox.Text = .Path
        End With

    End Sub

    ''' <summary>
    ''' Shown runs once per form instance, so the groups are added once.
    ''' </summary>
    Private Sub AddinManagerForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        With AddinsListView
            .Groups.Add("Enable", "已启用插件")
            .Groups.Add("Disable", "已禁用插件")
            .Groups.Add("Error", "加载出错插件")

            For Each loadedAddin As Addin In Application.Addins
                ' Each flag is tested with (Action And flag) = flag, so an add-in with several
                ' flags set matches each of them. The error flags are tested first and take
                ' precedence; for example, an Action holding both Enable and Error_Load puts the
                ' item in the Error group. An add-in with none of the tested flags gets no item.
                If (loadedAddin.Action And Addin.AddinAction.Error_Load) = Addin.AddinAction.Error_Load OrElse (loadedAddin.Action And Addin.AddinAction.Error_Uninstall) = Addin.AddinAction.Error_Uninstall OrElse (loadedAddin.Action And Addin.AddinAction.Error_Unload) = Addin.AddinAction.Error_Unload Then
                    With .Items.Add(loadedAddin.Info.Name)
                        .Name = loadedAddin.Info.Path
                        .SubItems.Add("出错")
                        .Group = AddinsListView.Groups("Error")
                    End With
                ElseIf (loadedAddin.Action And Addin.AddinAction.Enable) = Addin.AddinAction.Enable Then
                    With .Items.Add(loadedAddin.Info.Name)
                        .Name = loadedAddin.Info.Path
                        .SubItems.Add("启用")
                        .Group = AddinsListView.Groups("Enable")
                    End With
                ElseIf (loadedAddin.Action And Addin.AddinAction.Disable) = Addin.AddinAction.Disable Then
                    With .Items.Add(loadedAddin.Info.Name)
                        .Name = loadedAddin.Info.Path
                        .SubItems.Add("禁用")
                        .Group = AddinsListView.Groups("Disable")
                    End With
                End If
            Next
        End With
    End Sub

    Private Sub ErrorsButton_Click(sender As System.Object, e As System.EventArgs) Handles ErrorsButton.Click
        If AddinsListView.FocusedItem Is Nothing Then
            Exit Sub
        End If
        Using frm As New ErrorsForm
            With AddinsListView.FocusedItem
                ' The dialog title uses the displayed name, but the errors are fetched by the path
                ' stored in Name.
                frm.ShowDialog("插件<" & .Text & ">包含以下错误：", Application.Addins(.Name).Errors)
            End With
        End Using
    End Sub

    Private Sub EnableButton_Click(sender As System.Object, e As System.EventArgs) Handles EnableButton.Click
        If AddinsListView.FocusedItem Is Nothing Then
            Exit Sub
        End If
        With AddinsListView.FocusedItem
            Try
                ' Enabling is recorded by removing the add-in's settings entry. The save runs
                ' before the item moves, so if it throws, the list still matches the saved
                ' settings.
                Config.Addins.Remove(.Name)
                Config.Addins.Save()
                .Group = AddinsListView.Groups.Item("Enable")
                .SubItems(1).Text = "启用"
                ' Rerunning the selection handler updates the buttons for the item's new group.
                AddinsListView_SelectedIndexChanged(sender, e)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
    End Sub

    Private Sub DisableButton_Click(sender As System.Object, e As System.EventArgs) Handles DisableButton.Click
        If AddinsListView.FocusedItem Is Nothing Then
            Exit Sub
        End If
        With AddinsListView.FocusedItem
            Try
                ' Disabling is recorded as a Disable entry keyed by path, and it is saved before
                ' the list changes.
                Config.Addins.Add(.Name, AddinConfig.AddinBehavior.Disable)
                Config.Addins.Save()
                .Group = AddinsListView.Groups.Item("Disable")
                .SubItems(1).Text = "禁用"
                AddinsListView_SelectedIndexChanged(sender, e)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
    End Sub

    Private Sub DeleteButton_Click(sender As System.Object, e As System.EventArgs) Handles DeleteButton.Click
        If AddinsListView.FocusedItem Is Nothing Then
            Exit Sub
        End If
        With AddinsListView.FocusedItem
            ' Any answer other than Yes is treated as No here, and the method returns before
            ' anything is deleted.
            If MessageBox.Show("是否删除插件<" & .Text & ">？删除后不可恢复。", "确认", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Try
                Application.Addins.DeleteAddin(.Name)
                ' Only a disabled add-in has a settings entry to drop. It is removed after
                ' DeleteAddin, so if that step fails the add-in stays disabled.
                If .Group.Name = "Disable" Then
                    Config.Addins.Remove(.Name)
                    Config.Addins.Save()
                End If
                ' The list item is removed only after every step above succeeds, so after a
                ' failure it stays and shows the error.
                .Remove()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
    End Sub

    Private Sub MainpageLinkLabel_Click(sender As System.Object, e As System.EventArgs) Handles MainpageLinkLabel.Click
        Try
            ' A link with no text, as left by an empty selection, is not started.
            If Len(MainpageLinkLabel.Text) > 0 Then

                ' The label text is passed to Process.Start, and any failure is shown in a message
                ' box titled with the product name.
                Process.Start(MainpageLinkLabel.Text)
                MainpageLinkLabel.LinkVisited = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
