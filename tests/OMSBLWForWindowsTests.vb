Imports Microsoft.Win32
Imports OMSBLWForWindows

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The assembly attribute runs tests one at a time because they change shared state: the parsed
''' storage list, the log path and registry keys.
''' </summary>
Public Class OMSBLWForWindowsTests

    <Fact>
    Public Sub RecentFileKeepsEachPathOnceNewestFirst()
        Dim vRecent As New ClassRecentFile
        ' An empty list gives "" from GetTop rather than failing.
        Assert.Equal("", vRecent.GetTop())
        vRecent.AddTop("a")
        vRecent.AddTop("b")
        ' Re-adding "a" moves it to the top instead of duplicating it, and Use("b") then moves "b"
        ' back, leaving b, a.
        vRecent.AddTop("a")
        vRecent.Use("b")
        Assert.Equal({"b", "a"}, vRecent.GetList().ToArray())
        ' Insert(1, "c") gives b, c, a; inserting the existing "a" at 0 moves it there, giving a,
        ' b, c.
        vRecent.Insert(1, "c")
        vRecent.Insert(0, "a")
        Assert.Equal({"a", "b", "c"}, vRecent.GetList().ToArray())
        ' Remove("b") leaves a, c and RemoveAt(0) leaves c; adding "x" to GetList's result must
        ' not change the list, so it is a copy.
        vRecent.Remove("b")
        vRecent.RemoveAt(0)
        vRecent.GetList().Add("x")
        Assert.Equal({"c"}, vRecent.GetList().ToArray())
    End Sub

    <Fact>
    Public Sub RecentFileSavesAtMostMaxAndLoadsItBack()
        ' A unique company name keeps the test off real keys, and the Finally block deletes the
        ' tree whatever fails.
        Dim vCorp As String = "Tests" & Guid.NewGuid.ToString("N")
        Try
            Dim vRecent As New ClassRecentFile With {.RegCorpName = vCorp, .RegAppName = "App", .RegKeyMaxNumber = 3}
            ' Loading from a key that does not exist yet gives 0.
            Assert.Equal(0, vRecent.Load())
            For Each vPath As String In {"d", "c", "b", "a"}
                vRecent.AddTop(vPath)
            Next
            ' AddTop of d, c, b, a builds a, b, c, d, but with a maximum of three Save writes only
            ' a, b, c and returns 3.
            Assert.Equal(3, vRecent.Save())
            ' This instance keeps the default maximum and still loads all three values.
            Dim vLoaded As New ClassRecentFile With {.RegCorpName = vCorp, .RegAppName = "App"}
            Assert.Equal(3, vLoaded.Load())
            Assert.Equal({"a", "b", "c"}, vLoaded.GetList().ToArray())
            vLoaded.ClearSaveData()
            Assert.Equal(0, vLoaded.Load())
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("Software\" & vCorp)
        End Try
    End Sub

    <Fact>
    Public Sub RecentFileClearSaveDataLogsAMissingValue()
        Dim vCorp As String = "Tests" & Guid.NewGuid.ToString("N")
        ClassLibraryCommLW.LogFilePath = Path.GetTempFileName()
        Try
            Dim vKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & vCorp & "\App")
            ' FILE_COUNT claims two entries but only FILES_001 exists, so ClearSaveData must log
            ' the missing one at AllError rather than throw.
            vKey.SetValue("FILE_COUNT", 2)
            vKey.SetValue("FILES_001", "a")
            vKey.Close()
            Dim vRecent As New ClassRecentFile With {.RegCorpName = vCorp, .RegAppName = "App"}
            vRecent.ClearSaveData()
            Assert.Contains(vbTab & "AllError" & vbTab, File.ReadAllText(ClassLibraryCommLW.LogFilePath))
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("Software\" & vCorp)
        End Try
    End Sub

    <Fact>
    Public Sub ShareStorageListGivesSizesOrACode()
        Dim vList As New ClassShareStorageList
        Dim vUsed As String = ""
        Dim vTotal As String = ""
        ' Entries are id=used/total; department 107 gives "0" and "1864135" as strings.
        ClassShareStorageList.Parse("[100=2599285/102400000000,107=0/1864135]")
        Assert.Equal(0, vList.GetBusyoSize("107", vUsed, vTotal))
        Assert.Equal({"0", "1864135"}, {vUsed, vTotal})
        Assert.Equal(-1, vList.GetBusyoSize("999", vUsed, vTotal))
        Assert.Equal(-2, vList.GetBusyoSize("", vUsed, vTotal))
        ' Once entry 101 lacks a total, even the well-formed 100 gives -3, and parsing that entry
        ' alone throws.
        ClassShareStorageList.Parse("[100=1/2,101=3]")
        Assert.Equal(-3, vList.GetBusyoSize("100", vUsed, vTotal))
        Assert.Throws(Of IndexOutOfRangeException)(Function() ClassShareStorageItem.Parse("101=3"))
    End Sub

End Class
