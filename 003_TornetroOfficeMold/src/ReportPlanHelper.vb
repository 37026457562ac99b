' Converts report plan XML files into full ReportPlan objects or lighter ReportPlanInfo summaries,
' and keeps the list of registered plans in a state file. ReadPlanState builds that list by
' summarizing each listed plan file through GetReportPlanInfo, then laying the stored PlanId,
' Register, Key and Disabled state over it. SavePlanState writes the list back. LoadFromFile and
' GetReportPlanInfo share ReadHeader for the root attributes and TemplatePath for finding
' templates.
Imports System.IO
Imports System.Xml

''' <summary>
''' 报表计划信息的操作
''' A plan file is XML: &lt;ReportPlan Name Version Author PlanId&gt; holding &lt;Fields&gt; of
''' &lt;Field&gt; (every ReportFieldItem property as an attribute) and &lt;Files&gt; of &lt;File Name
''' Path&gt; (Path relative to the plan file's folder) with their &lt;Mark Mark MarkType
''' FormatString&gt; and each mark's &lt;FieldName&gt; elements.
''' </summary>
Public Class ReportPlanHelper

    ''' <summary>
    ''' The registered plans, kept in this file beside the program.
    ''' </summary>
    Friend Shared ReadOnly StateFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PlanState.xml")

    ''' <summary>
    ''' Filled when the class's shared members are first initialized; StateFile is declared above
    ''' it, so its path is already set when ReadPlanState runs.
    ''' </summary>
    Public Shared ReadOnly Property PlanInfoList As ReportPlanInfoCollection = ReadPlanState()

    Public Shared Sub SavePlanState(ByRef plans As ReportPlanInfoCollection)
        Dim doc As New XmlDocument
        Dim root As XmlElement = doc.AppendChild(doc.CreateElement("Plans"))
        root.SetAttribute("DefaultPlan", plans.DefaultPlan.ToString())
        For Each plan As ReportPlanInfo In plans
            Dim node As XmlElement = root.AppendChild(doc.CreateElement("Plan"))
            node.SetAttribute("Path", plan.Path)
            node.SetAttribute("PlanId", plan.PlanId.ToString())
            ' State is stored by enum name, which is the text ReadPlanState compares with
            ' "Disabled".
            node.SetAttribute("State", plan.State.ToString())
            node.SetAttribute("Register", plan.Register.ToString())
            node.SetAttribute("Key", plan.Key)
        Next
        XmlHelper.SaveXml(doc, StateFile)
    End Sub

    ''' <summary>
    ''' Reads the registered plans; a plan whose file or templates are gone, or whose file is broken, is
    ''' listed as LostFile. Of the stored state only Disabled is kept.
    ''' </summary>
    Friend Shared Function ReadPlanState() As ReportPlanInfoCollection
        Dim plans As New ReportPlanInfoCollection
        If Not File.Exists(StateFile) Then Return plans
        Dim root As XmlElement = XmlHelper.OpenXml(StateFile).DocumentElement
        plans.DefaultPlan = New Guid(root.GetAttribute("DefaultPlan"))
        For Each node As XmlElement In root.SelectNodes("Plan")
            Dim plan As ReportPlanInfo
            ' A plan file that is missing or cannot be parsed stays in the list, marked LostFile,
            ' so its registration survives the next save.
            Try
                plan = GetReportPlanInfo(node.GetAttribute("Path"))
            Catch ex As Exception
                plan = New ReportPlanInfo With {.Path = node.GetAttribute("Path"), .State = ReportPlanInfo.ReportPlanState.LostFile}
            End Try
            ' Only a Regular plan can become Disabled; a LostFile state found now wins over the
            ' stored state.
            If plan.State = ReportPlanInfo.ReportPlanState.Regular AndAlso node.GetAttribute("State") = "Disabled" Then
                plan.State = ReportPlanInfo.ReportPlanState.Disabled
            End If
            ' The stored PlanId replaces the one read from the plan file, so the collection key
            ' always comes from the state file.
            plan.PlanId = New Guid(node.GetAttribute("PlanId"))
            plan.Register = CBool(node.GetAttribute("Register"))
            plan.Key = node.GetAttribute("Key")
            ' Adding a second plan with the same PlanId throws, because the collection is keyed by
            ' it.
            plans.Add(plan)
        Next
        Return plans
    End Function

    Public Shared Function LoadFromFile(file As String) As ReportPlan
        Dim root As XmlElement = XmlHelper.OpenXml(file).DocumentElement
        Dim plan As New ReportPlan
        ' VB copies each property passed ByRef back after the call, so ReadHeader fills the plan's
        ' header directly.
        ReadHeader(root, plan.Name, plan.Version, plan.Author, plan.PlanId)
        ' Fields are read before files so that plan.Fields is complete when each mark calls
        ' ResolveFields.
        For Each node As XmlElement In root.SelectNodes("Fields/Field")
            With plan.Fields.Add(node.GetAttribute("Name"), Flag(node, "Required"), node.GetAttribute("DefaultValue"),
                                 [Enum].Parse(GetType(ReportFieldItem.ValueTypes), node.GetAttribute("ValueType")),
                                 [Enum].Parse(GetType(ReportFieldItem.ValueGrundlagens), node.GetAttribute("ValueGrundlagen")))
                .Value = node.GetAttribute("Value")
                .CommonField = Flag(node, "CommonField")
            End With
        Next
        For Each node As XmlElement In root.SelectNodes("Files/File")
            Dim item As ReportFileItem = plan.Files.Add(TemplatePath(file, node), node.GetAttribute("Name"), Nothing)
            For Each markNode As XmlElement In node.SelectNodes("Mark")
                Dim names As New List(Of String)
                For Each nameNode As XmlElement In markNode.SelectNodes("FieldName")
                    names.Add(nameNode.InnerText)
                Next
                item.Marks.Add(markNode.GetAttribute("Mark"), [Enum].Parse(GetType(ReportMarkItem.MarkTypes), markNode.GetAttribute("MarkType")),
                               markNode.GetAttribute("FormatString"), names).ResolveFields(plan.Fields)
            Next
        Next
        Return plan
    End Function

    Public Shared Function GetReportPlanInfo(file As String) As ReportPlanInfo
        Dim root As XmlElement = XmlHelper.OpenXml(file).DocumentElement
        Dim info As New ReportPlanInfo With {.Path = file}
        ReadHeader(root, info.Name, info.Version, info.Author, info.PlanId)
        For Each node As XmlElement In root.SelectNodes("Files/File")
            ' One missing template is enough to mark the whole plan LostFile; otherwise State
            ' keeps its default, Regular.
            If Not IO.File.Exists(TemplatePath(file, node)) Then info.State = ReportPlanInfo.ReportPlanState.LostFile
        Next
        Return info
    End Function

    Public Shared Function CheckFile(file As String) As Boolean
        Try
            ' True only if the file opens as XML with a valid ReportPlan header; missing templates
            ' still give True.
            GetReportPlanInfo(file)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Sub ReadHeader(root As XmlElement, ByRef name As String, ByRef version As Version, ByRef author As String, ByRef planId As Guid)
        If root.Name <> "ReportPlan" Then Throw New XmlException("Not a report plan.")
        name = root.GetAttribute("Name")
        version = New Version(root.GetAttribute("Version"))
        author = root.GetAttribute("Author")
        planId = New Guid(root.GetAttribute("PlanId"))
    End Sub

    ''' <summary>
    ''' Required and CommonField are True unless the attribute says otherwise.
    ''' </summary>
    Private Shared Function Flag(node As XmlElement, name As String) As Boolean
        ' For example, a missing attribute gives True and Required="False" gives False; text that
        ' CBool cannot convert throws.
        Return Not node.HasAttribute(name) OrElse CBool(node.GetAttribute(name))
    End Function

    Private Shared Function TemplatePath(planFile As String, node As XmlElement) As String
        ' For example, plan file C:\plans\a.xml with Path "tpl\x.docx" gives C:\plans\tpl\x.docx;
        ' an absolute Path is kept as it is.
        Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(planFile)), node.GetAttribute("Path")))
    End Function

End Class
