Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SelbeTra.SelbeTra
        End Sub
    End Class
End Namespace
