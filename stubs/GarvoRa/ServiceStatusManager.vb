' Stand-in for the service's status manager: empty, since nothing calls a member of it.
Public Class ServiceStatusManager
End Class
