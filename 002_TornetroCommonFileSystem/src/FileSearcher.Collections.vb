Imports System.Collections.ObjectModel

Partial Class FileSearcher

    Partial Public Class FolderCollection

        Friend Sub New()
            ' Hands the base class a new, empty list that holds the subfolders.
            MyBase.New(New List(Of FolderCollection))
        End Sub

        Friend Sub New(path As String)
            Me.New()
            ' sPath is set after the chained constructor has made the empty subfolder list.
            sPath = path
        End Sub

    End Class

    Partial Public Class FileCollection

        Friend Sub New()
            ' Hands the base class a new, empty list of file paths.
            MyBase.New(New List(Of String))
        End Sub

    End Class

    Partial Public Class FoundEventArgs

        Friend Sub New(fileName As String)
            ' The found file's full path, read by Found handlers.
            sFileName = fileName
        End Sub

    End Class

End Class
