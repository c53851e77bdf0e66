Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.System.Windows.Forms.Form
        End Sub

    End Class

End Namespace
