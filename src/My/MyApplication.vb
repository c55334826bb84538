Namespace My

    ' The program starts through My.Application, with Table as its main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Gin_Rummy_Net.Table
        End Sub
    End Class
End Namespace
