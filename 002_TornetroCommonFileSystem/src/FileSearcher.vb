Imports System.IO
Imports System.ComponentModel
Imports System.Collections.ObjectModel

''' <summary>
''' Continue searching
''' </summary>
Public Class FileSearcher
    Implements IDisposable

#Region "Events"

    Public Delegate Sub FoundEventHandler(sender As Object, e As FoundEventArgs)
    Public Event Found As FoundEventHandler

    Public Delegate Sub FolderChangedEventHandler(sender As Object, e As FolderChangedEventArgs)
    Public Event FolderChanged As FolderChangedEventHandler

    Public Delegate Sub CompletedEventHandler(sender As Object, e As CompletedEventArgs)
    Public Event Completed As CompletedEventHandler

    Public Delegate Sub ShowErrorEventHandler(sender As Object, e As ErrorEventArgs)
    Public Event ShowError As ShowErrorEventHandler

#End Region

#Region "Fields"
    ''' <summary>
    ''' Path to search
    ''' </summary>
    Private mPath As String = ""

    ''' <summary>
    ''' Wildcards
    ''' </summary>
    Private mWildcards As List(Of String)

    ''' <summary>
    ''' Search: Top level directory or All directory
    ''' </summary>
    Private mType As FileSearchType

    ''' <summary>
    ''' All files found
    ''' </summary>
    Private mFiles As FileCollection

    ''' <summary>
    ''' Folder searched
    ''' </summary>
    Private mFolders As FolderCollection

    ''' <summary>
    ''' Worker used to searching
    ''' </summary>
    Private mWorker As BackgroundWorker

    ''' <summary>
    ''' Do work argument
    ''' </summary>
    Private mDoWorkArgs As DoWorkEventArgs
    Private isDisposed As Boolean

#End Region

    ''' <summary>
    ''' Enum search type
    ''' </summary>
    Public Enum FileSearchType
        ''' <summary>
        ''' This is the default value 0, so a searcher built with only a path scans the top
        ''' folder alone.
        ''' </summary>
        SearchTopLevelOnly
        SearchAllSubDirectories
    End Enum

#Region "Constructors"

    Public Sub New(path As String)
        'Init path
        mPath = path
    End Sub

    Public Sub New(path As String, searchType As FileSearchType)
        mPath = path
        mType = searchType
    End Sub

    Public Sub New(path As String, searchType As FileSearchType, wildcards As List(Of String))
        mPath = path
        mType = searchType

        ' The caller's list is kept, not copied, so later changes to it affect the next
        ' search.
        mWildcards = wildcards
    End Sub

    Public Sub New(path As String, searchType As FileSearchType, ParamArray wildcards As String())
        mPath = path
        mType = searchType
        ' Goes through the property so the list is created first, because mWildcards is still
        ' Nothing here.
        Me.Wildcards.AddRange(wildcards)

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Gets or Sets Path
    ''' </summary>
    Public Property Path As String
        Get
            Return mPath
        End Get
        Set(value As String)
            ' Only this setter checks that the folder exists. The constructors store the path
            ' unchecked.
            If (Not My.Computer.FileSystem.DirectoryExists(value)) Then
                Throw New ArgumentException("Path doesn't exist. " & value)
            End If

            mPath = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets Search Type
    ''' </summary>
    Public Property SearchType As FileSearchType
        Get
            Return mType
        End Get
        Set(value As FileSearchType)
            mType = value
        End Set
    End Property

    ''' <summary>
    ''' Gets Wildcards
    ''' </summary>
    Public ReadOnly Property Wildcards As List(Of String)
        Get
            If (mWildcards Is Nothing) Then
                mWildcards = New List(Of String)
            End If
            Return mWildcards
        End Get
    End Property

    ''' <summary>
    ''' Gets Folders
    ''' </summary>
    Public ReadOnly Property Folders As FolderCollection
        Get
            If (mFolders Is Nothing) Then
                mFolders = New FolderCollection
            End If
            Return mFolders
        End Get
    End Property

    ''' <summary>
    ''' Gets All Files found
    ''' </summary>
    Public ReadOnly Property AllFiles As FileCollection
        Get
            If (mFiles Is Nothing) Then
                mFiles = New FileCollection
            End If
            Return mFiles
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Starts searching
    ''' </summary>
    Public Sub StartSearch()
        'Looking for path exists, and for no search still running
        If (mPath.Length <= 0 OrElse mWorker IsNot Nothing) Then Return

        'Create worker
        mWorker = New BackgroundWorker

        With mWorker
            ' ReportProgress throws InvalidOperationException unless this is True, and
            ' CancelAsync needs the next line in the same way.
            .WorkerReportsProgress = True
            .WorkerSupportsCancellation = True

            AddHandler .DoWork, AddressOf mWorker_DoWork
            AddHandler .ProgressChanged, AddressOf mWorker_ProgressChanged
            AddHandler .RunWorkerCompleted, AddressOf mWorker_RunWorkerCompleted

            .RunWorkerAsync()
        End With

    End Sub

    ''' <summary>
    ''' Stops searching
    ''' </summary>
    Public Sub StopSearch()
        If (mWorker IsNot Nothing) Then
            ' CancelAsync only sets a flag. The search stops at its next CancellationPending
            ' check, and Completed still follows.
            mWorker.CancelAsync()
        End If
    End Sub

