' Stand-in for the Office ribbon types of Microsoft.Office.Tools.Ribbon, which only Excel's ribbon runtime
' provides: plain objects holding what an add-in sets, with only the members the add-in and its add-ins use.
' ExcelHost (stubs/ExcelHost) shows them in a window.
Imports System.Drawing
Imports Microsoft.Office.Core

Namespace Tools.Ribbon

    ''' <summary>A ribbon as the host sees it: its tabs.</summary>
    Public MustInherit Class OfficeRibbon
        Public ReadOnly Property Tabs As IList(Of RibbonTab) = New List(Of RibbonTab)
        Public Property Name As String
        Public Property RibbonType As String
    End Class

    ''' <summary>The base of an add-in's ribbon class, built with the factory the host hands in.</summary>
    Public MustInherit Class RibbonBase
        Inherits OfficeRibbon

        Protected Sub New(factory As RibbonFactory)
            Me.Factory = factory
        End Sub

        Public ReadOnly Property Factory As RibbonFactory
    End Class

    ''' <summary>What every ribbon element carries; the host shows only the visible ones, with their labels.</summary>
    Public MustInherit Class RibbonControl
        Public Property Label As String
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property ControlSize As RibbonControlSize
        Public Property Description As String
        Public Property KeyTip As String
        Public Property ScreenTip As String
        Public Property SuperTip As String
        Public Property ShowLabel As Boolean = True
        Public Property ShowImage As Boolean
        Public Property Image As Image
    End Class

    Public Class RibbonTab
        Inherits RibbonControl
        Public ReadOnly Property Groups As IList(Of RibbonGroup) = New List(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Inherits RibbonControl
        Public ReadOnly Property Items As IList(Of RibbonControl) = New List(Of RibbonControl)
    End Class

    Public Class RibbonMenu
        Inherits RibbonControl
        Public ReadOnly Property Items As IList(Of RibbonControl) = New List(Of RibbonControl)
    End Class

    Public Class RibbonSeparator
        Inherits RibbonControl
    End Class

    Public Class RibbonButton
        Inherits RibbonControl

        Public Event Click As EventHandler(Of RibbonControlEventArgs)

        ''' <summary>What the host calls when the user clicks the button: raises Click with the button as sender.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Creates the ribbon elements an add-in adds.</summary>
    Public Class RibbonFactory
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function
        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function
        Public Function CreateRibbonMenu() As RibbonMenu
            Return New RibbonMenu
        End Function
        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
        Public Function CreateRibbonSeparator() As RibbonSeparator
            Return New RibbonSeparator
        End Function
    End Class

End Namespace

Namespace Core

    Public Enum RibbonControlSize
        RibbonControlSizeRegular
        RibbonControlSizeLarge
    End Enum

End Namespace
