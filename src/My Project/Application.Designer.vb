Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VELDETIX.TorbetoForm
        End Sub

    End Class

End Namespace
