Imports Microsoft.Office.Tools.Ribbon

Namespace Core

    ''' <summary>
    ''' What an add-in of the add-ins folder implements to be loaded into the ribbon and unloaded again.
    ''' Its name, version, author, copyright, description and home page (AssemblyMetadata "URL") are its assembly's attributes.
    ''' </summary>
    Public Interface IAddin

        ''' <summary>
        ''' Adds the add-in's own tabs, groups and controls to the ribbon.
        ''' </summary>
        Sub Load(tabs As IList(Of RibbonTab), factory As RibbonFactory)

        ''' <summary>
        ''' Takes them out of the ribbon again.
        ''' </summary>
        Sub Unload()

    End Interface

End Namespace
