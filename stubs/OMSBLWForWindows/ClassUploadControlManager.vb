' Stand-in for the client's upload control manager: empty, since nothing calls a member of it.
Public Class ClassUploadControlManager
End Class