#Region "Private method"

    ''' <summary>
    ''' do work async
    ''' </summary>
    Private Sub mWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        'Store Do work event
        mDoWorkArgs = e

        'Create/Renew file all collection
        mFiles = New FileCollection
        mFolders = New FolderCollection

        ' Runs on the worker thread. AllFiles and the Folders tree are replaced for each run.
        SearchFile(mPath, Folders)


    End Sub

    ''' <summary>
    ''' Progress changed event
    ''' </summary>
    Private Sub mWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs)
        ' Events are routed by the simple type name of UserState, so a new payload class needs
        ' its own branch here or it is silently dropped. This handler runs on the context that
        ' called RunWorkerAsync, not on the search thread.
        Dim stateTypeName As String = TypeName(e.UserState)

        'File found
        If stateTypeName = GetType(FileSearcher.FoundEventArgs).Name Then
            RaiseEvent Found(Me, CType(e.UserState, FileSearcher.FoundEventArgs))
            Return
        End If

        'Folder changed
        If stateTypeName = GetType(FileSearcher.FolderChangedEventArgs).Name Then
            RaiseEvent FolderChanged(Me, CType(e.UserState, FileSearcher.FolderChangedEventArgs))
            Return
        End If

        'Check error type
        If stateTypeName = GetType(FileSearcher.ErrorEventArgs).Name Then
            RaiseEvent ShowError(Me, CType(e.UserState, FileSearcher.ErrorEventArgs))
        End If
    End Sub

    ''' <summary>
    ''' Run worker complete
    ''' </summary>
    Private Sub mWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        'Reset
        mDoWorkArgs = Nothing

        'Remove handler
        RemoveHandler mWorker.DoWork, AddressOf mWorker_DoWork
        ' Handlers are removed and mWorker cleared before Completed is raised, so a Completed
        ' handler can call StartSearch without its new worker being overwritten. StopSearch
        ' after this point does nothing.
        RemoveHandler mWorker.ProgressChanged, AddressOf mWorker_ProgressChanged
        RemoveHandler mWorker.RunWorkerCompleted, AddressOf mWorker_RunWorkerCompleted

        'Setting nothing for worker
        mWorker = Nothing

        'Raising Completed event
        Dim t As CompletedEventArgs.CompletedType = CompletedEventArgs.CompletedType.None

        ' The flags combine, so an error plus a cancel gives HasError Or Cancelled = 4 + 2 =
        ' 6. A normal finish gives None.
        If (e.Error IsNot Nothing) Then
            t = CompletedEventArgs.CompletedType.HasError
        End If

        If (e.Cancelled) Then
            t = t Or CompletedEventArgs.CompletedType.Cancelled
        End If

        RaiseEvent Completed(Me, New CompletedEventArgs(t))
    End Sub

    ''' <summary>
    ''' Searching file exists in folder, subfolder
    ''' </summary>
    Private Sub SearchFile(path As String, folders As FolderCollection)
        'Notify folder is searched
        mWorker.ReportProgress(0, New FolderChangedEventArgs(path))

        ' Each node gets its path here, when the search enters it, so Item lookups by path
        ' only find folders already entered.
        folders.Path = path

        ' With no wildcards, every file in the folder is taken.
        If (Wildcards.Count > 0) Then
            'End search has some wildcard
            For Each wildcard As String In mWildcards

                ' Setting Cancel makes e.Cancelled true in RunWorkerCompleted. The Return
                ' leaves only this folder. Each caller further up keeps looping, and every
                ' later folder it enters reports FolderChanged and gets a child node before
                ' returning at its own check.
                If (mWorker.CancellationPending) Then
                    mDoWorkArgs.Cancel = True
                    Return
                End If

                Try
                    'Search all files match wildcard
                    Dim fileFound = My.Computer.FileSystem.GetFiles(path, FileIO.SearchOption.SearchTopLevelOnly, wildcard)

                    For Each file As String In fileFound

                        If (mWorker.CancellationPending) Then
                            mDoWorkArgs.Cancel = True
                            Return
                        End If

                        ' A wildcard with a dot after its first character also requires the
                        ' file name to end with the text after its last dot, in any letter
                        ' case, so "*.txt" requires an ending of "txt" or "TXT". A wildcard with
                        ' no dot, with only a leading dot, or with * or ? after its last dot,
                        ' skips the test.
                        If (wildcard.LastIndexOf(".") <= 0 OrElse wildcard.IndexOfAny("*?".ToCharArray(), wildcard.LastIndexOf(".")) >= 0 OrElse _
                            file.EndsWith(wildcard.Substring(wildcard.LastIndexOf(".") + 1), StringComparison.OrdinalIgnoreCase)) Then

                            file = My.Computer.FileSystem.CombinePath(path, file)

                            ' Add skips paths it already holds, so a file matched by two
                            ' wildcards is stored once, yet the Found report below is still
                            ' sent once per match.
                            Me.mFiles.Add(file)

                            folders.Files.Add(file)

                            'Notify file found
                            mWorker.ReportProgress(0, New FoundEventArgs(file))

                        End If

                    Next
                Catch ex As Exception
                    'raise error
                    mWorker.ReportProgress(0, New ErrorEventArgs(ex.Message))
                End Try

            Next
        Else

            If (mWorker.CancellationPending) Then
                mDoWorkArgs.Cancel = True
                Return
            End If

            Try
                Dim fileFound = My.Computer.FileSystem.GetFiles(path, FileIO.SearchOption.SearchTopLevelOnly)

                For Each file As String In fileFound

                    If (mWorker.CancellationPending) Then
                        mDoWorkArgs.Cancel = True
                        Return
                    End If

                    file = My.Computer.FileSystem.CombinePath(path, file)

                    'Add item to file search collection
                    mFiles.Add(file)

                    'Add file
                    folders.Files.Add(file)

                    'Notify file found
                    mWorker.ReportProgress(0, New FoundEventArgs(file))

                Next
            Catch ex As Exception
                mWorker.ReportProgress(0, New ErrorEventArgs(ex.Message))
            End Try
        End If

        'Search all non top level
        If (mType = FileSearchType.SearchAllSubDirectories) Then
            Try
                ' An error listing the subfolders skips all subfolders of this folder and is
                ' reported through ShowError. Errors inside a subfolder are caught in that
                ' call, so its siblings still run. Recursion depth equals folder depth.
                For Each subFolder As String In My.Computer.FileSystem.GetDirectories(path)

                    'Create new folder item
                    SearchFile(subFolder, folders.Folders.AddFolder(subFolder))

                Next
            Catch ex As Exception
                mWorker.ReportProgress(0, New ErrorEventArgs(ex.Message))
            End Try
        End If

    End Sub

