''' <summary>
''' The cache of folder listings got from the server, kept on disk: each subfolder of the cache
''' folder stands for a cached folder, and each file in it for a cached file.
''' </summary>
Public Class ClassCommGetFolderCache

    ''' <summary>
    ''' The cache folder.
    ''' </summary>
    Public Shared CacheFolderPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ClassLibraryCommLW", "FolderCache")

    ''' <summary>
    ''' Writes each cached folder to the log, as its path relative to the cache folder.
    ''' </summary>
    Public Shared Sub CacheListLoggerViewChache()
        LoggerView("", "Cache folder: ", True)
    End Sub

    ''' <summary>
    ''' Writes each cached file of one cached folder (relative to the cache folder; "" is the cache
    ''' folder itself) to the log.
    ''' </summary>
    Public Shared Sub CacheListLoggerViewChache(ByVal pFolderPath As String)
        LoggerView(pFolderPath, "Cache file: ", False)
    End Sub

    Private Shared Sub LoggerView(ByVal pFolderPath As String, ByVal pCaption As String, ByVal pFolders As Boolean)
        Dim vRoot As String = Path.GetFullPath(CacheFolderPath).TrimEnd(Path.DirectorySeparatorChar)
        Dim vFolder As String = Path.Combine(vRoot, pFolderPath)
        If Not Directory.Exists(vFolder) Then
            LogOutput("Cache folder not found: " & vFolder, AppLogLevel.AllError)
            Return
        End If
        Dim vEntries() As String
        If pFolders Then
            vEntries = Directory.GetDirectories(vFolder, "*", SearchOption.AllDirectories)
        Else
            vEntries = Directory.GetFiles(vFolder)
        End If
        Array.Sort(vEntries)
        For Each vEntry As String In vEntries
            LogOutput(pCaption & vEntry.Substring(vRoot.Length + 1), AppLogLevel.AllError)
        Next
    End Sub

End Class
