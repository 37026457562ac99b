' Hosts the report-plan window. On load it reads the plan list, builds the plan menu and opens the
' default plan if that plan is in Regular state. Opening a plan loads it from its path and fills
' the grid with its user-input fields. Start copies the grid back into the plan and hands the plan
' to a new ReportHelper. The helper's ThreadException, Operate and Completed events become rows in
' the work-state list, so every handler reads the shared m_CurrentReportPlan and m_ReportHelper.
Imports Tornetro.Office


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "声明模块级变量 Private locale fields"
    ''' <summary>
    ''' Created anew by each StartReport and disposed by the next start or by CloseMoldDocs; it
    ''' stays Nothing until the first start, which is why Stop checks it first.
    ''' </summary>
    Private m_ReportHelper As ReportHelper
    ''' <summary>
    ''' Read once at load; the plans dialog edits this same collection, and the menu is rebuilt from
    ''' it after changes are saved.
    ''' </summary>
    Private m_AllReportPlanInfo As ReportPlanInfoCollection
    ''' <summary>
    ''' Set by OpenPlan and emptied by CloseMoldDocs; StartReport, UpdateStatus and the completion
    ''' message all read its fields or name.
    ''' </summary>
    Private m_CurrentReportPlan As ReportPlan
#End Region

#Region "参数表单数组处理"

    Private Sub MainToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainToolStrip.ItemClicked
        If e.ClickedItem Is StartToolStripButton Then
            StartReport()
        ElseIf e.ClickedItem Is StopStripButton Then
            ' Before any report has been started there is no helper, so this click does nothing.
            If m_ReportHelper IsNot Nothing Then m_ReportHelper.Stop()
        ElseIf e.ClickedItem Is OptionToolStripButton Then
            OptionDialog.ShowOption(Me)
        ElseIf e.ClickedItem Is AboutToolStripButton Then
            Using frm As New AboutDialog
                frm.ShowDialog(Me)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid's values into the plan's fields and starts the report; a required field
    ''' left empty is refused.
    ''' </summary>
    Private Sub StartReport()
        If m_CurrentReportPlan Is Nothing Then
            output("请先选择方案。")
            Return
        End If
        ' Commits the cell still being edited; otherwise its last typed text would not yet be in
        ' the cell's Value when the rows are read.
        FieldsDataGridView.EndEdit()
        For Each row As DataGridViewRow In FieldsDataGridView.Rows
            ' Column 0 holds the field name written by OpenPlan, so it is the key into the plan's
            ' Fields; column 1 holds the value.
            Dim field As ReportFieldItem = m_CurrentReportPlan.Fields(CStr(row.Cells(0).Value))
            field.Value = CStr(row.Cells(1).Value)
            ' Fields before the failing row have already taken their new values, but the first
            ' empty required field returns before the helper is replaced or started.
            If field.Required AndAlso String.IsNullOrEmpty(field.Value) Then
                output(String.Format("请填写必填项：{0}", field.Name))
                Return
            End If
        Next
        ' Disposing the previous helper before replacing it leaves only one helper whose events
        ' reach this form.
        If m_ReportHelper IsNot Nothing Then m_ReportHelper.Dispose()
        m_ReportHelper = New ReportHelper(m_CurrentReportPlan)
        ' The handlers are attached before Start, so events raised once the run begins reach the
        ' form.
        AddHandler m_ReportHelper.ThreadException, AddressOf MoldHelper_ThreadException
        AddHandler m_ReportHelper.Progress, AddressOf MoldHelper_Progress
        AddHandler m_ReportHelper.Operate, AddressOf MoldHelper_Operate
        AddHandler m_ReportHelper.Completed, AddressOf MoldHelper_Completed
        m_ReportHelper.Start()
    End Sub

    '在更改所选单元格中的值时引发。
    Private Sub FieldsDataGridView_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FieldsDataGridView.CellValueChanged

        Dim datagrid As DataGridView = CType(sender, DataGridView)
        ' Only a cell with uncommitted edits is reopened for editing, and On Error Resume Next
        ' lets any error from BeginEdit pass without stopping the handler.
        If datagrid.IsCurrentCellDirty = True Then
            On Error Resume Next
            datagrid.BeginEdit(False)
        End If
    End Sub
   
    '在将某个按键作为键进行处理之前发生。
    Private Sub FieldsDataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FieldsDataGridView.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Suppressing the key stops Enter from moving the selection to the next row, so Enter
            ' only commits the current edit.
            e.SuppressKeyPress = True
            Me.FieldsDataGridView.EndEdit()
        End If
    End Sub

    '控件的可见部分发生更改时发生。
    Private Sub FieldsDataGridView_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        ' All three input controls are hidden on any scroll, so none stays over a cell that has
        ' moved.
        InputTextBox.Visible = False
        InputNumericUpDown.Visible = False
        InputDateTimePicker.Visible = False
    End Sub


