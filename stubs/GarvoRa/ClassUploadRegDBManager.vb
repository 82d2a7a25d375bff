' Stand-in for the service's upload registration database manager: empty, since nothing calls a
' member of it.
Public Class ClassUploadRegDBManager
End Class
