Namespace My

    Partial Friend Class MyApplication

        ' The application framework starts the program with the main window.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.My.Forms.RankingChecker
        End Sub

    End Class

End Namespace
