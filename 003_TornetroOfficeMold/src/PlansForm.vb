''' <summary>
''' Lets the user manage a ReportPlanInfoCollection handed in by the caller: adding, deleting,
''' viewing plans, choosing the default plan and entering a key for one. Adds, deletes and the
''' default choice go straight into that collection, so the caller sees them without any copy-back.
''' After each of these, ListPlans rebuilds ListView1 from the collection in its own order, so a
''' selected row index is used directly as an index into the collection. The default plan is held by
''' PlanId, which is why a new plan gets a PlanId no existing plan has.
''' </summary>
Public Class PlansForm
    Private _changed As Boolean
    Private list As ReportPlanInfoCollection
    Sub New(ByVal list As ReportPlanInfoCollection)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.list = list
        ' The list must be set before this call, because ListPlans walks it.
        ListPlans()
    End Sub
    Public ReadOnly Property Changed() As Boolean
        Get
            Return True

        End Get
    End Property

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Using frm As New AddPlanFrom()
            frm.Text = "添加方案"
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim p As ReportPlanInfo = frm.Source
                ' Done before adding, since the dialog's plan may carry a PlanId already in use,
                ' and the default plan is matched by PlanId.
                MakePlanIdUnique(p)
                list.Add(p)
                ListPlans()

            End If
        End Using
    End Sub
    ''' <summary>
    ''' Gives plan an Id that no plan in list already has. With no collision, or an empty list, the
    ''' Id stays as it was.
    ''' </summary>
    Private Sub MakePlanIdUnique(ByRef plan As ReportPlanInfo)
        Do
            For Each other As ReportPlanInfo In list
                If plan.PlanId = other.PlanId Then
                    plan.PlanId = Guid.NewGuid
                    ' Restarts the scan from the first plan, because the new Guid must be checked
                    ' against every plan, including those already passed.
                    Continue Do

                End If
            Next
            ' Reached only after a full pass finds no plan with the same PlanId.
            Exit Do

        Loop
    End Sub
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim result As DialogResult = MessageBox.Show("确定删除选择的方案？", "删除确认", MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                ' Only the first selected row is removed; its index matches the collection because
                ' ListPlans adds rows in collection order.
                list.RemoveAt(ListView1.SelectedIndices(0))
                ListPlans()

            End If

        End If
    End Sub

    Private Sub PlansForm_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PlansForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

    End Sub

    Private Sub StateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateButton.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim p As ReportPlanInfo = list(ListView1.SelectedIndices(0))
            Using frm As New AddPlanFrom()
                frm.Text = "方案详情"
                frm.Source = p
                ' The dialog's result is not read here.
                frm.ShowDialog()


            End Using

        End If

    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' Delete is enabled only while a row is selected; ListPlans turns it off again after each
        ' rebuild.
        Me.DeleteButton.Enabled = ListView1.SelectedIndices.Count > 0
    End Sub
    ''' <summary>
    ''' Lists the plans in the list's order; the default plan is shown in bold.
    ''' </summary>
    Private Sub ListPlans()
        ListView1.Items.Clear()
        For Each p As ReportPlanInfo In list
            With ListView1.Items.Add(p.Name)
                .SubItems.Add(p.State.ToString())
                .SubItems.Add(p.Author)
                ' A plan with no Version shows an empty cell.
                .SubItems.Add(If(p.Version Is Nothing, "", p.Version.ToString()))
                If p.PlanId = list.DefaultPlan Then .Font = New Font(ListView1.Font, FontStyle.Bold)
            End With
        Next
        ' Clearing the items drops the selection, so Delete stays off until the next click on the
        ' list.
        Me.DeleteButton.Enabled = False
    End Sub

    Private Sub DefaultToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripButton.Click
        If ListView1.SelectedIndices.Count > 0 Then
            list.DefaultPlan = list(ListView1.SelectedIndices(0)).PlanId
            ListPlans()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the serial the user typed with the plan; nothing here marks the plan registered.
    ''' </summary>
    Private Sub RegToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegToolStripButton.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim p As ReportPlanInfo = list(ListView1.SelectedIndices(0))
            Using frm As New LicenseDialogs.KeyInfoForm()
                frm.PlanId = p.PlanId
                ' On any result other than OK, the plan's existing Key is left unchanged.
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then p.Key = frm.Key
            End Using
        End If
    End Sub
End Class
