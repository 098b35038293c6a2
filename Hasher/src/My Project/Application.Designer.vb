Namespace My

    Partial Friend Class MyApplication

        ''' <summary>The Options dialog is the program's window.</summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Hasher.FrmOptions
        End Sub

    End Class

End Namespace
