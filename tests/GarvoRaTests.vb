Imports GarvoRa
Imports System.Windows.Forms

Public Class GarvoRaTests

    <Fact>
    Public Sub UploadControlInfoAuthorityLastsForValidTerm()
        ' ValidTerm is shared, so it is set first to keep the outcome independent of any default
        ' or earlier test.
        ClassUploadControlInfo.ValidTerm = TimeSpan.FromMinutes(1)
        ' The four-value constructor grants authority at once, while the parameterless one does
        ' not.
        Assert.True(New ClassUploadControlInfo("local", "cloud", "name", "md5").HasEnableAuthority())
        Dim vInfo As New ClassUploadControlInfo
        Assert.False(vInfo.HasEnableAuthority())
        vInfo.SetAuthority()
        ' Backdating the grant by two minutes, past the one-minute term, must make the authority
        ' expire.
        vInfo.GetAuthorityTime = Now.AddMinutes(-2)
        Assert.False(vInfo.HasEnableAuthority())
    End Sub

    <Fact>
    Public Sub ServiceTestFormLogsTheServiceAndTheCache()
        Dim vCache As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(vCache, "Docs", "Sub"))
        File.WriteAllText(Path.Combine(vCache, "Docs", "a.txt"), "")
        ClassLibraryCommLW.ClassCommGetFolderCache.CacheFolderPath = vCache
        ClassLibraryCommLW.LogFilePath = Path.GetTempFileName()

        Dim vForm As New ServiceTestForm
        vForm.Show()
        Assert.EndsWith("Service started", LastLog())
        ' Folders are listed recursively and sorted, so Docs precedes Docs\Sub, and paths are
        ' relative to the cache folder.
        CType(vForm.Controls("ButtonViewCacheFolder"), Button).PerformClick()
        Dim vLog() As String = File.ReadAllLines(ClassLibraryCommLW.LogFilePath)
        Assert.EndsWith("Cache folder: Docs", vLog(1))
        Assert.EndsWith("Cache folder: " & Path.Combine("Docs", "Sub"), vLog(2))
        ' The surrounding spaces must be trimmed by the form for Docs\a.txt to be found.
        vForm.Controls("TextBoxCacheFolderPath").Text = " Docs "
        CType(vForm.Controls("ButtonViewCacheFile"), Button).PerformClick()
        Assert.EndsWith("Cache file: " & Path.Combine("Docs", "a.txt"), LastLog())
        vForm.Controls("TextBoxCacheFolderPath").Text = "Missing"
        CType(vForm.Controls("ButtonViewCacheFile"), Button).PerformClick()
        Assert.Contains("Cache folder not found", LastLog())
        ' Disposing the form is expected to stop the service and log it.
        vForm.Dispose()
        Assert.EndsWith("Service stopped", LastLog())
    End Sub

    Private Function LastLog() As String
        Return File.ReadAllLines(ClassLibraryCommLW.LogFilePath).Last()
    End Function

End Class
