' Parses a bracketed, comma-separated list of ID=used/total items into a Shared list and looks up
' the sizes for one ID. Because mList is Shared while GetBusyoSize is an instance method, every
' instance sees the result of the most recent Parse. Parse must run before any lookup can succeed.
Imports System.Collections

Public Class ClassShareStorageList
    ''' <summary>
    ''' Nothing means there is no data or the parse failed; GetBusyoSize reports this as -3.
    ''' </summary>
    Private Shared mList As ArrayList = Nothing

    ''' <summary>
    ''' Empty input, or Nothing, which VB compares as equal to "", clears the list.
    ''' </summary>
    Public Shared Sub Parse(ByVal pSizeString As String)
        ' [100=2599285/102400000000,102=703541810/5721094144,103=640928863/1028783348224,107=0/1864135]
        If pSizeString = "" Then
            mList = Nothing
            Return
        End If

        Dim stringSeparators() As String
        Dim usedString1 As String
        Dim words() As String

        Try
            mList = New ArrayList
            ' Drops the first and last characters, which are taken to be the brackets. A
            ' one-character string makes Substring(1) throw, and the list ends up as Nothing.
            usedString1 = pSizeString.Substring(0, pSizeString.Length - 1).Substring(1)
            stringSeparators = {","}
            words = usedString1.Split(stringSeparators, StringSplitOptions.None)
            Dim vOneBusyoString As String
            Dim vItem As ClassShareStorageItem
            For Each vOneBusyoString In words
                vItem = ClassShareStorageItem.Parse(vOneBusyoString)
                mList.Add(vItem)
            Next

        Catch ex As Exception
            ' A single bad item discards the whole list rather than keeping the items parsed so
            ' far.
            mList = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 and fills both ByRef outputs for the first item with a matching ID. It returns -2
    ''' for an empty ID, -3 when there is no parsed list, and -1 when the ID is not found, leaving
    ''' the outputs unchanged in each of these cases.
    ''' </summary>
    Public Function GetBusyoSize(ByVal pBusyoID As String, ByRef pUsedSize As String, ByRef pTotalSize As String) As Integer
        If pBusyoID = "" Then
            Return -2
        End If
        If mList Is Nothing Then
            Return -3
        End If
        Dim vItem As ClassShareStorageItem
        For Each vItem In mList
            If vItem.BusyoID = pBusyoID Then
                pUsedSize = vItem.UsedSize
                pTotalSize = vItem.TotalSize
                Return 0
            End If
        Next
        Return -1

    End Function

End Class
