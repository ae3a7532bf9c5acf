Namespace My

    ' The compiler supplies the rest of My.Application under MyType WindowsForms; this part names
    ' the main form that it creates and runs.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BNG7X7CDE.Form1
        End Sub
    End Class
End Namespace
