Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports Tornetro.Office
Imports MarkTypes = Tornetro.Office.Mold.ReportMarkItem.MarkTypes
Imports S = DocumentFormat.OpenXml.Spreadsheet
Imports W = DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' 报表生成：按计划填写每个模板文件并保存。
''' Start runs the plan on a worker thread; every event is raised on the synchronization context
''' that was current when Start was called (the UI thread in the program).
''' </summary>
Public Class ReportHelper
    Implements IDisposable

    Public Event ThreadException(ByVal sender As Object, ByVal e As ExceptionEventArgs)
    Public Event Progress(ByVal sender As Object, ByVal e As ProgressEventArgs)
    Public Event Operate(ByVal sender As Object, ByVal e As OperateEventArgs)
    Public Event Completed(ByVal sender As Object, ByVal e As CompletedEventArgs)

    Private ReadOnly _plan As ReportPlan
    Private _operation As AsyncOperation
    Private _worker As Thread
    Private _cancel As Boolean
    Private ReadOnly _events As New Concurrent.ConcurrentQueue(Of Action)

    Public Sub New(ByVal plan As ReportPlan)
        _plan = plan
    End Sub

    ''' <summary>
    ''' 开始生成报表。The worker takes the caller's culture, so values are formatted as the user
    ''' sees them.
    ''' </summary>
    Public Sub Start()
        Volatile.Write(_cancel, False)
        _operation = AsyncOperationManager.CreateOperation(Nothing)
        _worker = New Thread(AddressOf Run) With {.IsBackground = True,
            .CurrentCulture = Thread.CurrentThread.CurrentCulture, .CurrentUICulture = Thread.CurrentThread.CurrentUICulture}
        _worker.Start()
    End Sub

    ''' <summary>
    ''' 停止生成：the run ends before the next file or mark and Completed reports UserCancel.
    ''' </summary>
    Public Sub [Stop]()
        Volatile.Write(_cancel, True)
    End Sub

    ''' <summary>
    ''' Stops the run and waits for the worker to end.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        If _worker IsNot Nothing Then _worker.Join()
        _worker = Nothing
    End Sub

    Private ReadOnly Property Cancelled As Boolean
        Get
            Return Volatile.Read(_cancel)
        End Get
    End Property

