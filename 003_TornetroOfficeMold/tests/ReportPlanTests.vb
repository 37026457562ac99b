Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Xunit

Public Class ReportPlanTests
    Implements IDisposable

    ''' <summary>
    ''' Resolved against the test binaries' folder, so the sample plan and its template files must
    ''' be copied to a Samples folder beside the output; shared so other test classes can reuse the
    ''' same path.
    ''' </summary>
    Friend Shared ReadOnly SamplePlan As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Samples", "SamplePlan.xml")
    ''' <summary>
    ''' Each test gets a fresh instance, so each test has its own empty scratch folder, named
    ''' uniquely by a new GUID.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "plan-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Pins the culture so the number and date texts asserted below do not vary with the
        ' machine's regional settings.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes recursively, removing any plan copies a test wrote.
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub LoadFromFileReadsFieldsFilesAndMarks()
        Using plan = ReportPlanHelper.LoadFromFile(SamplePlan)
            Assert.Equal("示例报表", plan.Name)
            Assert.Equal(New Version(1, 0, 0, 0), plan.Version)
            Assert.Equal(6, plan.Fields.Count)
            Assert.False(plan.Fields("备注").Required)
            Assert.Equal(ReportFieldItem.ValueGrundlagens.Predefined, plan.Fields("公司名称").ValueGrundlagen)
            Assert.Equal({ReportFileItem.FileTypes.Word, ReportFileItem.FileTypes.Excel}, plan.Files.Select(Function(f) f.FileType).ToArray())
            ' Template paths in the plan are resolved against the plan file's own folder.
            Assert.Equal(Path.Combine(Path.GetDirectoryName(SamplePlan), "SampleLetter.docx"), plan.Files(0).Path)

            plan.Fields("客户名称").Value = "张三"
            ' The company field is Predefined, so this value does not reach its mark, which still
            ' shows the plan's own text.
            plan.Fields("公司名称").Value = "ignored"
            ' Mark texts are read after the field values are set, so they reflect current values,
            ' including marks that combine a field with fixed text.
            Dim letter = plan.Files(0).Marks
            Assert.Equal("张三", letter("{客户名称}").Text)
            Assert.Equal("张三先生/女士", letter("Customer").Text)
            Assert.Equal(ReportMarkItem.MarkTypes.WordHeader, letter("{公司名称}").MarkType)
            Assert.Equal("示例公司", letter("{公司名称}").Text)
            Assert.Equal({"数量", "金额"}, plan.Files(1).Marks("B4").FieldNames.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub MarkTextFormatsDatesAndNumbersByTheirFieldType()
        Using plan = ReportPlanHelper.LoadFromFile(SamplePlan)
            Dim letter = plan.Files(0).Marks
            ' With no value set yet, the date mark shows the plan's default.
            Assert.Equal("2026-12-01", letter("{报表日期}").Text)
            plan.Fields("报表日期").Value = "2027-03-09"
            plan.Fields("金额").Value = "1234.5"
            Assert.Equal("2027-03-09", letter("{报表日期}").Text)
            ' With the invariant culture, 1234.5 gets group separators, two decimals and the
            ' currency suffix.
            Assert.Equal("1,234.50 元", letter("{金额}").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetReportPlanInfoOfAPlanWithoutItsTemplatesIsLostFile()
        ' The copy has no templates beside it, so its state is LostFile, while its plan id is
        ' still read from the XML.
        Dim copy = Path.Combine(folder, "plan.xml")
        File.Copy(SamplePlan, copy)
        Dim info = ReportPlanHelper.GetReportPlanInfo(copy)
        Assert.Equal(ReportPlanInfo.ReportPlanState.LostFile, info.State)
        Assert.Equal(New Guid("6f1d3a52-8c4e-4b7a-9d2f-0c5e8a1b7f30"), info.PlanId)
        Assert.Equal(ReportPlanInfo.ReportPlanState.Regular, ReportPlanHelper.GetReportPlanInfo(SamplePlan).State)
    End Sub

    <Fact>
    Public Sub CheckFileRefusesMissingFilesAndXmlThatIsNoPlan()
        Dim other = Path.Combine(folder, "other.xml")
        File.WriteAllText(other, "<Settings Name=""x"" />")
        ' Well-formed XML whose root is not a plan fails the check, just as a missing file does.
        Assert.False(ReportPlanHelper.CheckFile(other))
        Assert.False(ReportPlanHelper.CheckFile(Path.Combine(folder, "missing.xml")))
        Assert.True(ReportPlanHelper.CheckFile(SamplePlan))
    End Sub

    <Fact>
    Public Sub SavedPlanStateIsReadBackWithItsDefault()
        Dim plans As New ReportPlanInfoCollection
        Dim sample = ReportPlanHelper.GetReportPlanInfo(SamplePlan)
        sample.Key = "typed serial"
        sample.State = ReportPlanInfo.ReportPlanState.LostFile ' stored at a start its templates were missing
        plans.Add(sample)
        ' No State is set on this entry, and its file does not exist.
        plans.Add(New ReportPlanInfo With {.Path = Path.Combine(folder, "gone.xml"), .PlanId = Guid.NewGuid()})
        plans.Add(New ReportPlanInfo With {.Path = SamplePlan, .PlanId = Guid.NewGuid(), .State = ReportPlanInfo.ReportPlanState.Disabled})
        plans.DefaultPlan = sample.PlanId
        ReportPlanHelper.SavePlanState(plans)
        Try
            Dim read = ReportPlanHelper.ReadPlanState()
            Assert.Equal(sample.PlanId, read.DefaultPlan)
            Assert.Equal(plans.Select(Function(p) p.PlanId), read.Select(Function(p) p.PlanId))
            Assert.Equal("示例报表", read(sample.PlanId).Name)
            Assert.Equal("typed serial", read(sample.PlanId).Key)
            Assert.False(read(sample.PlanId).Register)
            ' The sample was saved as LostFile but comes back Regular because its templates exist,
            ' the missing file comes back LostFile, and Disabled is kept.
            Assert.Equal({ReportPlanInfo.ReportPlanState.Regular, ReportPlanInfo.ReportPlanState.LostFile, ReportPlanInfo.ReportPlanState.Disabled},
                         read.Select(Function(p) p.State).ToArray())
        Finally
            ' The state file lives at a fixed shared location, so it is removed even when an
            ' assertion fails.
            File.Delete(ReportPlanHelper.StateFile)
        End Try
    End Sub

End Class
