Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PL2260B_Plus.frmMainMenu
        End Sub

    End Class

End Namespace
