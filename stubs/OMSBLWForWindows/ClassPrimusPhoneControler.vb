' Stand-in for the client's voice (phone) controller: empty, since nothing calls a member of it.
Public Class ClassPrimusPhoneControler
End Class
