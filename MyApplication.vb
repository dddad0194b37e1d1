Namespace My
    ' The start of each screen: My.Application shows Form1's default instance as the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Form1
        End Sub
    End Class
End Namespace
