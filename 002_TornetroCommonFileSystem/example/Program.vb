Imports System.Threading

''' <summary>
''' Searches a folder and prints FileSearcher's events as they arrive.
''' Usage: FileSearchExample.exe folder [--all] [--stop] [wildcard ...]
''' --all searches all subfolders, --stop calls StopSearch after the first file found.
''' </summary>
Module Program

    Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("Usage: FileSearchExample.exe folder [--all] [--stop] [wildcard ...]")
            Return 2
        End If
        Dim stopAtFirst As Boolean = args.Contains("--stop")
        Dim searchType = If(args.Contains("--all"), FileSearcher.FileSearchType.SearchAllSubDirectories, FileSearcher.FileSearchType.SearchTopLevelOnly)
        Dim wildcards = args.Skip(1).Where(Function(a) Not a.StartsWith("--")).ToArray()

        ' A console program has no message loop: without one the events would come on pool threads,
        ' in any order.
        Dim context As New MessageLoopContext
        SynchronizationContext.SetSynchronizationContext(context)

        Using searcher As New FileSearcher(args(0), searchType, wildcards)
            AddHandler searcher.FolderChanged, Sub(sender, e) Console.WriteLine("FolderChanged: " & e.Folder)
            AddHandler searcher.ShowError, Sub(sender, e) Console.WriteLine("ShowError: " & e.Message)
            AddHandler searcher.Found, Sub(sender, e)
                                           Console.WriteLine("Found: " & e.FileName)
                                           If stopAtFirst Then searcher.StopSearch()
                                       End Sub
            AddHandler searcher.Completed, Sub(sender, e)
                                               Console.WriteLine("Completed: " & e.Type.ToString())
                                               context.Quit()
                                           End Sub
            searcher.StartSearch()
            context.Run()
            Console.WriteLine(searcher.AllFiles.Count & " file(s) in AllFiles")
        End Using
        Return 0
    End Function

End Module
