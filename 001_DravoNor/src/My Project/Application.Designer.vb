Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DravoNor.Form3
        End Sub
    End Class
End Namespace
