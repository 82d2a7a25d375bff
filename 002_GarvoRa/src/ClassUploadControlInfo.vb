' Records one upload entry (local path, cloud path, resource name and MD5) together with a
' time-limited grant of authority. The four-argument constructor stores these values and grants
' authority at once. HasEnableAuthority then reports whether that grant is still younger than
' ValidTerm, a single span shared by every instance. SetAuthority renews the grant by restamping
' the current time.
Imports ClassLibraryCommLW

Public Class ClassUploadControlInfo

#Region "定数"
    Private Const DEFAULT_VALID_TERM As Integer = 29
#End Region

#Region "フィールド"
    ''' <summary>
    ''' Shared by all instances and zero until ValidTerm is assigned, so until then a grant expires
    ''' as soon as any tick has passed.
    ''' </summary>
    Private Shared sValidTerm As TimeSpan
    Private mLocalPath As String = ""
    Private mCloudPath As String = ""
    Private mResourceName As String = ""
    Private mHasAuthority As Boolean = False
    Private mGetAuthorityTime As Date
    Private mMD5 As String = ""
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Leaves mHasAuthority False, so HasEnableAuthority returns False until SetAuthority is
    ''' called.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Sub New(pLocalPath As String, pCloudPath As String, pResourceName As String, pMD5 As String)
        mLocalPath = pLocalPath
        mCloudPath = pCloudPath
        mResourceName = pResourceName
        mMD5 = pMD5
        SetAuthority()
    End Sub
#End Region

#Region "メソッド"
    Public Sub SetAuthority()
        mHasAuthority = True
        mGetAuthorityTime = Now()
    End Sub

    Public Function HasEnableAuthority() As Boolean
        If Not mHasAuthority Then
            Return False
        End If

        Dim span As TimeSpan = Now.Subtract(mGetAuthorityTime)

        ' The comparison is strict: with ValidTerm of 29 minutes and a grant at 10:00, a check at
        ' exactly 10:29:00 still returns True and 10:29:01 returns False. If the clock moves back,
        ' the span is negative and the grant stays valid.
        If span.Ticks > sValidTerm.Ticks Then
            Return False
        End If

        Return True
    End Function
#End Region

#Region "プロパティ"
    Public Shared Property ValidTerm As TimeSpan
        Get
            Return sValidTerm
        End Get
        Set(value As TimeSpan)
            sValidTerm = value
        End Set
    End Property

    Public Property LocalPath As String
        Get
            Return mLocalPath
        End Get
        Set(value As String)
            mLocalPath = value
        End Set
    End Property

    Public Property CloudPath As String
        Get
            Return mCloudPath
        End Get
        Set(value As String)
            mCloudPath = value
        End Set
    End Property

    Public Property ResourceName As String
        Get
            Return mResourceName
        End Get
        Set(value As String)
            mResourceName = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning this moves the validity window without touching mHasAuthority, so it cannot grant
    ''' authority on its own.
    ''' </summary>
    Public Property GetAuthorityTime As Date
        Get
            Return mGetAuthorityTime
        End Get
        Set(value As Date)
            mGetAuthorityTime = value
        End Set
    End Property

    Public Property MD5 As String
        Get
            Return mMD5
        End Get
        Set(value As String)
            mMD5 = value
        End Set
    End Property
#End Region
End Class
