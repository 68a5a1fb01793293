Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SuperSoundboard.frmSoundBoard
        End Sub
    End Class
End Namespace
