Namespace My

    'Starts the program: My.Application opens Form1 as its main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Sims_2_Folder_Decrudulator.Form1
        End Sub
    End Class
End Namespace
