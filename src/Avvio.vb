Namespace My
    ' Form1 is created here, in Progetto1's own code, so that its Msg resources are found.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Form1
        End Sub
    End Class
End Namespace
