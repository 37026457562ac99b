Imports System.IO

Namespace Core

    ''' <summary>
    ''' Where the add-in lives and what the user set for it.
    ''' </summary>
    Public NotInheritable Class Config

        ''' <summary>
        ''' The add-in's folder, ending with a separator.
        ''' </summary>
        Public Shared ReadOnly Property ApplicationPath As String = Path.GetDirectoryName(GetType(Config).Assembly.Location) & Path.DirectorySeparatorChar

        ''' <summary>
        ''' The add-ins the user disabled, read from Addins.config in ApplicationPath at each start.
        ''' </summary>
        Public Shared Property Addins As AddinConfig

        Friend Shared Sub Load()
            Addins = New AddinConfig(ApplicationPath & "Addins.config")
        End Sub

    End Class

End Namespace
