''' <summary>
''' Checks that the Score menu item opens a Score window whose ResultatBox lists result.txt line by
''' line, and that the box is empty once the file is deleted. Each window is closed before the next
''' one opens, so Single finds exactly one.
''' </summary>
Public Class ScoreTests
    <Fact>
    Sub MenuScoreShowsTheSavedResultsOrNothing()
        Using f = Start(DialogResult.No)
            Dim menu = CType(CType(f.Controls("MenuStrip1"), MenuStrip).Items(0), ToolStripMenuItem).DropDownItems("ScoreToolStripMenuItem")
            File.WriteAllLines("result.txt", {"12 ud af: 20 rigtige på 40 sekunder 12-01-2026", "30 ud af: 71 rigtige på  2min. og 5 sekunder 12-02-2026"})
            menu.PerformClick()
            Dim score = Application.OpenForms.OfType(Of Score)().Single()
            Assert.Equal(File.ReadAllLines("result.txt"), CType(score.Controls("ResultatBox"), TextBox).Lines)
            score.Close()

            File.Delete("result.txt")
            menu.PerformClick()
            score = Application.OpenForms.OfType(Of Score)().Single()
            Assert.Equal("", score.Controls("ResultatBox").Text)
            score.Close()
        End Using
    End Sub
End Class
