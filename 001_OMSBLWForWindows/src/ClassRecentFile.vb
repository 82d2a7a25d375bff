' Keeps an in-memory, most-recent-first list of file paths and saves it under
' HKEY_CURRENT_USER\Software\<RegCorpName>\<RegAppName>. Set RegCorpName and RegAppName before
' calling Load, Save or ClearSaveData, because each call builds the key path from them when it
' runs. AddTop or Use moves a path to the front, GetTop or GetList reads the list, and Save writes
' it back as a FILE_COUNT value plus numbered FILES_nnn values. RegKeyMaxNumber limits how many
' entries Load reads and Save writes, but it does not limit the in-memory list.
Imports System.Collections
Imports Microsoft.Win32

Public Class ClassRecentFile

    ''' <summary>
    ''' Upper bound on the number of entries read from or written to the registry; it defaults to
    ''' 30.
    ''' </summary>
    Dim mRegKeyMaxNumber As Integer = 30
    ''' <summary>
    ''' Index 0 is the most recent path. AddTop, Use and Insert first remove any equal string, so
    ''' paths added through them appear only once.
    ''' </summary>
    Dim mPathList As ArrayList = New ArrayList

    Dim mRegCorpName As String = ""
    Dim mRegAppName As String = ""

    ''' <summary>
    ''' FILE_COUNT holds how many entries were saved. Each entry is named FILES_ plus a three-digit,
    ''' one-based index, for example FILES_001.
    ''' </summary>
    Const REG_KEY_FILE_COUNT As String = "FILE_COUNT"
    Const REG_KEY_FILE_NAME_TOP As String = "FILES_"

    Property RegCorpName() As String
        Get
            Return mRegCorpName
        End Get
        Set(ByVal Value As String)
            mRegCorpName = Value
        End Set
    End Property


    Property RegAppName() As String
        Get
            Return mRegAppName
        End Get
        Set(ByVal value As String)
            mRegAppName = value
        End Set
    End Property


    Property RegKeyMaxNumber() As Integer
        Get
            Return mRegKeyMaxNumber
        End Get
        Set(ByVal Value As Integer)
            mRegKeyMaxNumber = Value
        End Set
    End Property

    Public Sub AddTop(ByVal pFilePath As String)
        Try
            ' ArrayList.Remove does nothing when the path is absent, so a new path is simply
            ' inserted. The comparison is by string value and is case-sensitive.
            mPathList.Remove(pFilePath)
        Catch ex As Exception
        End Try
        mPathList.Insert(0, pFilePath)
    End Sub

    ''' <summary>
    ''' Places the path at pIndex. The index applies after the removal, so it counts positions in
    ''' the shortened list. An index past the end throws, and that throw is outside the Try.
    ''' </summary>
    Public Sub Insert(ByVal pIndex As Integer, ByVal pFilePath As String)
        Try
            mPathList.Remove(pFilePath)
        Catch ex As Exception

        End Try
        mPathList.Insert(pIndex, pFilePath)
    End Sub

    Public Sub Remove(ByVal pFilePath As String)
        mPathList.Remove(pFilePath)

    End Sub

    Public Sub RemoveAt(ByVal pIndex As Integer)
        mPathList.RemoveAt(pIndex)

    End Sub
    ''' <summary>
    ''' Has the same effect as AddTop: it marks the path as most recently used by moving it to the
    ''' front or adding it there.
    ''' </summary>
    Public Sub Use(ByVal pFilePath As String)

        Try
            mPathList.Remove(pFilePath)
        Catch ex As Exception
        End Try
        mPathList.Insert(0, pFilePath)
    End Sub

    Public Sub Clear()
        mPathList.Clear()
    End Sub

    Public Function GetTop() As String

        If mPathList.Count > 0 Then
            Return mPathList(0)
        End If
        ' An empty list yields an empty string rather than Nothing.
        Return ""

    End Function

    Public Function Load() As Integer
        Dim vFileCount As Integer
        Dim vRegKey As RegistryKey
    Dim vRegKeyString As String = "Software\" + mRegCorpName + "\" + mRegAppName
        Try
            vRegKey = Registry.CurrentUser.OpenSubKey(vRegKeyString, False)
            ' If the key is missing, OpenSubKey returns Nothing and this call throws, so the catch
            ' leaves the count at 0. A stored value that cannot convert to Integer ends up there
            ' too.
            vFileCount = vRegKey.GetValue(REG_KEY_FILE_COUNT, 0)
            vRegKey.Close()
        Catch ex As Exception
            vFileCount = 0
        End Try

        ' Example: with the default maximum, a stored count of 40 reads only FILES_001 to
        ' FILES_030.
        If vFileCount > mRegKeyMaxNumber Then
            vFileCount = mRegKeyMaxNumber
        End If

        ' The list is replaced, not merged, even when nothing is read.
        mPathList.Clear()

        Dim vFilePath As String
        Dim vValueString As String
        Dim vIndex As Integer
        Try
            vRegKey = Registry.CurrentUser.OpenSubKey(vRegKeyString, False)
            For vIndex = 1 To vFileCount
                vValueString = REG_KEY_FILE_NAME_TOP + vIndex.ToString("000")
                ' A missing FILES_nnn value yields Nothing, which is still added to the list and
                ' later makes Save stop at that position.
                vFilePath = vRegKey.GetValue(vValueString)
                mPathList.Add(vFilePath)
            Next
            vRegKey.Close()
        Catch ex As NullReferenceException
            ' Reached when the key is absent and vRegKey is Nothing. The result is 0 and the list
            ' stays empty.
            Return 0
        Catch ex As Exception
            LogOutput(ex.ToString, ModuleCommonData.AppLogLevel.AllError)
            ' vIndex is the entry that failed, so this returns how many entries were added before
            ' it.
            Return vIndex - 1
        End Try
        Return vFileCount
    End Function

    ''' <summary>
    ''' Rewrites the registry values from the list and returns the number of entries written.
    ''' </summary>
    Public Function Save() As Integer
        Dim vFileCount As Integer
        Dim vRegKey As RegistryKey
    Dim vRegKeyString As String = "Software\" + mRegCorpName + "\" + mRegAppName
        Try
            vRegKey = Registry.CurrentUser.OpenSubKey(vRegKeyString, True)
            vFileCount = vRegKey.GetValue(REG_KEY_FILE_COUNT, 0)
            ' The count is zeroed before the entries are rewritten. If writing fails partway
            ' through, FILE_COUNT stays 0 and Load reads no entries.
            vRegKey.SetValue(REG_KEY_FILE_COUNT, 0)
            vRegKey.Close()
        Catch ex As Exception
            vFileCount = 0
        End Try

        Dim vFilePath As String
        Dim vValueString As String
        Dim vIndex As Integer
        Try
            ' CreateSubKey opens the key or creates it, so Save also works the first time, when
            ' the earlier OpenSubKey failed.
            vRegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(vRegKeyString)

            ' Deletes the old numbered values. DeleteValue throws on a missing name, and the empty
            ' catch then stops the rest of the deletion without stopping the save.
            Try
                For vIndex = 1 To vFileCount
                    vValueString = REG_KEY_FILE_NAME_TOP + vIndex.ToString("000")
                    vRegKey.DeleteValue(vValueString)
                Next
            Catch ex As Exception
            End Try
            vIndex = 1
            For Each vFilePath In mPathList
                vValueString = REG_KEY_FILE_NAME_TOP + vIndex.ToString("000")
                ' A Nothing entry ends the write, so entries after it are not saved.
                If vFilePath Is Nothing Then Exit For
                vRegKey.SetValue(vValueString, vFilePath)
                vIndex = vIndex + 1
                ' Example: with a maximum of 30 and 35 paths, FILES_001 to FILES_030 are written,
                ' vIndex reaches 31, and the stored count is 30.
                If vIndex > mRegKeyMaxNumber Then
                    Exit For
                End If
            Next
            vRegKey.SetValue(REG_KEY_FILE_COUNT, vIndex - 1)
            vRegKey.Close()
        Catch ex As Exception
            LogOutput(ex.ToString, ModuleCommonData.AppLogLevel.AllError)
            ' If CreateSubKey itself throws, vIndex is still 0 and this returns -1.
            Return vIndex - 1
        End Try
        Return vIndex - 1
    End Function

    ''' <summary>
    ''' Removes FILE_COUNT and the FILES_nnn values it counted. The in-memory list is left
    ''' unchanged.
    ''' </summary>
    Public Sub ClearSaveData()
        Dim vFileCount As Integer
        Dim vRegKey As RegistryKey
    Dim vRegKeyString As String = "Software\" + mRegCorpName + "\" + mRegAppName
        Try
            vRegKey = Registry.CurrentUser.OpenSubKey(vRegKeyString, True)
            vFileCount = vRegKey.GetValue(REG_KEY_FILE_COUNT, 0)
            vRegKey.DeleteValue(REG_KEY_FILE_COUNT)
            vRegKey.Close()
        Catch ex As Exception
            vFileCount = 0
        End Try

        Dim vValueString As String
        Dim vIndex As Integer
        ' If the key is missing, Close on Nothing throws a NullReferenceException, which is
        ' ignored. Any other failure, such as a missing FILES_nnn value, is logged and stops the
        ' remaining deletes.
        Try
            vRegKey = Registry.CurrentUser.OpenSubKey(vRegKeyString, True)
            For vIndex = 1 To vFileCount
                vValueString = REG_KEY_FILE_NAME_TOP + vIndex.ToString("000")
                vRegKey.DeleteValue(vValueString)
            Next
            vRegKey.Close()
        Catch ex As NullReferenceException
        Catch ex As Exception
            LogOutput(ex.ToString, ModuleCommonData.AppLogLevel.AllError)
        End Try
    End Sub

    Public Function GetList() As ArrayList
        ' Returns a shallow copy, so callers can reorder or change it without affecting the stored
        ' list.
        Return mPathList.Clone
    End Function


End Class
