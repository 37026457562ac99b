Imports System.Reflection
Imports Microsoft.Office.Tools.Ribbon

Namespace Core

    ''' <summary>
    ''' One add-in of the add-ins folder: what it says of itself, what became of it and the errors it met.
    ''' </summary>
    Public Class Addin

        <Flags>
        Public Enum AddinAction
            Enable = 1
            Disable = 2
            Error_Load = 4
            Error_Unload = 8
            Error_Uninstall = 16
        End Enum

        Public Class AddinInfo
            Public Property Name As String
            Public Property Version As New Version(0, 0)
            Public Property Author As String = ""
            Public Property Copyright As String = ""
            Public Property URL As String = ""
            Public Property Description As String = ""
            Public Property Path As String
        End Class

        Public ReadOnly Property Info As New AddinInfo
        Public Property Action As AddinAction
        Public ReadOnly Property Errors As New List(Of String)

        Private instance As IAddin

        Friend Sub New(path As String)
            Info.Path = path
            Info.Name = IO.Path.GetFileNameWithoutExtension(path)
        End Sub

        ''' <summary>
        ''' Reads the add-in's information from its assembly and, unless it is disabled, creates it and lets it
        ''' add its controls to the ribbon. A failure is kept as Error_Load with its messages; a disabled
        ''' add-in keeps whatever information could be read and stays Disable.
        ''' </summary>
        Friend Sub Load(disabled As Boolean, tabs As IList(Of RibbonTab), factory As RibbonFactory)
            Action = If(disabled, AddinAction.Disable, 0)
            Try
                Dim assembly = System.Reflection.Assembly.LoadFrom(Info.Path)
                With Info
                    .Name = If(assembly.GetCustomAttribute(Of AssemblyTitleAttribute)?.Title, .Name)
                    .Version = assembly.GetName().Version
                    .Author = If(assembly.GetCustomAttribute(Of AssemblyCompanyAttribute)?.Company, "")
                    .Copyright = If(assembly.GetCustomAttribute(Of AssemblyCopyrightAttribute)?.Copyright, "")
                    .Description = If(assembly.GetCustomAttribute(Of AssemblyDescriptionAttribute)?.Description, "")
                    .URL = If(assembly.GetCustomAttributes(Of AssemblyMetadataAttribute)().FirstOrDefault(Function(a) a.Key = "URL")?.Value, "")
                End With
                If disabled Then Return
                Dim type = assembly.GetTypes().FirstOrDefault(Function(t) GetType(IAddin).IsAssignableFrom(t) AndAlso t.IsClass)
                If type Is Nothing Then Throw New TypeLoadException("插件中没有实现 IAddin 的类。")
                instance = CType(Activator.CreateInstance(type), IAddin)
                instance.Load(tabs, factory)
                Action = AddinAction.Enable
            Catch ex As Exception
                If Not disabled Then Fail(AddinAction.Error_Load, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Takes a loaded add-in out of the ribbon; a failure is kept as Error_Unload and thrown.
        ''' </summary>
        Friend Sub Unload()
            If instance Is Nothing Then Return
            Try
                instance.Unload()
                instance = Nothing
            Catch ex As Exception
                Fail(AddinAction.Error_Unload, ex)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Keeps the error flag and the messages of the exception and of the ones inside it.
        ''' </summary>
        Friend Sub Fail(flag As AddinAction, ex As Exception)
            Action = Action Or flag
            Do While ex IsNot Nothing
                Errors.Add(ex.Message)
                ex = ex.InnerException
            Loop
        End Sub

    End Class

End Namespace
