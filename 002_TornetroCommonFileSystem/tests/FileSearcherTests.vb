Imports System.IO
Imports System.Threading
Imports Tornetro.Common.FileSystem.Example
Imports Xunit

Public Class FileSearcherTests
    Implements IDisposable

    ''' <summary>
    ''' A unique folder under the temp directory, so repeated or parallel runs share no files.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "fs-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Creates root, sub and sub/deep in one call.
        Directory.CreateDirectory(Path.Combine(root, "sub", "deep"))
        ' Three .txt files at three depths plus two other extensions, so both the wildcard and the
        ' depth filter show in the results.
        For Each name In {"a.txt", "b.log", Path.Combine("sub", "c.txt"), Path.Combine("sub", "e.dat"), Path.Combine("sub", "deep", "d.txt")}
            File.WriteAllText(Path.Combine(root, name), name)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Recursive delete removes the whole tree.
        Directory.Delete(root, True)
    End Sub

    ''' <summary>
    ''' Runs the search on a message loop and returns its events in the order they came.
    ''' </summary>
    Private Shared Function Search(searcher As FileSearcher, Optional stopAtFirst As Boolean = False, Optional startTwice As Boolean = False) As List(Of String)
        Dim events As New List(Of String)
        ' A message loop on this thread, so events come one at a time and in order, as in the
        ' example program.
        Dim context As New MessageLoopContext
        ' Kept and restored after the run so later tests on this thread see their earlier context.
        Dim previous = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(context)
        AddHandler searcher.FolderChanged, Sub(s, e)
                                               events.Add("Folder " & e.Folder)
                                               ' Started again while running, then time for a second worker to begin.
                                               If startTwice AndAlso events.Count = 1 Then searcher.StartSearch() : Thread.Sleep(1000)
                                           End Sub
        AddHandler searcher.ShowError, Sub(s, e) events.Add("Error " & e.Message)
        AddHandler searcher.Found, Sub(s, e)
                                       events.Add("Found " & e.FileName)
                                       ' StopSearch inside the handler: Post waits for the
                                       ' handler, so the search stops before it reports another
                                       ' file.
                                       If stopAtFirst Then searcher.StopSearch()
                                   End Sub
        AddHandler searcher.Completed, Sub(s, e)
                                           events.Add("Completed " & e.Type.ToString())
                                           ' Quit ends Run, so the search is over when Search
                                           ' returns.
                                           context.Quit()
                                       End Sub
        searcher.StartSearch()
        ' Blocks here, running posted events, until the Completed handler calls Quit.
        context.Run()
        SynchronizationContext.SetSynchronizationContext(previous)
        Return events
    End Function

    <Fact>
    Public Sub SearchWithWildcardOverSubfoldersFillsFilesTreeAndEvents()
        Dim sub1 = Path.Combine(root, "sub"), deep = Path.Combine(sub1, "deep")
        Using searcher As New FileSearcher(root, FileSearcher.FileSearchType.SearchAllSubDirectories, "*.txt")
            Dim events = Search(searcher)

            Dim expected = {Path.Combine(root, "a.txt"), Path.Combine(sub1, "c.txt"), Path.Combine(deep, "d.txt")}
            ' Only .txt files: b.log and e.dat are filtered out.
            Assert.Equal(expected, searcher.AllFiles.ToArray())
            ' Folder order: each folder's FolderChanged then its files, root before sub before
            ' deep, then Completed with None.
            Assert.Equal({"Folder " & root, "Found " & expected(0), "Folder " & sub1, "Found " & expected(1),
                          "Folder " & deep, "Found " & expected(2), "Completed None"}, events.ToArray())

            Dim tree = searcher.Folders
            ' Folders mirrors the directory tree, each level keyed by its full path.
            Assert.Equal(root, tree.Path)
            Assert.Equal({expected(0)}, tree.Files.ToArray())
            Assert.Equal(sub1, tree.Folders.Single().Path)
            Assert.Equal({expected(1)}, tree.Folders(sub1).Files.ToArray())
            Assert.Equal({expected(2)}, tree.Folders(sub1).Folders(deep).Files.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub TopLevelSearchWithoutWildcardsOrWithStarDotStarTakesEveryFileOfTheFolderOnly()
        ' No wildcards and "*.*" must give the same result.
        For Each searcher In {New FileSearcher(root), New FileSearcher(root, FileSearcher.FileSearchType.SearchTopLevelOnly, "*.*")}
            Using searcher
                Search(searcher)
                ' Sorted, since the order within one folder isn't checked here.
                Assert.Equal({Path.Combine(root, "a.txt"), Path.Combine(root, "b.log")}, searcher.AllFiles.OrderBy(Function(f) f).ToArray())
                ' A top-level search records no subfolders.
                Assert.Empty(searcher.Folders.Folders)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub AStartWhileSearchingIsIgnoredAndASearchRunAgainStartsAfresh()
        Using searcher As New FileSearcher(root, FileSearcher.FileSearchType.SearchAllSubDirectories, "*.txt")
            ' The second StartSearch comes during the first FolderChanged; the sleep gives a
            ' second worker time to begin if one were started.
            Dim events = Search(searcher, startTwice:=True)
            ' Exactly one Completed and three Found show the second start added no run.
            Assert.Equal({"Completed None"}, events.Where(Function(e) e.StartsWith("Completed")).ToArray())
            Assert.Equal(3, events.Where(Function(e) e.StartsWith("Found")).Count())

            ' Runs again on the same searcher to check its results start afresh.
            Search(searcher)
            ' Three rather than six shows the earlier run's files aren't kept.
            Assert.Equal(3, searcher.AllFiles.Count)
            Assert.Equal(Path.Combine(root, "sub"), searcher.Folders.Folders.Single().Path)
        End Using
    End Sub

    <Fact>
    Public Sub StopSearchEndsWithCancelled()
        ' No wildcards, so the first file met is found and the handler stops the search.
        Using searcher As New FileSearcher(root, FileSearcher.FileSearchType.SearchAllSubDirectories)
            Dim events = Search(searcher, stopAtFirst:=True)
            Assert.Equal("Completed Cancelled", events.Last())
            ' One file, because the stop takes effect before another file is recorded.
            Assert.Equal(1, searcher.AllFiles.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MissingFolderReportsShowErrorAndStillCompletes()
        Using searcher As New FileSearcher(Path.Combine(root, "missing"), FileSearcher.FileSearchType.SearchAllSubDirectories, "*.txt")
            Dim events = Search(searcher)
            ' The error is the second event; the missing folder still gets an event before it.
            Assert.StartsWith("Error ", events(1))
            Assert.Equal("Completed None", events.Last())
            ' No files, and the search still ends with Completed None rather than an error type.
            Assert.Empty(searcher.AllFiles)
        End Using
    End Sub

End Class
