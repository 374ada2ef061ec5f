''' <summary>
''' Drives a shown Form1 through the Spil helpers: Start answers the opening dialog, Afspil clicks
''' the speaker picture, Knap picks a right or wrong answer button, and Felt and SætFelt read or set
''' private fields by reflection. The facts cover the loaded word list, the three answer buttons,
''' the title, sounds, medals, result.txt and resized layout. They share the working directory and
''' result.txt, so they run with test parallelization disabled.
''' </summary>
Public Class Form1Tests
    <Theory>
    <InlineData(DialogResult.Yes, "120ord_st.txt")>
    <InlineData(DialogResult.No, "120ord.txt")>
    Sub StartReadsTheChosenWordListWithTheButtonsDisabled(svar As DialogResult, fil As String)
        ' Start answers the opening dialog with svar: Yes must load 120ord_st.txt and No must load
        ' 120ord.txt.
        Using f = Start(svar)
            Assert.Equal("120-Ord", f.Text)
            Dim ord As String() = Felt(f, "EtOrd")
            ' The first slot of EtOrd is skipped, so the file's words sit at indexes 1 and up.
            Assert.Equal(File.ReadAllLines(fil), ord.Skip(1))
            For Each navn In {"Button1", "Button2", "Button3"}
                Assert.False(f.Controls(navn).Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Sub SpeakerPlaysAWordWithItsNeighboursAndReplaysItBeforeAnAnswer()
        Using f = Start(DialogResult.No)
            Afspil(f)
            Dim nr As Integer = Felt(f, "NytOrd")
            Dim ord As String() = Felt(f, "EtOrd")
            Dim knapper = {"Button1", "Button2", "Button3"}.Select(Function(navn) f.Controls(navn)).ToArray()
            ' The neighbours wrap around the list. For nr = 1 the buttons hold words 120, 1 and 2,
            ' and for nr = 120 they hold 119, 120 and 1. Both sides are sorted, so only which
            ' words appear is compared.
            Assert.Equal({ord(If(nr = 1, 120, nr - 1)), ord(nr), ord(If(nr = 120, 1, nr + 1))}.OrderBy(Function(o) o), knapper.Select(Function(k) k.Text).OrderBy(Function(o) o))
            Assert.Equal(ord(nr), f.Controls("Testlabel").Text)
            Assert.All(knapper, Sub(k) Assert.True(k.Enabled))
            Assert.Equal("lyd120ord/STE-" & nr & ".wav", Felt(f, "Lydklip"))
            Assert.True(File.Exists(Felt(f, "Lydklip")))

            Dim tekster = knapper.Select(Function(k) k.Text).ToArray()
            ' A second click before answering must keep the same word and button texts.
            Afspil(f)
            Assert.Equal(nr, Felt(f, "NytOrd"))
            Assert.Equal(tekster, knapper.Select(Function(k) k.Text))
        End Using
    End Sub

    <Fact>
    Sub RightAndWrongAnswersCountInTheTitleAndDisableTheButtons()
        Using f = Start(DialogResult.No)
            ' Farve samples one pixel as a quick check of which image a PictureBox shows.
            Dim højttaler = Farve(Image.FromFile("speaker-icon_bit.jpg"))
            Afspil(f)
            Knap(f, True).PerformClick()
            Assert.Equal(1, Felt(f, "DenErGo"))
            Assert.Equal("120-Ord ·  1 rigtige ud af:  1", f.Text)
            Assert.Equal("lyd120ord/rigtigt.wav", Felt(f, "Lydklip"))
            Assert.False(f.Controls("Button1").Enabled Or f.Controls("Button2").Enabled Or f.Controls("Button3").Enabled)
            Assert.Equal(højttaler, Farve(CType(f.Controls("PictureBox4"), PictureBox).Image))

            Afspil(f)
            Knap(f, False).PerformClick()
            Assert.Equal(1, Felt(f, "OmIgen"))
            Assert.Equal("120-Ord ·  1 rigtige ud af:  2", f.Text)
            Assert.Equal("lyd120ord/ups.wav", Felt(f, "Lydklip"))
        End Using
    End Sub

    <Fact>
    Sub MedalsFollowTheRightAnswers()
        Using f = Start(DialogResult.No)
            Dim medaljer = {"PictureBox1", "PictureBox2", "PictureBox3"}.Select(Function(navn) CType(f.Controls(navn), PictureBox)).ToArray()
            ' 7 becomes 8 after this right answer, and 49 becomes 50 below, giving two different
            ' medal sets.
            SætFelt(f, "DenErGo", 7)
            Afspil(f)
            Knap(f, True).PerformClick()
            Assert.Equal({"bronce2.jpg", "no_medal.jpg", "no_medal.jpg"}.Select(Function(fil) Farve(Image.FromFile(fil))), medaljer.Select(Function(m) Farve(m.Image)))

            SætFelt(f, "DenErGo", 49)
            Afspil(f)
            Knap(f, True).PerformClick()
            Assert.Equal({"gold2.jpg", "silver2.jpg", "silver2.jpg"}.Select(Function(fil) Farve(Image.FromFile(fil))), medaljer.Select(Function(m) Farve(m.Image)))
            ' Zero puts the round below the more-than-ten-answers limit at which closing saves it.
            SætFelt(f, "DenErGo", 0)
        End Using
    End Sub

    <Fact>
    Sub The71stAnswerAnsweredNoSavesTheRoundAndRestartsTheScore()
        Using f = Start(DialogResult.No)
            File.Delete("result.txt")
            ' 60 right plus 10 wrong makes 70 answers, so a right 71st answer gives "61 ud af:
            ' 71".
            SætFelt(f, "DenErGo", 60)
            SætFelt(f, "OmIgen", 10)
            Afspil(f)
            ' The "120 ord" dialog blocks the click, so its timed No answer must be armed first.
            Svar("120 ord", DialogResult.No)
            Knap(f, True).PerformClick()
            Dim linjer = File.ReadAllLines("result.txt")
            Assert.Single(linjer)
            Assert.StartsWith("61 ud af: 71 rigtige på ", linjer(0))
            Assert.EndsWith(" sekunder " & DateString, linjer(0))
            Assert.Equal(0, Felt(f, "DenErGo"))
            Assert.Equal(0, Felt(f, "OmIgen"))
            Assert.Equal("120-Ord ·  0 rigtige ud af:  0", f.Text)
        End Using
    End Sub

    <Fact>
    Sub ClosingSavesTheRoundOnlyAfterMoreThanTenAnswers()
        ' A full path is used because Start has not yet set the working directory.
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "result.txt"))
        ' The first round has 5 + 5 = 10 answers and is not saved. The second has 6 + 5 = 11 and
        ' is saved.
        For Each rigtige In {5, 6}
            Dim f = Start(DialogResult.No)
            SætFelt(f, "DenErGo", rigtige)
            SætFelt(f, "OmIgen", 5)
            f.Close()
        Next
        Dim linjer = File.ReadAllLines("result.txt")
        Assert.Single(linjer)
        Assert.StartsWith("6 ud af: 11 rigtige på ", linjer(0))
    End Sub

    <Fact>
    Sub ResizeSpreadsTheControlsOverTheSpareRoom()
        Using f = Start(DialogResult.No)
            f.Size = New Size(885, 800)
            Assert.Equal(New Size(885, 800), f.Size)
            Dim steder = {"PictureBox1", "PictureBox2", "PictureBox3", "PictureBox4", "Button1", "Button2", "Button3"}.Select(Function(navn) f.Controls(navn).Location)
            ' Each row is spaced 239 pixels apart (158, 397, 636).
            Assert.Equal({New Point(158, 162), New Point(397, 162), New Point(636, 162), New Point(385, 340), New Point(142, 502), New Point(381, 502), New Point(620, 502)}, steder)
        End Using
    End Sub
End Class
