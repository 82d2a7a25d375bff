' Declares the callback signatures through which information, download, upload, file-change and
' network events are reported; these are types only, with no behaviour. The download, upload,
' upload-block and information callbacks carry a ClassCommCommand result, and the download and
' upload ones also pass a status and the command itself, so a receiver can tie each report to its
' request. Every Function delegate returns Integer, while the watcher-error and network ones are
' Subs with no arguments.
Imports ClassLibraryCommLW

' ====================================================================================================
'   Informationの変更通知用デリゲート
' ====================================================================================================
Public Delegate Function CommandInfoNotifyDelegate( _
                            ByVal pFunctionName As String, _
                            ByVal pInformation As ArrayList) As Integer


' ====================================================================================================
'   Download情報の変更通知用デリゲート
' ====================================================================================================
Public Delegate Function DownloadInfoNotifyDelegate( _
                            ByVal pResourceName As String, _
                            ByVal pRet As ClassCommCommand.CommandResult, _
                            ByVal pTotalSize As Long, _
                            ByVal pDownloadedSize As Long, _
                            ByVal pAddedSize As Long, _
                            ByVal pStatus As ClassCommCommand.CommandStatus, _
                            ByVal pCommand As ClassCommCommand, _
                            ByVal pCloudPath As String) As Integer

''' <summary>
''' The date arrives as a string, so the receiver must parse it if it needs a Date.
''' </summary>
Public Delegate Function InformationChangeNotifyDelegate( _
                            ByVal pInformationMessage As String, _
                            ByVal pInformationSeq As String, _
                            ByVal pInformationDateStr As String, _
                            ByVal pRet As ClassCommCommand.CommandResult) As Integer

''' <summary>
''' Sizes are Long, so byte counts beyond the Integer range still fit. Both a cloud path and a new
''' cloud path are passed, letting the receiver compare them.
''' </summary>
Public Delegate Function UploadInfoNotifyDelegate( _
                            ByVal pLocalPath As String, _
                            ByVal pRet As ClassCommCommand.CommandResult, _
                            ByVal pTotalSize As Long, _
                            ByVal pUploadedSize As Long, _
                            ByVal pAddedSize As Long, _
                            ByVal pStatus As ClassCommCommand.CommandStatus, _
                            ByVal pCommand As ClassCommCommand, _
                            ByVal pCloudPath As String, _
                            ByVal pNewCloudPath As String) As Integer

''' <summary>
''' Carries the same local path, cloud path, resource name and MD5 that ClassUploadControlInfo
''' holds, plus the block's result and a status code given as a string.
''' </summary>
Public Delegate Function UploadBlockResultNotifyDelegate( _
                            ByVal pLocalPath As String, _
                            ByVal pCloudPath As String, _
                            ByVal pResourceName As String, _
                            ByVal pNewCloudPath As String, _
                            ByVal pRet As ClassCommCommand.CommandResult, _
                            ByVal pStatusCode As String, _
                            ByVal pMD5 As String) As Integer

Public Delegate Function DeviceIDRegNotifyDelegate() As Integer
''' <summary>
''' Carries one local and one cloud path, with the kind of change as a string.
''' </summary>
Public Delegate Function FileChange(ByVal pChange As String, ByVal pLocalPath As String, ByVal pCloudPath As String) As Integer
''' <summary>
''' Carries old and new paths for both sides, so a receiver of a rename can update both at once.
''' </summary>
Public Delegate Function FileChangeRen(ByVal pChange As String, ByVal pLocalOldPath As String, ByVal pLocalNewPath As String, ByVal pOldCloudPath As String, ByVal pNewCloudPath As String) As Integer
Public Delegate Sub WacherErrorNotify()
Public Delegate Sub NetworkDisabledNotifyDelegate()
Public Delegate Sub NetworkEnabledNotifyDelegate()
