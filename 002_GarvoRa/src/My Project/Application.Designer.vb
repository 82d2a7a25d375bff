Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.GarvoRa.ServiceTestForm
        End Sub
    End Class
End Namespace
