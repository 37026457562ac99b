' Stand-in for Excel, the host of an Excel add-in, doing Excel's part only: it loads the add-in through its
' start class in an application domain of its own, based in the add-in's folder, as Office does (so the
' add-in's My.Application.Info tells of the add-in), and shows the visible tabs, groups, menus and buttons of
' its ribbons in a window. A click on a button raises the button's Click.
' Usage: ExcelHost.exe ADDIN.dll
Imports System.IO
Imports System.Reflection
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Tools.Ribbon

Module Program

    Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("Usage: ExcelHost.exe ADDIN.dll")
            Return 2
        End If
        Dim addinPath = Path.GetFullPath(args(0))
        Dim setup As New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(addinPath)}
        Dim domain = AppDomain.CreateDomain("Add-in", Nothing, setup)
        Dim excel = CType(domain.CreateInstanceFromAndUnwrap(GetType(Excel).Assembly.Location, GetType(Excel).FullName), Excel)
        excel.Run(addinPath)
        Return 0
    End Function

End Module

''' <summary>
''' Excel's part inside the add-in's application domain.
''' </summary>
Public Class Excel
    Inherits MarshalByRefObject

    Public Sub Run(addinPath As String)
        Dim start = Assembly.LoadFrom(addinPath).GetTypes().First(Function(t) t.IsSubclassOf(GetType(AddInBase)))
        Dim ribbons = CType(Activator.CreateInstance(start), AddInBase).CreateRibbonObjects(New ApplicationFactory)
        Application.Run(New RibbonWindow(ribbons))
    End Sub

End Class

''' <summary>
''' The ribbons' visible tabs as tab pages, their visible groups as group boxes, menus as drop-down buttons
''' and buttons as buttons, with the labels and images the add-in set; shown again after each click.
''' </summary>
Public Class RibbonWindow
    Inherits Form

    Private ReadOnly ribbons As OfficeRibbon()
    Private ReadOnly tabs As New TabControl With {.Dock = DockStyle.Top, .Height = 120}

    Public Sub New(ribbons As OfficeRibbon())
        Me.ribbons = ribbons
        Text = "Excel"
        ClientSize = New Size(800, 400)
        Controls.Add(tabs)
        ShowRibbons()
    End Sub

    Private Sub ShowRibbons()
        tabs.TabPages.Clear()
        For Each ribbonTab In ribbons.SelectMany(Function(r) r.Tabs).Where(Function(t) t.Visible)
            Dim page As New TabPage(ribbonTab.Label)
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
            For Each group In ribbonTab.Groups.Where(Function(g) g.Visible)
                Dim box As New GroupBox With {.Text = group.Label, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                Dim strip As New ToolStrip With {.Dock = DockStyle.None, .Location = New Point(4, 16), .GripStyle = ToolStripGripStyle.Hidden, .ShowItemToolTips = False}
                strip.Items.AddRange(group.Items.Where(Function(c) c.Visible).Select(Function(c) Item(c, False)).ToArray())
                box.Controls.Add(strip)
                panel.Controls.Add(box)
            Next
            page.Controls.Add(panel)
            tabs.TabPages.Add(page)
        Next
    End Sub

    Private Function Item(control As RibbonControl, inMenu As Boolean) As ToolStripItem
        Dim result As ToolStripItem
        If TypeOf control Is RibbonSeparator Then
            Return New ToolStripSeparator
        ElseIf TypeOf control Is RibbonMenu Then
            Dim menu As New ToolStripDropDownButton(control.Label, control.Image)
            menu.DropDownItems.AddRange(CType(control, RibbonMenu).Items.Where(Function(c) c.Visible).Select(Function(c) Item(c, True)).ToArray())
            result = menu
        ElseIf inMenu Then
            result = New ToolStripMenuItem(control.Label, control.Image)
        Else
            result = New ToolStripButton(control.Label, control.Image)
        End If
        If TypeOf control Is RibbonButton Then
            AddHandler result.Click, Sub()
                                         CType(control, RibbonButton).PerformClick()
                                         BeginInvoke(New MethodInvoker(AddressOf ShowRibbons))
                                     End Sub
        End If
        result.Enabled = control.Enabled
        Return result
    End Function

End Class
