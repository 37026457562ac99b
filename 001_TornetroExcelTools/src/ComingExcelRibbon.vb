Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon
Imports System.Windows.Forms

Public Class Application
    ''' <summary>
    ''' Stays Nothing if building the collection throws during ribbon setup.
    ''' </summary>
    Private Shared mAddins As Core.AddinCollection
    ''' <summary>
    ''' Only code in this assembly can assign this; the ribbon's setup stores the collection built
    ''' from its tabs here.
    ''' </summary>
    Public Shared Property Addins As Core.AddinCollection
        Get
            Return mAddins
        End Get
        Friend Set(ByVal value As Core.AddinCollection)
            mAddins = value
        End Set
    End Property
    Public Shared ReadOnly Property Ribbon As OfficeRibbon
        Get
            Return Globals.Ribbons.ComingExcelRibbon
        End Get
    End Property
End Class
''' <summary>
''' Builds the ribbon when constructed: it creates the add-in collection from its tabs, hides each
''' group with no visible items and each tab left with no visible group, then adds the management
''' menu group to the first tab. That group is added after the hiding pass, so the pass never hides
''' it.
''' </summary>
Public Class ComingExcelRibbon
    Inherits RibbonBase

    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())
        InitializeComponent()
    End Sub
    Private Sub InitializeComponent()
        Try
            Application.Addins = New Core.AddinCollection(Tabs, Factory)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        For Each tab As RibbonTab In Tabs
            Dim tabIsVisible As Boolean = False
            For Each group As RibbonGroup In tab.Groups
                Dim groupIsVisible As Boolean = False
                For Each c As RibbonControl In group.Items
                    If c.Visible Then
                        groupIsVisible = True
                        Exit For
                    End If
                Next
                If Not groupIsVisible Then
                    group.Visible = False
                End If
                If group.Visible Then
                    tabIsVisible = True
                End If
            Next
            If Not tabIsVisible Then
                tab.Visible = False
            End If
        Next

        Dim mainGroup = Factory.CreateRibbonGroup()
        With mainGroup
            .Label = "管理中心"
            .Visible = True
        End With
        Dim menu = Factory.CreateRibbonMenu()
        With menu
            .ControlSize = RibbonControlSize.RibbonControlSizeLarge
            .Description = "Excel 工具集控制中心"
            .Enabled = True
            .KeyTip = "O"
            .Label = "控制台"
            .ScreenTip = "Excel 工具集控制中心"
            .ShowLabel = True
            .SuperTip = "Excel 工具集控制中心"
            .Visible = True
            .Image = My.Resources.Coming
        End With
        mainGroup.Items.Add(menu)
        Dim aButton = Factory.CreateRibbonButton
        With aButton
            .ControlSize = RibbonControlSize.RibbonControlSizeRegular
            .Description = "管理插件"
            .Enabled = True
            .KeyTip = "M"
            .Label = "管理插件(&M)"
            .ScreenTip = "管理插件"
            .ShowImage = True
            .ShowLabel = True
            .SuperTip = "管理插件"
            .Visible = True
        End With
        AddHandler aButton.Click, AddressOf ButtonClick
        menu.Items.Add(aButton)
        aButton = Factory.CreateRibbonButton
        With aButton
            .ControlSize = RibbonControlSize.RibbonControlSizeRegular
            .Description = "选项"
            .Enabled = True
            .KeyTip = "O"
            .Label = "选项(&O)"
            .ScreenTip = "选项"
            .ShowImage = True
            .ShowLabel = True
            .SuperTip = "选项"
            .Visible = False
        End With
        AddHandler aButton.Click, AddressOf ButtonClick
        menu.Items.Add(aButton)
        menu.Items.Add(Factory.CreateRibbonSeparator)
        aButton = Factory.CreateRibbonButton
        With aButton
            .ControlSize = RibbonControlSize.RibbonControlSizeRegular
            .Description = "关于"
            .Enabled = True
            .KeyTip = "A"
            .Label = "关于(&A)"
            .ScreenTip = "关于"
            .ShowImage = True
            .ShowLabel = True
            .SuperTip = "关于"
            .Visible = True
        End With
        AddHandler aButton.Click, AddressOf ButtonClick
        menu.Items.Add(aButton)

        Me.Tabs(0).Groups.Add(mainGroup)
        Me.Tabs(0).Visible = True
        Me.Name = "ComingRibbon"
        Me.RibbonType = "Microsoft.Excel.Workbook"

    End Sub
    Private Sub ButtonClick(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
        ' Label is read late-bound from the sender object.
        Dim label = sender.Label
        ' Buttons are told apart by their exact label text, including the access-key marker, so
        ' changing a label where the button is created breaks its dispatch here.
        If label = "关于(&A)" Then
            Using form As New AboutForm
                form.ShowDialog()
            End Using
        ElseIf label = "选项(&O)" Then
        ElseIf label = "管理插件(&M)" Then
            Using form As New AddinManagerForm
                form.ShowDialog()
            End Using
        End If
    End Sub
End Class