#Region "运行"

    Private Sub Run()
        Try
            If _plan.Files.Count = 0 Then
                Finish(CompletedEventArgs.CompletedType.Nothing, _plan.Name)
                Return
            End If
            OnProgress(_plan.Files.Count, _plan.Name, ProgressEventArgs.ProgressType.Start)
            Dim folder As String = OutputFolder()
            Dim done As Integer = 0
            Dim failed As Integer = 0
            For Each item As ReportFileItem In _plan.Files
                If Cancelled Then Exit For
                OnOperate("正在生成：" & item.Name, OperateEventArgs.OperateType.SetText, Color.Empty)
                OnProgress(done + 1, item.Name, ProgressEventArgs.ProgressType.Step)
                Try
                    Dim target As String = Path.Combine(folder, Path.GetFileName(item.Path))
                    If Generate(item, target) Then OnOperate("已保存：" & target, OperateEventArgs.OperateType.Log, Color.Empty)
                Catch ex As Exception
                    OnThreadException(item.Name & "：" & ex.Message, item.Path)
                    failed += 1
                End Try
                done += 1
                OnProgress(done * 100 \ _plan.Files.Count, item.Name, ProgressEventArgs.ProgressType.Percent)
            Next
            If My.Settings.OpenFolder Then
                Try
                    Process.Start(folder)
                Catch ex As Exception
                    OnOperate("无法打开文件夹 " & folder & "：" & ex.Message, OperateEventArgs.OperateType.Log, Color.Red)
                End Try
            End If
            OnProgress(done, _plan.Name, ProgressEventArgs.ProgressType.Done)
            If Cancelled Then
                Finish(CompletedEventArgs.CompletedType.UserCancel, folder)
            ElseIf failed = _plan.Files.Count Then
                Finish(CompletedEventArgs.CompletedType.Error, "没有生成任何文件。")
            Else
                Finish(CompletedEventArgs.CompletedType.OK, folder)
            End If
        Catch ex As Exception
            OnProgress(0, _plan.Name, ProgressEventArgs.ProgressType.Err)
            Finish(CompletedEventArgs.CompletedType.Error, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The report path of the options (the Documents folder when empty); with CreateFolder a new
    ''' folder named after the plan and the time.
    ''' </summary>
    Private Function OutputFolder() As String
        Dim folder As String = My.Settings.ReportPath
        If String.IsNullOrEmpty(folder) Then folder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If My.Settings.CreateFolder Then folder = Path.Combine(folder, _plan.Name & Now.ToString("_yyyyMMdd_HHmmss"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Mono opens a file that is no Office Open XML package (an old .doc or .xls) as an empty one.
    ''' </summary>
    Private Const NotOpenXml As String = "不是 Office Open XML 文档（.docx/.xlsx），无法打开："

    ''' <summary>
    ''' Fills a copy of the template in memory and writes it to target. Returns False, writing
    ''' nothing, when the run was stopped between two marks.
    ''' </summary>
    Private Function Generate(item As ReportFileItem, target As String) As Boolean
        Using stream As New MemoryStream()
            Dim template As Byte() = File.ReadAllBytes(item.Path)
            stream.Write(template, 0, template.Length)
            Select Case item.FileType
                Case ReportFileItem.FileTypes.Word
                    Using doc As WordprocessingDocument = WordprocessingDocument.Open(stream, True)
                        If doc.MainDocumentPart Is Nothing Then Throw New FileFormatException(NotOpenXml & item.Path)
                        If Not FillMarks(item, Function(mark) FillWord(doc.MainDocumentPart, mark)) Then Return False
                    End Using
                Case ReportFileItem.FileTypes.Excel
                    Using book As SpreadsheetDocument = SpreadsheetDocument.Open(stream, True)
                        If book.WorkbookPart Is Nothing Then Throw New FileFormatException(NotOpenXml & item.Path)
                        If Not FillMarks(item, Function(mark) FillExcel(book.WorkbookPart, mark)) Then Return False
                    End Using
                Case Else
                    Throw New NotSupportedException("不是 Word 或 Excel 模板：" & item.Path)
            End Select
            File.WriteAllBytes(target, stream.ToArray())
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Fills each mark in turn; a mark that is not found is logged in red.
    ''' </summary>
    Private Function FillMarks(item As ReportFileItem, fill As Func(Of ReportMarkItem, Boolean)) As Boolean
        For Each mark As ReportMarkItem In item.Marks
            If Cancelled Then Return False
            If Not fill(mark) Then
                OnOperate("未找到标记：" & mark.Mark & "（" & item.Name & "）", OperateEventArgs.OperateType.Log, Color.Red)
            End If
        Next
        Return True
    End Function

#End Region

#Region "Word"

    ''' <summary>
    ''' Returns False when the mark is not in the document.
    ''' </summary>
    Private Shared Function FillWord(main As MainDocumentPart, mark As ReportMarkItem) As Boolean
        Select Case mark.MarkType
            Case MarkTypes.Text
                Return ReplaceInParagraphs({main.Document.Body}, mark.Mark, mark.Text)
            Case MarkTypes.Bookmark
                Return FillBookmark(main.Document, mark.Mark, mark.Text)
            Case MarkTypes.Shape
                Dim parts As IEnumerable(Of OpenXmlElement) = New OpenXmlElement() {main.Document}.
                    Concat(main.HeaderParts.Select(Function(p) p.Header)).Concat(main.FooterParts.Select(Function(p) p.Footer))
                Return ReplaceInParagraphs(parts.SelectMany(Function(r) r.Descendants(Of W.TextBoxContent)()), mark.Mark, mark.Text)
            Case MarkTypes.WordHeader
                Return ReplaceInParagraphs(main.HeaderParts.Select(Function(p) p.Header), mark.Mark, mark.Text)
            Case MarkTypes.WordFooter
                Return ReplaceInParagraphs(main.FooterParts.Select(Function(p) p.Footer), mark.Mark, mark.Text)
            Case Else
                Return False
        End Select
    End Function

    Private Shared Function ReplaceInParagraphs(roots As IEnumerable(Of OpenXmlElement), find As String, value As String) As Boolean
        Dim found As Boolean = False
        For Each paragraph As W.Paragraph In roots.SelectMany(Function(r) r.Descendants(Of W.Paragraph)()).ToList()
            ' Only the paragraph's own runs: a text box inside it holds paragraphs of its own.
            Dim texts = paragraph.Descendants(Of W.Text)().Where(Function(t) t.Ancestors(Of W.Paragraph)().First() Is paragraph)
            found = ReplaceText(texts.Cast(Of OpenXmlLeafTextElement)().ToList(), find, value) Or found
        Next
        Return found
    End Function

    ''' <summary>
    ''' 书签：the runs between the bookmark's start and end give way to one run holding value, with
    ''' the first run's formatting.
    ''' </summary>
    Private Shared Function FillBookmark(document As W.Document, name As String, value As String) As Boolean
        Dim start As W.BookmarkStart = document.Descendants(Of W.BookmarkStart)().FirstOrDefault(Function(b) b.Name?.Value = name)
        If start Is Nothing Then Return False
        Dim first As W.Run = Nothing
        Dim sibling As OpenXmlElement = start.NextSibling()
        Do Until sibling Is Nothing OrElse (TypeOf sibling Is W.BookmarkEnd AndAlso CType(sibling, W.BookmarkEnd).Id?.Value = start.Id?.Value)
            Dim following As OpenXmlElement = sibling.NextSibling()
            If TypeOf sibling Is W.Run Then
                If first Is Nothing Then first = sibling
                sibling.Remove()
            End If
            sibling = following
        Loop
        Dim run As New W.Run()
        If first?.RunProperties IsNot Nothing Then run.Append(first.RunProperties.CloneNode(True))
        run.Append(New W.Text(value) With {.Space = SpaceProcessingModeValues.Preserve})
        start.InsertAfterSelf(run)
        Return True
    End Function

#End Region

#Region "Excel"

    ''' <summary>
    ''' Returns False when the mark is not in the workbook.
    ''' </summary>
    Private Function FillExcel(book As WorkbookPart, mark As ReportMarkItem) As Boolean
        Select Case mark.MarkType
            Case MarkTypes.Text
                Return ReplaceInCells(book, mark.Mark, mark.Text)
            Case MarkTypes.ExcelLeftHeader To MarkTypes.ExcelRightFooter
                FillHeaderFooter(book, mark.MarkType, mark.Text)
                Return True
            Case MarkTypes.ExcelRange, MarkTypes.ExcelRow, MarkTypes.ExcelColumn, MarkTypes.ExcelDataCollection
                Dim column, row As Integer
                Dim data As S.SheetData = Locate(book, mark.Mark, column, row)
                If data Is Nothing Then Return False
                If mark.MarkType = MarkTypes.ExcelRange Then
                    SetCell(data, column, row, mark.Text)
                    Return True
                End If
                For i As Integer = 0 To mark.FieldNames.Count - 1
                    Dim value As Object = ReportMarkItem.FieldValue(_plan.Fields(mark.FieldNames(i)))
                    Select Case mark.MarkType
                        Case MarkTypes.ExcelRow
                            SetCell(data, column + i, row, value)
                        Case MarkTypes.ExcelColumn
                            SetCell(data, column, row + i, value)
                        Case Else
                            SetCell(data, column, row + i, mark.FieldNames(i))
                            SetCell(data, column + 1, row + i, value)
                    End Select
                Next
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Text marks: in the shared strings and in the cells' inline strings of every sheet.
    ''' </summary>
    Private Shared Function ReplaceInCells(book As WorkbookPart, find As String, value As String) As Boolean
        Dim strings As New List(Of OpenXmlCompositeElement)
        If book.SharedStringTablePart IsNot Nothing Then strings.AddRange(book.SharedStringTablePart.SharedStringTable.Elements(Of S.SharedStringItem)())
        strings.AddRange(book.WorksheetParts.SelectMany(Function(p) p.Worksheet.Descendants(Of S.InlineString)()))
        Dim found As Boolean = False
        For Each item As OpenXmlCompositeElement In strings
            Dim texts = item.Descendants(Of S.Text)().Where(Function(t) Not TypeOf t.Parent Is S.PhoneticRun)
            found = ReplaceText(texts.Cast(Of OpenXmlLeafTextElement)().ToList(), find, value) Or found
        Next
        Return found
    End Function

    ''' <summary>
    ''' Sets one section (left, center or right) of every sheet's header or footer to value; the
    ''' other sections stay.
    ''' </summary>
    Private Shared Sub FillHeaderFooter(book As WorkbookPart, type As MarkTypes, value As String)
        Dim footer As Boolean = type >= MarkTypes.ExcelLeftFooter
        Dim section As Char = "LCR"((type - MarkTypes.ExcelLeftHeader) Mod 3)
        For Each part As WorksheetPart In book.WorksheetParts
            Dim hf As S.HeaderFooter = part.Worksheet.GetFirstChild(Of S.HeaderFooter)()
            If hf Is Nothing Then
                hf = New S.HeaderFooter()
                part.Worksheet.AddChild(hf)
            End If
            Dim codes As OpenXmlLeafTextElement()
            If footer Then
                If hf.OddFooter Is Nothing Then hf.OddFooter = New S.OddFooter()
                codes = {hf.OddFooter, hf.EvenFooter, hf.FirstFooter}
            Else
                If hf.OddHeader Is Nothing Then hf.OddHeader = New S.OddHeader()
                codes = {hf.OddHeader, hf.EvenHeader, hf.FirstHeader}
            End If
            For Each code As OpenXmlLeafTextElement In codes.Where(Function(c) c IsNot Nothing)
                code.Text = WithSection(code.Text, section, value)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds a header or footer code ("&amp;Lleft&amp;Ccenter&amp;Rright") with one section
    ''' replaced. Text before any section code is centred; "&amp;&amp;" is a literal ampersand.
    ''' </summary>
    Private Shared Function WithSection(code As String, section As Char, value As String) As String
        Dim sections As New Dictionary(Of Char, String) From {{"L"c, ""}, {"C"c, ""}, {"R"c, ""}}
        Dim current As Char = "C"c
        For Each token As Match In Regex.Matches(If(code, ""), "&[LCR]|&&|.", RegexOptions.Singleline)
            If token.Length = 2 AndAlso token.Value(1) <> "&"c Then current = token.Value(1) Else sections(current) &= token.Value
        Next
        sections(section) = value.Replace("&", "&&")
        Return String.Concat("LCR".Where(Function(c) sections(c) <> "").Select(Function(c) "&" & c & sections(c)))
    End Function

    ''' <summary>
    ''' The sheet data and cell of a mark: a defined name, "Sheet!B2", or an address on the first
    ''' sheet. Nothing when it names no cell.
    ''' </summary>
    Private Shared Function Locate(book As WorkbookPart, address As String, ByRef column As Integer, ByRef row As Integer) As S.SheetData
        Dim defined As S.DefinedName = book.Workbook.DefinedNames?.Elements(Of S.DefinedName)().FirstOrDefault(Function(d) d.Name?.Value = address)
        If defined IsNot Nothing Then address = defined.Text
        Dim sheets = book.Workbook.Sheets.Elements(Of S.Sheet)()
        Dim sheet As S.Sheet = sheets.FirstOrDefault()
        Dim bang As Integer = address.LastIndexOf("!"c)
        If bang >= 0 Then
            Dim name As String = address.Substring(0, bang).Trim("'"c).Replace("''", "'")
            sheet = sheets.FirstOrDefault(Function(s) s.Name?.Value = name)
            address = address.Substring(bang + 1)
        End If
        Dim match As Match = Regex.Match(address.Replace("$", ""), "^([A-Za-z]{1,3})(\d+)(:|$)")
        If sheet Is Nothing OrElse Not match.Success Then Return Nothing
        column = ColumnNumber(match.Groups(1).Value)
        row = CInt(match.Groups(2).Value)
        Dim part = TryCast(book.GetPartById(sheet.Id), WorksheetPart)
        Return part?.Worksheet.GetFirstChild(Of S.SheetData)()
    End Function

    ''' <summary>
    ''' Writes a value into a cell, made where missing: numbers as numbers, Booleans as Booleans,
    ''' everything else as text.
    ''' </summary>
    Private Shared Sub SetCell(data As S.SheetData, column As Integer, row As Integer, value As Object)
        Dim cell As S.Cell = GetCell(data, column, row)
        cell.RemoveAllChildren()
        If TypeOf value Is Decimal Then
            cell.DataType = Nothing
            cell.CellValue = New S.CellValue(CDec(value))
        ElseIf TypeOf value Is Boolean Then
            cell.DataType = S.CellValues.Boolean
            cell.CellValue = New S.CellValue(If(CBool(value), "1", "0"))
        Else
            cell.DataType = S.CellValues.InlineString
            cell.InlineString = New S.InlineString(New S.Text(CStr(value)) With {.Space = SpaceProcessingModeValues.Preserve})
        End If
    End Sub

    ''' <summary>
    ''' The cell at column and row, inserting the row and the cell in order where missing.
    ''' </summary>
    Private Shared Function GetCell(data As S.SheetData, column As Integer, row As Integer) As S.Cell
        Dim line As S.Row = data.Elements(Of S.Row)().FirstOrDefault(Function(r) r.RowIndex.Value >= row)
        If line Is Nothing OrElse line.RowIndex.Value <> row Then
            Dim added As New S.Row With {.RowIndex = CUInt(row)}
            If line Is Nothing Then data.Append(added) Else line.InsertBeforeSelf(added)
            line = added
        End If
        Dim cell As S.Cell = line.Elements(Of S.Cell)().FirstOrDefault(Function(c) ColumnNumber(c.CellReference.Value) >= column)
        If cell Is Nothing OrElse ColumnNumber(cell.CellReference.Value) <> column Then
            Dim added As New S.Cell With {.CellReference = ColumnName(column) & row}
            If cell Is Nothing Then line.Append(added) Else cell.InsertBeforeSelf(added)
            cell = added
        End If
        Return cell
    End Function

    ''' <summary>
    ''' The column number of a cell reference's letters: A is 1, Z 26, AA 27.
    ''' </summary>
    Private Shared Function ColumnNumber(reference As String) As Integer
        Dim number As Integer = 0
        For Each c As Char In reference.ToUpperInvariant().TakeWhile(Function(x) Char.IsLetter(x))
            number = number * 26 + AscW(c) - AscW("A"c) + 1
        Next
        Return number
    End Function

    Private Shared Function ColumnName(number As Integer) As String
        Dim name As String = ""
        Do While number > 0
            name = ChrW(AscW("A"c) + (number - 1) Mod 26) & name
            number = (number - 1) \ 26
        Loop
        Return name
    End Function

#End Region

    ''' <summary>
    ''' Replaces find in a paragraph's or a string's texts, each keeping its formatting. When an
    ''' occurrence spans several texts, the joined text is replaced and goes into the first text
    ''' while the others are emptied.
    ''' </summary>
    Private Shared Function ReplaceText(texts As List(Of OpenXmlLeafTextElement), find As String, value As String) As Boolean
        Dim joined As String = String.Concat(texts.Select(Function(x) x.Text))
        If String.IsNullOrEmpty(find) OrElse Not joined.Contains(find) Then Return False
        Dim count = Function(s As String) (s.Length - s.Replace(find, "").Length) \ find.Length
        If texts.Sum(Function(x) count(x.Text)) = count(joined) Then
            texts.ForEach(Sub(x) x.Text = x.Text.Replace(find, value))
        Else
            texts(0).Text = joined.Replace(find, value)
            texts.Skip(1).ToList().ForEach(Sub(x) x.Text = "")
        End If
        texts.ForEach(Sub(x) x.SetAttribute(New OpenXmlAttribute("xml", "space", "http://www.w3.org/XML/1998/namespace", "preserve")))
        Return True
    End Function

#Region "事件"

    Private Sub OnThreadException(message As String, source As String)
        Dim e As New ExceptionEventArgs(message, source)
        Raise(Sub() RaiseEvent ThreadException(Me, e))
    End Sub

    Private Sub OnProgress(value As Integer, target As String, type As ProgressEventArgs.ProgressType)
        Dim e As New ProgressEventArgs(value, target, type)
        Raise(Sub() RaiseEvent Progress(Me, e))
    End Sub

    Private Sub OnOperate(text As String, type As OperateEventArgs.OperateType, color As Color)
        Dim e As New OperateEventArgs(text, type, color)
        Raise(Sub() RaiseEvent Operate(Me, e))
    End Sub

    Private Sub Finish(type As CompletedEventArgs.CompletedType, content As String)
        Dim e As New CompletedEventArgs(type, content)
        Raise(Sub() RaiseEvent Completed(Me, e), True)
    End Sub

    ''' <summary>
    ''' Queues an event and posts to the starting thread. Mono's Windows Forms context can run two
    ''' posts out of order, so each post raises everything queued so far, oldest first.
    ''' </summary>
    Private Sub Raise(handler As Action, Optional last As Boolean = False)
        _events.Enqueue(handler)
        If last Then _operation.PostOperationCompleted(AddressOf RaiseQueued, Nothing) Else _operation.Post(AddressOf RaiseQueued, Nothing)
    End Sub

    Private Sub RaiseQueued(state As Object)
        Dim handler As Action = Nothing
        Do While _events.TryDequeue(handler)
            handler()
        Loop
    End Sub

#End Region

End Class
