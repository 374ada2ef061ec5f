Namespace My
    Partial Friend Class MyApplication
        ' Names the main form that My.Application opens at start.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication11.Form1
        End Sub
    End Class
End Namespace
