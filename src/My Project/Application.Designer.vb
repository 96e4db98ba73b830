Namespace My

    ' ---- Program start - My.Application opens frmMCrypt ----
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MCrypt.frmMCrypt
        End Sub

    End Class

End Namespace
