Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CPSim_script_utility.mainwin
        End Sub
    End Class
End Namespace
