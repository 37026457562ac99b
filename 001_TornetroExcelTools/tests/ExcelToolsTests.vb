Imports System.IO
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Tools.Ribbon
Imports Tornetro.ExcelTools
Imports Tornetro.ExcelTools.Core
Imports Xunit

''' <summary>
''' Starts the ribbon as the host does, with three add-ins in the add-ins folder: Sample (enabled),
''' Disabled (the same add-in, disabled in the settings) and Broken (not an assembly).
''' </summary>
Public Class ExcelToolsTests
    Implements IDisposable

    ''' <summary>
    ''' The add-ins folder that AddinCollection scans; the constructor creates it and Dispose
    ''' deletes it with all it holds.
    ''' </summary>
    Private ReadOnly folder As String = Config.ApplicationPath & "Addins"
    Private ReadOnly sample As String = Path.Combine(folder, "Sample.dll")
    ''' <summary>
    ''' A second copy of the sample assembly under another path, so it is a separate entry that
    ''' Addins.config can disable.
    ''' </summary>
    Private ReadOnly disabled As String = Path.Combine(folder, "Disabled.dll")
    ''' <summary>
    ''' Text under a .dll name, so Assembly.LoadFrom fails and the add-in ends as Error_Load with
    ''' its messages kept.
    ''' </summary>
    Private ReadOnly broken As String = Path.Combine(folder, "Broken.dll")
    ''' <summary>
    ''' Replaced by each Start, so tests that restart the ribbon check the newest one.
    ''' </summary>
    Private ribbon As ComingExcelRibbon

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Overwrite is True, so a copy already in the folder does not make File.Copy throw.
        File.Copy(Config.ApplicationPath & "SampleAddin.dll", sample, True)
        File.Copy(sample, disabled, True)
        File.WriteAllText(broken, "not an assembly")
        ' One line in the "behavior TAB path" form that AddinConfig parses; the path must match
        ' the file path AddinCollection looks up with ContainsKey.
        File.WriteAllText(Config.ApplicationPath & "Addins.config", "Disable" & ControlChars.Tab & disabled)
        ' Runs only after the folder and the settings file exist, because the add-ins and their
        ' settings are read when the ribbon starts.
        Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deleting recursively removes every copied add-in along with the folder.
        Directory.Delete(folder, True)
        ' Leaves no settings file behind in the application folder.
        File.Delete(Config.ApplicationPath & "Addins.config")
    End Sub

    Private Sub Start()
        ' Calls CreateRibbonObjects as Excel would, with a new factory; Single requires exactly
        ' one ribbon to come back.
        ribbon = CType(New ThisAddIn().CreateRibbonObjects(New ApplicationFactory).Single(), ComingExcelRibbon)
    End Sub

    ''' <summary>
    ''' Shows the add-in manager and chooses the add-in at path, as a click in its list does.
    ''' </summary>
    Private Shared Function ShowManager(Optional path As String = Nothing) As AddinManagerForm
        Dim form As New AddinManagerForm
        form.Show()
        ' Lets the shown form process its pending window messages before the test drives its
        ' controls.
        System.Windows.Forms.Application.DoEvents()
        form.InfoButton.PerformClick()
        If path IsNot Nothing Then
            ' Looks the item up by its key, which is the add-in's path.
            Dim item = form.AddinsListView.Items(path)
            ' Focus and selection are both set, as a mouse click sets both.
            item.Focused = True
            item.Selected = True
        End If
        Return form
    End Function

    <Fact>
    Public Sub RibbonStartLoadsEnabledListsDisabledAndBrokenAndAddsTheManagementMenu()
        ' The ribbon made by Start must be the one the application holds.
        Assert.Same(ribbon, Tornetro.ExcelTools.Application.Ribbon)
        Dim addins = Tornetro.ExcelTools.Application.Addins
        ' Paths come sorted because AddinCollection loads the DLLs ordered by path: Broken,
        ' Disabled, Sample.
        Assert.Equal({broken, disabled, sample}, addins.Select(Function(a) a.Info.Path).ToArray())
        Assert.Equal(Addin.AddinAction.Enable, addins(sample).Action)
        ' Disabled is the same assembly as Sample, yet stays Disable because its path is in
        ' Addins.config.
        Assert.Equal(Addin.AddinAction.Disable, addins(disabled).Action)
        ' Error_Load alone, without the Disable flag, because Broken is not in the settings and
        ' Load starts its Action at 0.
        Assert.Equal(Addin.AddinAction.Error_Load, addins(broken).Action)
        Assert.NotEmpty(addins(broken).Errors)

        ' Single: the add-ins and the management group all share the first tab.
        Dim tab = ribbon.Tabs.Single()
        Assert.True(tab.Visible)
        ' The management group comes last, after the two groups of the enabled SampleAddin.
        Assert.Equal({"示例", "空组", "管理中心"}, tab.Groups.Select(Function(g) g.Label).ToArray())
        Assert.Equal({True, False, True}, tab.Groups.Select(Function(g) g.Visible).ToArray())
        Dim menu = CType(tab.Groups(2).Items.Single(), RibbonMenu)
        Assert.Equal("控制台", menu.Label)
        ' Only visible buttons are compared, so hidden items or other kinds of menu item don't
        ' count.
        Assert.Equal({"管理插件(&M)", "关于(&A)"}, menu.Items.Where(Function(c) c.Visible AndAlso TypeOf c Is RibbonButton).Select(Function(c) c.Label).ToArray())
    End Sub

    <Fact>
    Public Sub RibbonStartWithoutEnabledAddinsStillShowsTheManagementGroup()
        File.Delete(sample)
        ' With Sample's file gone the restart enables no add-in: Disabled stays disabled and
        ' Broken fails again.
        Start()
        Assert.True(ribbon.Tabs(0).Visible)
        ' Exactly one visible group must remain, the management group.
        Assert.Equal("管理中心", ribbon.Tabs(0).Groups.Single(Function(g) g.Visible).Label)
    End Sub

    <Fact>
    Public Sub ManagerGroupsAddinsByStateAndShowsTheChosenOnesDetails()
        Using form = ShowManager(sample)
            Dim groupOf = Function(path As String) form.AddinsListView.Items(path).Group.Name
            ' Group names follow each add-in's Action: Enable, Disable, and Error for a failed
            ' load.
            Assert.Equal({"Enable", "Disable", "Error"}, {groupOf(sample), groupOf(disabled), groupOf(broken)})
            ' Each value comes from SampleAddin's assembly attributes; the home page is its
            ' AssemblyMetadata with the key URL.
            Assert.Equal({"示例插件", "1.2.3.4", "示例作者", "Copyright © 示例作者", "http://sample.example/", "往功能区添加一个示例组。", sample},
                         {form.NameTextBox.Text, form.VersionTextBox.Text, form.AuthorTextBox.Text, form.CopyrightTextBox.Text,
                          form.MainpageLinkLabel.Text, form.DescriptionTextBox.Text, form.PathTextBox.Text})
            ' No errors button for an add-in that loaded without errors.
            Assert.False(form.ErrorsButton.Visible)

            form.AddinsListView.Items(broken).Focused = True
            form.AddinsListView.Items(broken).Selected = True
            ' Broken's assembly was never read, so its name stays the file name without extension
            ' set by the Addin constructor.
            Assert.Equal("Broken", form.NameTextBox.Text)
            Assert.True(form.ErrorsButton.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DisableAndEnableAreKeptForTheNextStart()
        Using form = ShowManager(sample)
            ' Disabling moves the item to the Disable group at once, without a restart.
            form.DisableButton.PerformClick()
            Assert.Equal("Disable", form.AddinsListView.Items(sample).Group.Name)
            form.AddinsListView.Items(broken).Focused = True
            form.AddinsListView.Items(broken).Selected = True
            ' A failed add-in can be disabled too; its state is checked after the restart.
            form.DisableButton.PerformClick()
        End Using
        ' A restart rereads Addins.config, so the states below show what the manager saved.
        Start()
        Assert.Equal(Addin.AddinAction.Disable, Tornetro.ExcelTools.Application.Addins(sample).Action)
        Assert.Equal(Addin.AddinAction.Disable, Tornetro.ExcelTools.Application.Addins(broken).Action)
        ' A disabled add-in is never created, so its group is not added.
        Assert.False(ribbon.Tabs(0).Groups.Any(Function(g) g.Label = "示例"))

        Using form = ShowManager(sample)
            ' Enabling Sample must drop only its own entry: Disabled is still disabled after the
            ' next restart.
            form.EnableButton.PerformClick()
        End Using
        Start()
        Assert.Equal(Addin.AddinAction.Enable, Tornetro.ExcelTools.Application.Addins(sample).Action)
        Assert.Equal(Addin.AddinAction.Disable, Tornetro.ExcelTools.Application.Addins(disabled).Action)
    End Sub

    <Fact>
    Public Sub DeleteAddinUnloadsItAndRemovesItsFileAndEntry()
        ' Sample is enabled, so DeleteAddin first unloads it, which removes its groups through
        ' SampleAddin.Unload, then deletes the file and the entry.
        Tornetro.ExcelTools.Application.Addins.DeleteAddin(sample)
        Assert.False(File.Exists(sample))
        Assert.False(Tornetro.ExcelTools.Application.Addins.Contains(sample))
        Assert.False(ribbon.Tabs(0).Groups.Any(Function(g) g.Label = "示例"))
    End Sub

    <Fact>
    Public Sub LicenseFormShowsTheAgreementAndReportsAMissingFile()
        ' One readable agreement and one path that doesn't exist, so both branches of
        ' LicenseForm.ShowDialog run.
        For Each fileName In {"Bin\License.rtf", "Bin\Missing.rtf"}
            Using form As New LicenseForm
                ' Closes the modal dialog as soon as it shows, so ShowDialog returns and the text
                ' box can be read.
                AddHandler form.Shown, Sub() form.Close()
                form.ShowDialog(Config.ApplicationPath & fileName)
                ' For the missing file the text carries the path, and so its file name.
                Assert.Contains(If(fileName.Contains("License"), "用户协议", "Missing.rtf"), form.LicenseRichTextBox.Text)
            End Using
        Next
    End Sub

End Class
