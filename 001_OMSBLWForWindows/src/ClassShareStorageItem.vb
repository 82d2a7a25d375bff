''' <summary>
''' Holds one BusyoID entry's storage figures, parsed from text of the form ID=used/total. The ID
''' and both sizes are kept as strings with no numeric conversion, and BusyoName is not filled by
''' Parse.
''' </summary>
Public Class ClassShareStorageItem
    Private mBusyoID As String
    Private mBusyoName As String
    Private mUsedSize As String
    Private mTotalSize As String

    Public Property BusyoID() As String
        Get
            Return mBusyoID
        End Get
        Set(ByVal value As String)
            mBusyoID = value
        End Set
    End Property
    Public Property BusyoName() As String
        Get
            Return mBusyoName
        End Get
        Set(ByVal value As String)
            mBusyoName = value

        End Set
    End Property
    Public Property UsedSize() As String
        Get
            Return mUsedSize
        End Get
        Set(ByVal Value As String)
            mUsedSize = Value
        End Set
    End Property

    Public Property TotalSize() As String
        Get
            Return mTotalSize
        End Get
        Set(ByVal Value As String)
            mTotalSize = Value
        End Set
    End Property

    ''' <summary>
    ''' BusyoName is not set here and stays Nothing until it is assigned.
    ''' </summary>
    Public Sub New(ByVal pBusyoID As String, ByVal pUsedSize As String, ByVal pTotalSize As String)
        mBusyoID = pBusyoID
        mUsedSize = pUsedSize
        mTotalSize = pTotalSize
    End Sub

    ''' <summary>
    ''' Splits the trimmed text on '=' and then the right-hand part on '/'. Example: "107=0/1864135"
    ''' gives BusyoID 107, UsedSize 0 and TotalSize 1864135.
    ''' </summary>
    Public Shared Function Parse(ByVal pSizeData As String) As ClassShareStorageItem
        ' [202=2006192/102400000000]
        pSizeData = pSizeData.Trim
        Dim stringSeparators() As String = {"="}
        Dim words() As String = pSizeData.Split(stringSeparators, StringSplitOptions.None)
        stringSeparators = {"/"}
        ' Text without '=' or '/' has no second element, so indexing throws
        ' IndexOutOfRangeException to the caller. Any further '=' or '/' parts are ignored.
        Dim sizeWords() As String = words(1).Split(stringSeparators, StringSplitOptions.None)
        Return New ClassShareStorageItem(words(0), sizeWords(0), sizeWords(1))
    End Function

End Class
