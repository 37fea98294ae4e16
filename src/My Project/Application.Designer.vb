Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Central_de_suporte.Principal
        End Sub
    End Class
End Namespace
