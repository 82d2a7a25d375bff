''' <summary>
''' Data shared by the whole process: the log file and its levels.
''' </summary>
Public Module ModuleCommonData

    Public Enum AppLogLevel
        AllError
    End Enum

    ''' <summary>
    ''' The plain text file that LogOutput appends to.
    ''' </summary>
    Public LogFilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ClassLibraryCommLW", "CommLW.log")

    ''' <summary>
    ''' Appends one line (date and time, level, message) to the log file.
    ''' </summary>
    Public Sub LogOutput(ByVal pMessage As String, ByVal pLevel As AppLogLevel)
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(LogFilePath)))
        File.AppendAllText(LogFilePath, Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & pLevel.ToString & vbTab & pMessage & Environment.NewLine)
    End Sub

End Module