#End Region

#Region "Dispose methods"

    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Repeat calls do nothing.
        If (isDisposed) Then Return

        If (disposing) Then
            If (mWorker IsNot Nothing) Then
                mWorker.Dispose()
            End If
        End If

        ' After disposal the properties hand out new empty collections, since each getter
        ' recreates its field when it is Nothing.
        Me.mDoWorkArgs = Nothing
        Me.mWildcards = Nothing
        Me.mFiles = Nothing
        Me.mFolders = Nothing

        isDisposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub

#End Region

#Region "Classes"

    ''' <summary>
    ''' Folder added collection
    ''' </summary>
    Partial Public Class FolderCollection
        Inherits ReadOnlyCollection(Of FolderCollection)

#Region "Fields"

        Private mFolders As FolderCollection
        Private mFiles As FileCollection
        Private sPath As String

#End Region

#Region "Property"

        ''' <summary>
        ''' Gets searched sub folders
        ''' </summary>
        Public ReadOnly Property Folders As FolderCollection
            Get
                If (mFolders Is Nothing) Then
                    mFolders = New FolderCollection
                End If
                Return mFolders
            End Get
        End Property

        ''' <summary>
        ''' Gets files found in folder
        ''' </summary>
        Public ReadOnly Property Files As FileCollection
            Get
                If (mFiles Is Nothing) Then
                    mFiles = New FileCollection
                End If
                Return mFiles
            End Get
        End Property

        ''' <summary>
        ''' Gets Path
        ''' </summary>
        Public Property Path As String
            Get
                Return sPath
            End Get
            Friend Set(value As String)
                sPath = value
            End Set
        End Property

        ''' <summary>
        ''' Looks up a direct child by exact path string, one item at a time. A path not among
        ''' the children throws ArgumentOutOfRangeException rather than returning Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(path As String) As FolderCollection
            Get
                For Each v As FolderCollection In Me.Items
                    If (v.Path = path) Then
                        Return v
                    End If
                Next

                Throw New ArgumentOutOfRangeException()

            End Get
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Appends a new child on every call without looking for an existing one, and returns
        ''' it so the recursion can fill it. SearchFile calls this on a node's Folders, so a
        ''' folder's subfolders are the items of its Folders collection, not of the node itself.
        ''' </summary>
        Friend Function AddFolder(path As String) As FolderCollection
            Dim folder As New FolderCollection(path)

            Me.Items.Add(folder)
            Return folder

        End Function

        Friend Sub AddRange(subFolders As ReadOnlyCollection(Of String))
            For Each v As String In subFolders
                Me.Items.Add(New FolderCollection(v))

            Next

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' File added collection
    ''' </summary>
    Partial Public Class FileCollection
        Inherits ReadOnlyCollection(Of String)

#Region "Methods"

        ''' <summary>
        ''' Adding item to collection
        ''' </summary>
        Friend Sub Add(item As String)
            'Not add the same item
            If (Items.Contains(item)) Then
                ' Contains scans the whole list, so adding n files costs about n²/2
                ' comparisons; 10,000 files take about 50 million.
                Return
            End If

            'Add item
            Items.Add(item)
        End Sub

        ''' <summary>
        ''' Add range of item
        ''' </summary>
        Friend Sub AddRange(range As ReadOnlyCollection(Of String))
            For Each e As String In range
                If (Items.Contains(e)) Then
                    Continue For
                End If

                Me.Items.Add(e)
            Next

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Search completed
    ''' </summary>
    Public Class CompletedEventArgs
        Inherits EventArgs


        ''' <summary>
        ''' Values are powers of two so they can be combined in one Type.
        ''' </summary>
        <Flags>
        Public Enum CompletedType
            None = 0
            Paused = 1
            Cancelled = 2
            HasError = 4

        End Enum

#Region "Fields"

        Private sType As CompletedType

#End Region

#Region "Properties"

        Public ReadOnly Property Type As CompletedType
            Get
                Return sType
            End Get
        End Property


#End Region

#Region "Constructor"

        ''' <summary>
        ''' Only code in this assembly creates these. Handlers just read them.
        ''' </summary>
        Friend Sub New(type As CompletedType)
            'Init member with parameters
            sType = type
        End Sub

