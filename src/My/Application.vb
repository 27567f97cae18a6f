Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.lorrinor.frmMain
        End Sub

    End Class

End Namespace
