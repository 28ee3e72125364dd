Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SKKacho.frmSKKMain
        End Sub

    End Class

End Namespace
