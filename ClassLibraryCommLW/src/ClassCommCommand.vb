''' <summary>
''' A command exchanged with the cloud server. The service's notify delegates only name these types.
''' </summary>
Public Class ClassCommCommand

    Public Enum CommandResult
        Success
    End Enum

    Public Enum CommandStatus
        None
    End Enum

End Class
