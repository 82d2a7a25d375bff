' Stand-in for the service's engine (folder watching, uploads and downloads with the cloud server),
' which is not rebuilt here: starting and stopping only write a line to the log.
Public Class ServiceMain

    Public Sub StartServiceInForm()
        ClassLibraryCommLW.LogOutput("Service started", ClassLibraryCommLW.AppLogLevel.AllError)
    End Sub

    Public Sub StopServiceInForm()
        ClassLibraryCommLW.LogOutput("Service stopped", ClassLibraryCommLW.AppLogLevel.AllError)
    End Sub

End Class
