Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.IxnoRia.SetupDataCollect
        End Sub
    End Class
End Namespace
