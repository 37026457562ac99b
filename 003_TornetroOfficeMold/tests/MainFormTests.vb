Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Each test gets its own temporary folder, which becomes the report path. The constructor changes
''' the shared default settings and adds the sample plan to the shared PlanInfoList. Dispose undoes
''' both and deletes the folder.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so the Guid gives each test a separate folder.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "mold-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' This is the shared default settings object. Assignments stay in memory until Save, so the
    ''' Reload in Dispose discards them.
    ''' </summary>
    Private ReadOnly settings As Global.Tornetro.Office.Mold.My.MySettings = Global.Tornetro.Office.Mold.My.MySettings.Default
    Private ReadOnly sample As ReportPlanInfo = ReportPlanHelper.GetReportPlanInfo(ReportPlanTests.SamplePlan)

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' With CreateFolder off, the tests expect generated files to sit directly in folder.
        settings.ReportPath = folder
        settings.CreateFolder = False
        settings.OpenFolder = False
        ' OpenSample picks the first item of the plan drop-down, and the tests expect that item to
        ' be this plan.
        ReportPlanHelper.PlanInfoList.Add(sample)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The plan is removed and the in-memory settings are reloaded before the folder is
        ' deleted. The folder is deleted recursively because generated files are left in it.
        ReportPlanHelper.PlanInfoList.Remove(sample)
        settings.Reload()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The main window with the sample plan chosen from its 方案 drop-down.
    ''' </summary>
    Private Shared Function OpenSample() As MainForm
        ' Show creates the handles before the drop-down item is clicked. Pump.Click raises both
        ' Click and the strip's ItemClicked, as a mouse click does.
        Dim form As New MainForm
        form.Show()
        Pump.Click(form.TemplateToolStripDropDownButton.DropDownItems(0))
        Return form
    End Function

    Private Shared Function Logged(form As MainForm) As String()
        ' The second column of the work-state list holds the logged message, so this returns the
        ' log lines in display order.
        Return form.WorkstateListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub StartFillsTheTemplatesOfTheChosenPlan()
        Using form = OpenSample()
            ' Choosing the plan shows its name and lists its five fields, in the plan's order, in
            ' the first column.
            Assert.Equal("示例报表", form.ReportNameLabel.Text)
            Assert.Equal({"客户名称", "报表日期", "金额", "数量", "备注"}, form.FieldsDataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value).ToArray())
            ' Only the first field is given a value, in the value column. Leaving it empty makes
            ' Start refuse, as the next test shows.
            form.FieldsDataGridView.Rows(0).Cells(1).Value = "张三"
            Pump.Click(form.StartToolStripButton)
            ' Generation reports back through the message loop, so the test pumps messages until
            ' the log shows the completion line.
            Pump.Until(Function() Logged(form).Contains("Completed."))
            Assert.True(File.Exists(Path.Combine(folder, "SampleLetter.docx")))
            Assert.True(File.Exists(Path.Combine(folder, "SampleSheet.xlsx")))
            ' Completion leaves a message box open. It is disposed here so it cannot be matched by
            ' a later test.
            Assert.NotNull(MessageBoxForm._instance)
            MessageBoxForm._instance.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ARequiredFieldLeftEmptyIsRefused()
        Using form = OpenSample()
            Dim refused As Boolean
            ' The handler is registered before the click because the message box is modal. The
            ' handler runs from the box's own message loop, marks the refusal and closes the box.
            Pump.WhenShown(Function(f) f.Text = "模架计算", Sub(f)
                                                               refused = True
                                                               f.Close()
                                                           End Sub)
            Pump.Click(form.StartToolStripButton)
            Pump.Until(Function() refused)
            ' An empty log shows that generation never started.
            Assert.Empty(Logged(form))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreSavedOnOkAndKeptOnCancel()
        Using form = OpenSample()
            ' The dialog is modal, so the handler edits it from inside its loop. OK then closes it
            ' and lets Pump.Click return.
            Pump.WhenShown(Function(f) TypeOf f Is OptionDialog, Sub(f)
                                                                      Dim dialog = CType(f, OptionDialog)
                                                                      dialog.PathTextBox.Text = dialog.PathTextBox.Text & "-ok"
                                                                      dialog.OpenFolderCheckBox.Checked = True
                                                                      dialog.OK_Button.PerformClick()
                                                                  End Sub)
            Pump.Click(form.OptionToolStripButton)
            ' Reload rereads the stored values, so these asserts show that OK saved the settings
            ' rather than only changing them in memory. CreateFolder was False before the dialog
            ' and is expected to be True afterwards.
            settings.Reload()
            Assert.Equal(folder & "-ok", settings.ReportPath)
            Assert.True(settings.CreateFolder AndAlso settings.OpenFolder)

            ' Cancel must discard the changed path, so the stored path stays as the first dialog
            ' saved it.
            Pump.WhenShown(Function(f) TypeOf f Is OptionDialog, Sub(f)
                                                                      Dim dialog = CType(f, OptionDialog)
                                                                      dialog.PathTextBox.Text = "elsewhere"
                                                                      dialog.Cancel_Button.PerformClick()
                                                                  End Sub)
            Pump.Click(form.OptionToolStripButton)
            settings.Reload()
            Assert.Equal(folder & "-ok", settings.ReportPath)
        End Using
        ' The saved values would outlive the Reload in Dispose, so the test stores fixed values
        ' again before it ends.
        settings.ReportPath = ""
        settings.CreateFolder = True
        settings.OpenFolder = False
        settings.Save()
    End Sub

    <Fact>
    Public Sub PlansFormAddsSetsTheDefaultAndDeletes()
        ' A fresh collection keeps this test apart from the shared PlanInfoList.
        Dim list As New ReportPlanInfoCollection
        Dim notAPlan = Path.Combine(folder, "other.xml")
        ' This is an XML file that is not a plan, used to make the add dialog refuse.
        File.WriteAllText(notAPlan, "<Settings />")
        Using form As New PlansForm(list)
            form.Show()
            Dim refused As Boolean
            ' The nested WhenShown closes the message box that has the same title as the add
            ' dialog but is not the dialog itself. After the first OK, the dialog still being
            ' visible means the file was refused. The second OK, with the real plan path, closes
            ' it.
            Pump.WhenShown(Function(f) TypeOf f Is AddPlanFrom, Sub(f)
                                                                     Dim dialog = CType(f, AddPlanFrom)
                                                                     Pump.WhenShown(Function(m) m IsNot dialog AndAlso m.Text = "添加方案", Sub(m) m.Close())
                                                                     dialog.PathTextBox.Text = notAPlan
                                                                     dialog.OK_Button.PerformClick()
                                                                     refused = dialog.Visible
                                                                     dialog.PathTextBox.Text = ReportPlanTests.SamplePlan
                                                                     dialog.OK_Button.PerformClick()
                                                                 End Sub)
            ' AddButton shows the dialog modally, and the click returns only after the second OK.
            form.AddButton.PerformClick()
            Assert.True(refused)
            Assert.Equal(sample.PlanId, list.Single().PlanId)
            Assert.Equal("示例报表", form.ListView1.Items(0).Text)

            form.ListView1.Items(0).Selected = True
            form.DefaultToolStripButton.PerformClick()
            ' After the plan is made the default, the state is written to StateFile and then read
            ' back. Both the default plan id and the plan's path must survive the round trip.
            ReportPlanHelper.SavePlanState(list)
            Try
                Dim read = ReportPlanHelper.ReadPlanState()
                Assert.Equal(sample.PlanId, read.DefaultPlan)
                Assert.Equal(ReportPlanTests.SamplePlan, read.Single().Path)
            Finally
                ' Deleting in Finally keeps the state file from being left behind when an assert
                ' fails.
                File.Delete(ReportPlanHelper.StateFile)
            End Try

            form.ListView1.Items(0).Selected = True
            ' This invokes the protected OnClick to raise the list view's Click for the selected
            ' item, as a mouse click would, before Delete is pressed.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.ListView1, {EventArgs.Empty})
            ' Setting DialogResult to Yes closes the modal confirmation and answers it.
            Pump.WhenShown(Function(f) f.Text = "删除确认", Sub(f) f.DialogResult = DialogResult.Yes)
            form.DeleteButton.PerformClick()
            Assert.Empty(list)
            Assert.Empty(form.ListView1.Items)
        End Using
    End Sub

    <Fact>
    Public Sub KeyInfoFormStaysOpenOnAnEmptySerial()
        Using form As New LicenseDialogs.KeyInfoForm With {.PlanId = sample.PlanId}
            form.Show()
            Assert.Equal(sample.PlanId.ToString(), form.GuidTextBox.Text)
            Assert.NotEmpty(form.MachineTextBox.Text)
            ' With an empty serial, OK leaves the form open and puts an error on the serial box. A
            ' typed serial then gives OK and is returned as Key.
            form.OK.PerformClick()
            Assert.True(form.Visible)
            Assert.NotEmpty(form.RegError.GetError(form.SerialTextBox))
            form.SerialTextBox.Text = "typed serial"
            form.OK.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
            Assert.Equal("typed serial", form.Key)
        End Using
    End Sub

End Class
