''' <summary>
''' Prints one department's storage sizes, then adds file paths to a saved recent-file list.
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        ' At least a storage summary and a department ID are needed; the file paths after them are
        ' optional, so with exactly two arguments the recent-file list is loaded and saved
        ' unchanged.
        If args.Length < 2 Then
            Console.WriteLine("usage: OMSBLWForWindowsExample.exe ""<storage summary>"" <department ID> <file path>...")
            Return
        End If

        ' Parse is called on the class, not on an instance, yet the new instance on the next lines
        ' sees its result, as the tests rely on too.
        ClassShareStorageList.Parse(args(0))
        Dim vUsed As String = ""
        Dim vTotal As String = ""
        Dim vRet As Integer = New ClassShareStorageList().GetBusyoSize(args(1), vUsed, vTotal)
        ' Zero means success and fills vUsed and vTotal; the tests show -1 for an unknown ID, -2
        ' for an empty one and -3 for a malformed entry.
        If vRet = 0 Then
            Console.WriteLine("Department " & args(1) & ": " & vUsed & " used of " & vTotal)
        Else
            Console.WriteLine("GetBusyoSize returned " & vRet)
        End If

        Dim vRecent As New ClassRecentFile With {.RegCorpName = "OMSBLWForWindowsExample", .RegAppName = "Example"}
        ' Loading first keeps earlier saved paths, and each added path then goes on top, so the
        ' last argument ends up first.
        vRecent.Load()
        For Each vPath As String In args.Skip(2)
            vRecent.AddTop(vPath)
        Next
        vRecent.Save()

        ' A second instance with the same registry names shows what Save actually wrote, not the
        ' in-memory list.
        Dim vLoaded As New ClassRecentFile With {.RegCorpName = vRecent.RegCorpName, .RegAppName = vRecent.RegAppName}
        vLoaded.Load()
        Console.WriteLine("Recent files, newest first:")
        For Each vPath As String In vLoaded.GetList()
            Console.WriteLine("  " & vPath)
        Next
    End Sub

End Module
