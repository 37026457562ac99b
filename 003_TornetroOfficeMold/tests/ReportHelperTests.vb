Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports DocumentFormat.OpenXml.Packaging
Imports Tornetro.Office
Imports Xunit
Imports S = DocumentFormat.OpenXml.Spreadsheet

''' <summary>
''' Each test writes into an out subfolder of its own temporary folder. The constructor fixes the
''' culture, installs a Windows Forms synchronization context and points the settings at that
''' subfolder.
''' </summary>
Public Class ReportHelperTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "report-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly output As String = Path.Combine(folder, "out")
    ''' <summary>
    ''' The sources of ThreadException and the red log lines.
    ''' </summary>
    Private ReadOnly errors As New List(Of String)
    ''' <summary>
    ''' This records the thread on which Completed was raised.
    ''' </summary>
    Private completedOnThread As Integer

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' The invariant culture fixes number and date formatting, so 1234.5 is expected as
        ' "1,234.50".
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        ' The context lets events the helper posts back run on this thread while Until pumps
        ' messages.
        InstallContext()
        With Global.Tornetro.Office.Mold.My.Settings
            .ReportPath = output
            .CreateFolder = False
            .OpenFolder = False
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Generate wires the handlers, starts the helper and pumps until Completed arrives, then
    ''' disposes the helper. ThreadException sources and red Operate lines are collected in errors.
    ''' </summary>
    Private Function Generate(plan As ReportPlan, Optional stopAtOnce As Boolean = False) As CompletedEventArgs
        Dim completed As CompletedEventArgs = Nothing
        Using helper As New ReportHelper(plan)
            AddHandler helper.ThreadException, Sub(s, e) errors.Add(e.Source)
            AddHandler helper.Operate, Sub(s, e) If e.Color = Color.Red Then errors.Add(e.Operate)
            AddHandler helper.Completed, Sub(s, e)
                                             completed = e
                                             completedOnThread = Thread.CurrentThread.ManagedThreadId
                                         End Sub
            helper.Start()
            ' Stop is called right after Start and before any message is pumped.
            If stopAtOnce Then helper.Stop()
            Until(Function() completed IsNot Nothing)
        End Using
        Return completed
    End Function

    <Fact>
    Public Sub GenerateFillsEveryMarkOfTheSampleTemplates()
        Using plan = ReportPlanHelper.LoadFromFile(ReportPlanTests.SamplePlan)
            ' Only three fields are set. The other fields keep the values the plan file gives
            ' them.
            plan.Fields("客户名称").Value = "张三"
            plan.Fields("金额").Value = "1234.5"
            plan.Fields("备注").Value = "加急"
            Assert.Equal(CompletedEventArgs.CompletedType.OK, Generate(plan).Type)
        End Using
        Assert.Empty(errors)
        ' Completed must be raised on the test's own thread, through the installed context.
        Assert.Equal(Thread.CurrentThread.ManagedThreadId, completedOnThread)

        Using doc = WordprocessingDocument.Open(Path.Combine(output, "SampleLetter.docx"), False)
            Dim main = doc.MainDocumentPart
            Dim body = main.Document.Body.InnerText
            Assert.Contains("尊敬的张三：", body)
            Assert.Contains("请张三与我们联系", body) ' the mark spans two runs
            Assert.Contains("收件人：张三先生/女士", body)
            ' 1234.5 is formatted as "1,234.50", with grouping and two decimals.
            Assert.Contains("应付金额：1,234.50 元", body)
            ' No opening brace may remain, which shows that every mark in the body was replaced.
            Assert.DoesNotContain("{", body)
            Assert.Equal("示例公司", main.HeaderParts.Single().Header.InnerText)
            Assert.Equal("报表日期：2026-12-01", main.FooterParts.Single().Footer.InnerText)
        End Using

        Using book = SpreadsheetDocument.Open(Path.Combine(output, "SampleSheet.xlsx"), False)
            Dim sheet = book.WorkbookPart.WorksheetParts.Single().Worksheet
            ' This returns a cell's inner text. For a shared-string cell, that text is an index
            ' into the shared string table.
            Dim cell = Function(reference As String) sheet.Descendants(Of S.Cell)().Single(Function(c) c.CellReference.Value = reference).InnerText
            Assert.Equal("张三", cell("B2"))
            Assert.Equal("2026-12-01", cell("B3")) ' the defined name ReportDate
            ' The numeric cells keep the raw values 10 and 1234.5, unformatted.
            Assert.Equal({"10", "1234.5"}, {cell("B4"), cell("C4")})
            Assert.Equal({"张三", "示例公司"}, {cell("E2"), cell("E3")})
            Assert.Equal({"金额", "1234.5"}, {cell("A10"), cell("B10")})
            Dim strings = book.WorkbookPart.SharedStringTablePart.SharedStringTable.Elements(Of S.SharedStringItem)()
            Assert.Equal("备注：加急", strings(CInt(cell("B6"))).InnerText)
            ' The Excel header and footer codes (&L, &C, &R, &P, &F) are kept while the marks
            ' between them are filled.
            Assert.Equal("&L客户明细表&C示例公司&R第 &P 页", sheet.Descendants(Of S.OddHeader)().Single().Text)
            Assert.Equal("&L&F&R2026-12-01", sheet.Descendants(Of S.OddFooter)().Single().Text)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsWithUserCancel()
        Using plan = ReportPlanHelper.LoadFromFile(ReportPlanTests.SamplePlan)
            Assert.Equal(CompletedEventArgs.CompletedType.UserCancel, Generate(plan, stopAtOnce:=True).Type)
        End Using
        ' A cancel requested before any work ran leaves the output folder empty.
        Assert.Empty(Directory.GetFiles(output))
    End Sub

    <Fact>
    Public Sub AValueEveryTemplateFailsOnEndsWithError()
        Using plan = ReportPlanHelper.LoadFromFile(ReportPlanTests.SamplePlan)
            ' "abc" cannot be used as the amount, so every template fails, the result is Error and
            ' no file is saved.
            plan.Fields("金额").Value = "abc"
            Assert.Equal(CompletedEventArgs.CompletedType.Error, Generate(plan).Type)
        End Using
        Assert.Empty(Directory.GetFiles(output))
    End Sub

    <Fact>
    Public Sub AMissingTemplateIsReportedAndTheOtherFilesAreSaved()
        ' The plan file is copied alongside only the sheet template. The letter path is then
        ' reported from this folder as missing, while the sheet is still generated and the result
        ' stays OK.
        Dim copy = Path.Combine(folder, "plan.xml")
        File.Copy(ReportPlanTests.SamplePlan, copy)
        File.Copy(Path.Combine(Path.GetDirectoryName(ReportPlanTests.SamplePlan), "SampleSheet.xlsx"), Path.Combine(folder, "SampleSheet.xlsx"))
        Using plan = ReportPlanHelper.LoadFromFile(copy)
            Assert.Equal(CompletedEventArgs.CompletedType.OK, Generate(plan).Type)
        End Using
        Assert.Equal(Path.Combine(folder, "SampleLetter.docx"), errors.Single())
        Assert.Equal({Path.Combine(output, "SampleSheet.xlsx")}, Directory.GetFiles(output))
    End Sub

End Class