#End Region

#Region "表单与报表文件处理 Private locale MethodsDocuments"

    'Close documents.
    Private Sub CloseMoldDocs()
        ' The helper is released before the plan, so a running worker is stopped before the plan it
        ' reads is emptied. Each field is set to Nothing after Dispose, so calling this again, or
        ' with nothing open, does nothing.
        If Not (Me.m_ReportHelper Is Nothing) Then
            Me.m_ReportHelper.Dispose()
            Me.m_ReportHelper = Nothing
        End If

        If Not (m_CurrentReportPlan Is Nothing) Then
            m_CurrentReportPlan.Dispose()
            m_CurrentReportPlan = Nothing
        End If

    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_AllReportPlanInfo = ReportPlanHelper.PlanInfoList
        FillPlanMenu()
        With m_AllReportPlanInfo
            ' If the default name is missing from the list, or its plan is not in Regular state,
            ' the form starts with no plan open.
            If .Contains(.DefaultPlan) AndAlso .Item(.DefaultPlan).State = ReportPlanInfo.ReportPlanState.Regular Then OpenPlan(.Item(.DefaultPlan))
        End With
    End Sub

    ''' <summary>
    ''' One item per plan in Regular state, then the item that opens the plan manager.
    ''' </summary>
    Private Sub FillPlanMenu()
        With TemplateToolStripDropDownButton.DropDownItems
            .Clear()
            For Each info As ReportPlanInfo In m_AllReportPlanInfo
                ' The ReportPlanInfo is kept in Tag, and the click handler tells plan items from
                ' the manager item by that Tag.
                If info.State = ReportPlanInfo.ReportPlanState.Regular Then .Add(info.Name, My.Resources.document16).Tag = info
            Next
            .Add(New ToolStripSeparator)
            ' This item has no Tag, so clicking it falls through to the plan manager dialog.
            .Add("方案管理...")
        End With
    End Sub

    Private Sub TemplateToolStripDropDownButton_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles TemplateToolStripDropDownButton.DropDownItemClicked
        If TypeOf e.ClickedItem.Tag Is ReportPlanInfo Then
            OpenPlan(e.ClickedItem.Tag)
            Return
        End If
        ' The drop-down is closed first so it does not stay open behind the modal dialog.
        TemplateToolStripDropDownButton.HideDropDown()
        Using frm As New PlansForm(m_AllReportPlanInfo)
            frm.Text = "方案管理"
            frm.ShowDialog(Me)
            ' State is saved and the menu rebuilt only when the dialog reports a change; a plan no
            ' longer in Regular state then drops out of the menu.
            If frm.Changed Then
                ReportPlanHelper.SavePlanState(m_AllReportPlanInfo)
                FillPlanMenu()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Closes the open plan, loads this one and lists its user-input fields with their defaults.
    ''' </summary>
    Private Sub OpenPlan(ByVal info As ReportPlanInfo)
        ' The old helper and plan are disposed before loading, so a report still running on the
        ' old plan is stopped first.
        Me.CloseMoldDocs()
        m_CurrentReportPlan = ReportPlanHelper.LoadFromFile(info.Path)
        FieldsDataGridView.Rows.Clear()
        For Each field As ReportFieldItem In m_CurrentReportPlan.Fields
            ' Only UserInput fields become rows, so StartReport's loop sets only these fields from
            ' the grid.
            If field.ValueGrundlagen = ReportFieldItem.ValueGrundlagens.UserInput Then FieldsDataGridView.Rows.Add(field.Name, field.DefaultValue)
        Next
        ReportNameLabel.Text = m_CurrentReportPlan.Name
    End Sub

    Private Sub New2MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CloseMoldDocs()
    End Sub


