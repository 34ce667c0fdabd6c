' The rules that the jobs rest on, through the program's own code.
Public Class RuleTests
    Inherits ProgramTest

    ''' <summary>
    ''' Sets the colour that recherchePT looks for directly, without the picking form.
    ''' </summary>
    Private Shared Sub Aim(colour As Color)
        Forms.Form1.DestR = colour.R
        Forms.Form1.DestG = colour.G
        Forms.Form1.DestB = colour.B
    End Sub

    ''' <summary>
    ''' Counts the frames saved so far, so each Centre call writes the next Images file: 0, then 1,
    ''' then 2, and so on.
    ''' </summary>
    Private searched As Integer

    ' Saves the next frame, 40x40, lets recherchePT search it and gives the centre found, or
    ' nothing when no point was recorded.
    Private Function Centre(pixel As Func(Of Integer, Integer, Color)) As String
        ' A found point raises IndexListePoint, so the entry at the old count n is the new centre.
        Dim n = Forms.Form1.IndexListePoint
        SaveFrame(FramePath(searched), 40, 40, pixel)
        searched += 1
        Forms.Form1.recherchePT()
        Return If(Forms.Form1.IndexListePoint > n, Forms.Form1.ListePointX(n) & "," & Forms.Form1.ListePointY(n), Nothing)
    End Function

    ''' <summary>
    ''' A disc of radius 6 around (20, 20) on black, so any centre found is 20,20.
    ''' </summary>
    Private Shared Function Patch(colour As Color) As Func(Of Integer, Integer, Color)
        Return Function(x, y) If(Disc(x, y, 20, 20), colour, Color.Black)
    End Function

    <Fact>
    Public Sub CandidatKeepsEachChannelInItsToleranceAndTheShiftsAlike()
        Aim(Color.FromArgb(200, 100, 50))
        ' Each channel may move up to 40 from the aim, and all three must move alike. So +25 on
        ' every channel passes, +25 on red alone fails, +40 passes and +41 fails, and the same
        ' holds at −40 and −41.
        Assert.Equal("20,20", Centre(Patch(Color.FromArgb(225, 125, 75))))
        Assert.Null(Centre(Patch(Color.FromArgb(225, 100, 50))))
        Assert.Equal("20,20", Centre(Patch(Color.FromArgb(240, 140, 90))))
        Assert.Null(Centre(Patch(Color.FromArgb(241, 141, 91))))
        Assert.Equal("20,20", Centre(Patch(Color.FromArgb(160, 60, 10))))
        Assert.Null(Centre(Patch(Color.FromArgb(159, 59, 9))))
        ' With TextBox2 at 10 the same +25 patch fails, so the tolerance is read from TextBox2 at
        ' each search.
        Forms.Form1.TextBox2.Text = "10"
        Assert.Null(Centre(Patch(Color.FromArgb(225, 125, 75))))
    End Sub

    <Fact>
    Public Sub SearchDropsIsolatedMatches()
        Aim(Target)
        ' Four single target pixels, 4 px apart, at the corners of (32, 32) to (36, 36).
        Dim strays As Func(Of Integer, Integer, Boolean) = Function(x, y) (x = 32 Or x = 36) And (y = 32 Or y = 36)
        ' With the disc present, the strays do not move the centre off (20, 20); on their own they
        ' record no point at all.
        Assert.Equal("20,20", Centre(Function(x, y) If(Disc(x, y, 20, 20) Or strays(x, y), Target, Ground)))
        Assert.Null(Centre(Function(x, y) If(strays(x, y), Target, Ground)))
    End Sub

    ' The point moves by x = 10 + 2k² px over frames k = 0 to 6, an acceleration of 1600 px/s².
    <Fact>
    Public Sub CsvRowsCarryWhatTheirNeighboursAllow()
        Aim(Target)
        ' One metre per pixel, so the CSV shows pixel values.
        Forms.Form1.rapech = 1
        For k = 0 To 6
            Dim cx = 10 + 2 * k * k
            SaveFrame(FramePath(k), 100, 30, Function(x, y) If(Disc(x, y, cx, 14), Target, Ground))
            ' Frame k puts the point at x = 10, 12, 18, 28, 42, 60 and 82.
            Forms.Form1.recherchePT()
        Next
        Forms.Form1.finsuivi()
        Dim rows = ReadCsv()
        ' The first and last rows carry only time and position, the second and second-last add
        ' velocity, and the three middle rows add acceleration, because each derivative needs a
        ' neighbour on both sides.
        Assert.Equal({3, 5, 7, 7, 7, 5, 3}, rows.Skip(1).Select(Function(row) row.Length))
        AssertRow({0, 10, 14}, rows(1))
        ' Rows step 0.05 s. At k = 1 the velocity is (18 − 10) / 0.1 = 80, and at k = 2 it is (28
        ' − 12) / 0.1 = 160. The acceleration at k = 2 is (240 − 80) / 0.1 = 1600, taken from the
        ' velocities at k = 1 and k = 3.
        AssertRow({0.05, 12, 14, 80, 0}, rows(2))
        AssertRow({0.1, 18, 14, 160, 0, 1600, 0}, rows(3))
    End Sub

    <Fact>
    Public Sub ClipCountBridgesUpToFourMissingFrames()
        For Each n In {0, 1, 2, 7}
            SaveFrame(FramePath(n), 8, 6, Function(x, y) Ground)
        Next
        Forms.Form1.Show()
        Forms.Form1.Button1.PerformClick()
        ' Frames 3 to 6 are missing, four in a row, and the count still reaches 7.
        Assert.Equal(7, Forms.Form2.TrackBar1.Maximum)
        ' Now five frames, 3 to 7, are missing, so the count stops at 2.
        IO.File.Move(FramePath(7), FramePath(8))
        ' Clearing the default instance gives a new Form1 for the second scan.
        Forms.Form1 = Nothing
        Forms.Form1.Show()
        Forms.Form1.Button1.PerformClick()
        Assert.Equal(2, Forms.Form2.TrackBar1.Maximum)
    End Sub

    <Fact>
    Public Sub ScaleReadsACommaOrAPointAndResetsOtherText()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Under fr-FR the comma is the decimal separator, yet "2,5" and "2.5" must both read as
        ' 2.5 m, giving 2.5 / 50 = 0.05 m/px.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Try
            Forms.Form1.ech1x = 0
            Forms.Form1.ech1y = 0
            Forms.Form1.ech2x = 30
            Forms.Form1.ech2y = 40
            For Each metres In {"2,5", "2.5"}
                Forms.Form3.TextBox1.Text = metres
                Forms.Form3.VerifRplctPoint(metres)
                Assert.Equal(0.05, Forms.Form1.rapech, 9)
            Next
            ' Text that is not a number shows one message box and resets the box to "1", which
            ' gives 1 / 50 = 0.02.
            Forms.Form3.TextBox1.Text = "2,5 m"
            Forms.Form3.VerifRplctPoint("2,5 m")
            Assert.Single(Boxes)
            Assert.Equal("1", Forms.Form3.TextBox1.Text)
            Assert.Equal(0.02, Forms.Form1.rapech, 9)
            Forms.Form3.TextBox1.Text = "abc"
            Forms.Form3.VerifRplctPoint("abc")
            Assert.Equal(2, Boxes.Count)
            Assert.Equal("1", Forms.Form3.TextBox1.Text)
            Assert.Equal(0.02, Forms.Form1.rapech, 9)
            Forms.Form3.TextBox1.Text = ""
            ' Empty text gives a ratio of 0.
            Forms.Form3.VerifRplctPoint("")
            Assert.Equal(0, Forms.Form1.rapech)
        Finally
            ' The culture is restored so that later tests on this thread parse as before.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class
