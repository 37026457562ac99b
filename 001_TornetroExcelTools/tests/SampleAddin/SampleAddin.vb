Imports Microsoft.Office.Tools.Ribbon
Imports Tornetro.ExcelTools.Core

''' <summary>
''' Adds to the ribbon's first tab a group with one button and a group left empty.
''' </summary>
Public Class SampleAddin
    Implements IAddin

    Private ReadOnly groups As New List(Of RibbonGroup)
    Private tab As RibbonTab

    Public Sub Load(tabs As IList(Of RibbonTab), factory As RibbonFactory) Implements IAddin.Load
        tab = tabs(0)
        groups.Add(factory.CreateRibbonGroup())
        groups(0).Label = "示例"
        groups(0).Items.Add(factory.CreateRibbonButton())
        groups(0).Items(0).Label = "示例按钮"
        groups.Add(factory.CreateRibbonGroup())
        groups(1).Label = "空组"
        For Each group In groups
            tab.Groups.Add(group)
        Next
    End Sub

    Public Sub Unload() Implements IAddin.Unload
        For Each group In groups
            tab.Groups.Remove(group)
        Next
    End Sub

End Class
