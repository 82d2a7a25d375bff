''' <summary>
''' Module-wide shared state: one ClassUploadRegDBManager, one ServiceStatusManager (both Nothing
''' until assigned), and a layer-count constant of 2.
''' </summary>
Module ModuleDataService
    Public gUploadRegManager As ClassUploadRegDBManager
    Public gServiceStatusManager As ServiceStatusManager
    Public Const WATCH_LAYER_NUM As Integer = 2 'watch layer number
End Module