#End Region

#Region "辅助和设置方法Locale help and settings Methods"

    ''' <summary>
    ''' Appends a row (time, message, source) to the work-state list; Color.Empty keeps the list's
    ''' own colour.
    ''' </summary>
    Private Sub UpdateStatus(ByVal message As String, ByVal color As Color)
        ' Example: a message logged at 14:05:09 gives the row "14:05:09", the message, then the
        ' plan name, or an empty column if no plan is open.
        Dim item As ListViewItem = WorkstateListView.Items.Add(Now.ToString("HH:mm:ss"))
        item.SubItems.Add(message)
        item.SubItems.Add(If(m_CurrentReportPlan Is Nothing, "", m_CurrentReportPlan.Name))
        If Not color.IsEmpty Then item.ForeColor = color
        item.EnsureVisible()
    End Sub

    Private Sub output(ByVal s As String)
        MessageBox.Show(s, "模架计算", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub MoldHelper_ThreadException(ByVal sender As Object, ByVal e As ExceptionEventArgs)
        ' Exceptions from the worker are shown as red rows in the list.
        Me.UpdateStatus("ThreadException:" & e.Message, Color.Red)
    End Sub

    Private Sub MoldHelper_Progress(ByVal sender As Object, ByVal e As ProgressEventArgs)
        With e
            If .Type = ProgressEventArgs.ProgressType.Percent Then
            ElseIf .Type = ProgressEventArgs.ProgressType.Step Then
            End If
        End With
    End Sub
    Private Sub MoldHelper_Operate(ByVal sender As Object, ByVal e As OperateEventArgs)
        With e
            ' SetText rows keep the list's colour and Log rows use the colour carried by the
            ' event; any other type adds no row.
            If .Type = OperateEventArgs.OperateType.SetText Then
                UpdateStatus(.Operate, Color.Empty)
            ElseIf .Type = OperateEventArgs.OperateType.Log Then
                UpdateStatus(.Operate, .Color)
            End If
        End With
    End Sub

    Private Sub MoldHelper_Completed(ByVal sender As Object, ByVal e As CompletedEventArgs)
        With e
            If .Type = CompletedEventArgs.CompletedType.OK Then
                UpdateStatus("Completed.", Color.Green)
                ' The message form is stored in its shared _instance field, replacing any earlier
                ' one, and shown modelessly so the main form stays usable.
                MessageBoxForm._instance = New MessageBoxForm With {.Message = "报表已生成：" & m_CurrentReportPlan.Name}
                MessageBoxForm._instance.Show()
            ' Only OK opens a message form; every other outcome is a list row, red for Error and
            ' green for the rest.
            ElseIf .Type = CompletedEventArgs.CompletedType.Nothing Then
                UpdateStatus("No result.", Color.Green)
            ElseIf .Type = CompletedEventArgs.CompletedType.UserCancel Then
                UpdateStatus("UserCancel:" & .Content, Color.Green)
            ElseIf .Type = CompletedEventArgs.CompletedType.Error Then
                UpdateStatus("Completed:" & .Content, Color.Red)
            End If
        End With
    End Sub
#End Region

#Region "页面导航与设置Locales page navigation and the settings"


    Private Sub tpMain_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tpMain_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tpMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MainForm_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    End Sub

#End Region

End Class
