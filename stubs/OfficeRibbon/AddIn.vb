' Stand-in for what Excel's add-in runtime (Microsoft.Office.Tools.Excel) hands an add-in when it loads it:
' the base of the add-in's start class and the factory behind Globals.Factory.
Imports Microsoft.Office.Tools.Ribbon

Namespace Tools.Excel

    ''' <summary>The base of an add-in's start class: the host creates the add-in's subclass and asks it for its ribbons.</summary>
    Public MustInherit Class AddInBase
        Public MustOverride Function CreateRibbonObjects(factory As ApplicationFactory) As OfficeRibbon()
    End Class

    Public Class ApplicationFactory
        Private ReadOnly ribbonFactory As New RibbonFactory

        Public Function GetRibbonFactory() As RibbonFactory
            Return ribbonFactory
        End Function
    End Class

End Namespace
