''' <summary>
''' Holds two process-wide callback slots, one that ends the application and one that shows a
''' message, which any code can assign or read through the shared properties. Both start as Nothing
''' and the constructor sets nothing, so a caller must check a slot before invoking it.
''' </summary>
Public Class ClassUUIRelay

#Region "フィールド"
    Private Shared mEndApplicationFunc As EndApplication = Nothing
    Private Shared mDisplayNotificationFunc As DisplayNotification = Nothing
#End Region

#Region "コンストラクタ"
    Sub New()
    End Sub
#End Region

#Region "メソッド"
    Public Delegate Sub EndApplication()
    Public Delegate Sub DisplayNotification(msg As String)
#End Region

#Region "プロパティ"
    Public Shared Property EndApplicationFunc As EndApplication
        Get
            Return mEndApplicationFunc
        End Get
        Set(value As EndApplication)
            mEndApplicationFunc = value
        End Set
    End Property

    Public Shared Property DisplayNotificationFunc As DisplayNotification
        Get
            Return mDisplayNotificationFunc
        End Get
        Set(value As DisplayNotification)
            mDisplayNotificationFunc = value
        End Set
    End Property

#End Region

End Class
