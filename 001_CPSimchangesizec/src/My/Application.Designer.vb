Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CPSim_changesizec.Form1
        End Sub
    End Class
End Namespace
