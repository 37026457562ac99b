Imports System.IO

Namespace Core

    ''' <summary>
    ''' What the user set for each add-in, keyed by its path, kept in a file of one "behavior TAB path" line per add-in.
    ''' </summary>
    Public Class AddinConfig
        Inherits Dictionary(Of String, AddinBehavior)

        Public Enum AddinBehavior
            Disable
        End Enum

        Private ReadOnly fileName As String

        Public Sub New(fileName As String)
            Me.fileName = fileName
            If Not File.Exists(fileName) Then Return
            For Each line In File.ReadAllLines(fileName)
                Dim parts = line.Split({ControlChars.Tab}, 2)
                Me(parts(1)) = CType([Enum].Parse(GetType(AddinBehavior), parts(0)), AddinBehavior)
            Next
        End Sub

        Public Overloads Sub Add(path As String, behavior As AddinBehavior)
            Me(path) = behavior
        End Sub

        Public Sub Save()
            File.WriteAllLines(fileName, Me.Select(Function(entry) entry.Value.ToString() & ControlChars.Tab & entry.Key))
        End Sub

    End Class

End Namespace
