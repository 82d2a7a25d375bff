' Hosts the service in a window: loading the form starts ServiceMain and disposing the form stops
' it, so the service runs only while the form lives. Two buttons log the folder cache, either
' whole or for one path.
Imports ClassLibraryCommLW

Public Class ServiceTestForm
    Private mServiceMain As New ServiceMain
    Private Sub ServiceTestForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "NORRENO LW Service"
        mServiceMain.StartServiceInForm()
    End Sub
    Private Sub ServiceTestForm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        mServiceMain.StopServiceInForm()
    End Sub

    Private Sub ButtonViewCacheFolder_Click(sender As Object, e As EventArgs) Handles ButtonViewCacheFolder.Click
        ClassCommGetFolderCache.CacheListLoggerViewChache()
    End Sub

    Private Sub ButtonViewCacheFile_Click(sender As Object, e As EventArgs) Handles ButtonViewCacheFile.Click
        ' Surrounding spaces are trimmed from the typed path before it is passed on.
        ClassCommGetFolderCache.CacheListLoggerViewChache(Trim(TextBoxCacheFolderPath.Text))
    End Sub
End Class
