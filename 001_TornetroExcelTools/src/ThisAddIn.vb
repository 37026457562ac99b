Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Tools.Ribbon

''' <summary>
''' The add-in's start class: Excel creates it when it loads the add-in and asks it for its ribbons.
''' </summary>
Public NotInheritable Class ThisAddIn
    Inherits AddInBase

    Public Overrides Function CreateRibbonObjects(factory As ApplicationFactory) As OfficeRibbon()
        Globals.Factory = factory
        Globals.Ribbons.ComingExcelRibbon = New ComingExcelRibbon
        Return {Globals.Ribbons.ComingExcelRibbon}
    End Function

End Class

''' <summary>
''' What the add-in's code reaches of its host: the factory Excel handed in and the ribbons made with it.
''' </summary>
Friend NotInheritable Class Globals

    Friend Shared Property Factory As ApplicationFactory
    Friend Shared ReadOnly Property Ribbons As New RibbonCollection

    Friend NotInheritable Class RibbonCollection
        Friend Property ComingExcelRibbon As ComingExcelRibbon
    End Class

End Class