#End Region


    End Class

    ''' <summary>
    ''' Already found file
    ''' </summary>
    Partial Public Class FoundEventArgs
        Inherits EventArgs


#Region "Fields"

        Private sFileName As String

#End Region

#Region "Properties"

        Public ReadOnly Property FileName As String
            Get
                Return sFileName
            End Get

        End Property

#End Region

    End Class

    ''' <summary>
    ''' Folder changed searched
    ''' </summary>
    Public Class FolderChangedEventArgs
        Inherits EventArgs

#Region "Fields"

        Private sFolder As String

#End Region

#Region "Properties"

        Public ReadOnly Property Folder As String
            Get
                Return sFolder
            End Get
        End Property

#End Region

#Region "Constructor/destructors"

        Friend Sub New(folder As String)
            sFolder = folder
        End Sub


#End Region

    End Class

    ''' <summary>
    ''' Searching error event argument
    ''' </summary>
    Public Class ErrorEventArgs
        Inherits EventArgs

#Region "Fields"

        Private sMessage As String

#End Region

#Region "Properties"

        Public ReadOnly Property Message As String
            Get
                Return sMessage
            End Get

        End Property

#End Region

#Region "Constructor/destructors"

        Friend Sub New(message As String)
            sMessage = message
        End Sub

#End Region

    End Class

#End Region

End Class
