Imports System.Collections.ObjectModel
Imports System.IO
Imports Microsoft.Office.Tools.Ribbon

Namespace Core

    ''' <summary>
    ''' The add-ins of the Addins folder in Config.ApplicationPath, keyed by path, loaded into the ribbon at its start.
    ''' </summary>
    Public Class AddinCollection
        Inherits KeyedCollection(Of String, Addin)

        ''' <summary>
        ''' Reads the settings again and loads every add-in found, except the disabled ones, into the ribbon.
        ''' Makes sure the ribbon has a first tab, where the ribbon adds its own group.
        ''' </summary>
        Public Sub New(tabs As IList(Of RibbonTab), factory As RibbonFactory)
            If tabs.Count = 0 Then
                Dim tab = factory.CreateRibbonTab()
                tab.Label = "加载项"
                tabs.Add(tab)
            End If
            Config.Load()
            Dim folder = Config.ApplicationPath & "Addins"
            If Not Directory.Exists(folder) Then Return
            For Each file In Directory.GetFiles(folder, "*.dll").OrderBy(Function(f) f)
                Dim addin As New Addin(file)
                Add(addin)
                addin.Load(Config.Addins.ContainsKey(file), tabs, factory)
            Next
        End Sub

        Protected Overrides Function GetKeyForItem(item As Addin) As String
            Return item.Info.Path
        End Function

        ''' <summary>
        ''' Unloads the add-in, deletes its file and its entry. A failure is kept on the add-in as
        ''' Error_Unload or Error_Uninstall and thrown.
        ''' </summary>
        Public Sub DeleteAddin(path As String)
            Dim addin = Me(path)
            addin.Unload()
            Try
                File.Delete(path)
            Catch ex As Exception
                addin.Fail(Addin.AddinAction.Error_Uninstall, ex)
                Throw
            End Try
            Remove(path)
        End Sub

    End Class

End Namespace
