Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Besturing_linefollower.Linefollower
        End Sub
    End Class
End Namespace
