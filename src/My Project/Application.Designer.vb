Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            GlobalState.MainWindow = New Global.galteRel.frmMain
            Me.MainForm = GlobalState.MainWindow
        End Sub

    End Class

End Namespace
