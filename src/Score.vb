''' <summary>
''' Shows the saved results in result.txt, one line per finished round, oldest first.
''' </summary>
Public Class Score
    Private Sub Score_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Computer.FileSystem.FileExists("result.txt") Then
            ResultatBox.Lines = System.IO.File.ReadAllLines("result.txt")
        End If
    End Sub
End Class
