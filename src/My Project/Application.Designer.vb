Namespace My

    Partial Friend Class MyApplication

        ' The main window is the default instance, which NotesForm and MnemonicsForm reach as Form1.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Doomsday5.Form1
        End Sub

    End Class

End Namespace
