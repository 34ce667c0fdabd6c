' One test a job, each run from the program's start through its own forms.
Public Class JobTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartListsTheCamera()
        Forms.Form1.Show()
        Assert.Equal("Suivi de cible", Forms.Form1.Text)
        Assert.Equal("Caméra (CAMERA_FRAMES)", Forms.Form1.ComboBox3.Text)
    End Sub

    <Fact>
    Public Sub OpenWebcamShowsTheFirstFrame()
        ' Frame 0 is filled with Target and opening shows camera frame 0, so the centre pixel (40,
        ' 30) of the 80x60 frame must be Target and not Ground.
        DrawCamera(2, Function(k, x, y) If(k = 0, Target, Ground))
        OpenWebcam()
        Assert.Equal(Target.ToArgb(), CType(Forms.Form1.PictureBox1.Image, Bitmap).GetPixel(40, 30).ToArgb())
        Assert.True(Forms.Form1.Button5.Enabled)
    End Sub

    <Fact>
    Public Sub RateSetsTheRecordingInterval()
        Forms.Form1.Show()
        Forms.Form1.TrackBar1.Value = 25
        ' Setting Value alone raises no Scroll event, so OnScroll is raised by hand; 25 Hz then
        ' gives an interval of 1000 / 25 = 40 ms.
        Raise(Forms.Form1.TrackBar1, "OnScroll", EventArgs.Empty)
        Assert.Equal(40, Forms.Form1.Timer3.Interval)
        Assert.Equal("Fréquence : 25 Hz", Forms.Form1.Label1.Text)
    End Sub

    <Fact>
    Public Sub RecordSavesTheDeliveredFramesWhileTheRedDotShows()
        ' Frame k has red 40k, and opening uses camera frames 0 and 1, so the three ticks save
        ' camera frames 2 to 4 (red 80, 120 and 160) as Images\0 to 2.bmp.
        DrawCamera(5, Function(k, x, y) Color.FromArgb(40 * k, 0, 0))
        OpenWebcam()
        Forms.Form1.Button5.PerformClick()
        Assert.True(Forms.Form1.OvalShape1.Visible)
        For j = 1 To 3
            ' OnTick is raised directly because the test holds the message loop, so the timer
            ' would not fire by itself.
            Tick(Forms.Form1.Timer3)
        Next
        Forms.Form1.Button5.PerformClick()
        Assert.False(Forms.Form1.OvalShape1.Visible)
        For j = 0 To 2
            Using saved As New Bitmap(FramePath(j))
                Assert.Equal(Color.FromArgb(40 * (j + 2), 0, 0).ToArgb(), saved.GetPixel(40, 30).ToArgb())
            End Using
        Next
        ' Only three ticks came, so no fourth frame may have been written.
        Assert.False(IO.File.Exists(FramePath(3)))
    End Sub

    <Fact>
    Public Sub ClipStartWalksTheSavedFrames()
        DrawCamera(6, Function(k, x, y) Color.FromArgb(40 * k, 0, 0))
        ' Images\0 to 3.bmp get camera frames 2 to 5, with red 80, 120, 160 and 200.
        Record(4)
        Forms.Form1.Button1.PerformClick()
        Assert.Equal(4, Forms.Form2.TrackBar1.Maximum)
        Forms.Form2.TrackBar1.Value = 1
        Forms.Form2.rechercheimage()
        ' Slider value 1 shows Images\1.bmp, which is camera frame 3 with red 120.
        Assert.Equal(Color.FromArgb(120, 0, 0).ToArgb(), CType(Forms.Form1.PictureBox1.Image, Bitmap).GetPixel(40, 30).ToArgb())
        Forms.Form2.TrackBar1.Value = 4
        Forms.Form2.rechercheimage()
        ' Value 4 has no saved frame, so rechercheimage pulls the slider back to 3 and shows
        ' Images\3.bmp, with red 200.
        Assert.Equal(3, Forms.Form2.TrackBar1.Value)
        Assert.Equal(Color.FromArgb(200, 0, 0).ToArgb(), CType(Forms.Form1.PictureBox1.Image, Bitmap).GetPixel(40, 30).ToArgb())
        Forms.Form2.Button1.PerformClick()
        Assert.False(Forms.Form2.Visible)
        Assert.False(Forms.Form1.Button2.Enabled)
        ' Closing the clip dialog must leave none of the four frames open, or a new recording
        ' could not replace them.
        Assert.True(Enumerable.Range(0, 4).All(AddressOf Released))
    End Sub

    <Fact>
    Public Sub ScaleGivesMetresPerPixel()
        DrawCamera(3, Function(k, x, y) Ground)
        Record(2)
        SetClip(0)
        ' The 50 px segment is given as 2 m, so each pixel is 2 / 50 = 0.04 m.
        SetScale("2")
        Assert.Equal(0.04, Forms.Form1.rapech, 9)
        Assert.True(Forms.Form1.Button4.Enabled)
    End Sub

    <Fact>
    Public Sub ColourUnderTheMouseBecomesTheTarget()
        DrawCamera(3, Function(k, x, y) If(Disc(x, y, 20, 20), Target, Ground))
        Record(2)
        SetClip(0)
        SetScale("1")
        ' The disc sits at (20, 20) in every frame, so the sampled colour is exactly Target, and
        ' both SelecPoint and Form1 must hold it.
        PickColour(20, 20)
        Assert.Equal({Target.R, Target.G, Target.B}, {Forms.SelecPoint.r, Forms.SelecPoint.g, Forms.SelecPoint.b})
        Assert.Equal({Target.R, Target.G, Target.B}, {Forms.Form1.DestR, Forms.Form1.DestG, Forms.Form1.DestB})
        Assert.True(Forms.Form1.Button3.Enabled And Forms.Form1.Button8.Enabled)
    End Sub

    ' Images\j.bmp holds the target at (20 + 4j, 20), recorded at 25 Hz.
    <Fact>
    Public Sub TrackPoint1WritesTheCsv()
        DrawCamera(8, Function(k, x, y) If(Disc(x, y, 12 + 4 * k, 20), Target, Ground))
        Forms.Form1.Show()
        Forms.Form1.TrackBar1.Value = 25
        Raise(Forms.Form1.TrackBar1, "OnScroll", EventArgs.Empty)
        ' Scale "2" again gives 0.04 m/px, and (20, 20) is where Images\0.bmp, the clip start,
        ' holds the target.
        TrackPoint1(0, "2", 20, 20)
        Assert.StartsWith("Px : 40" & vbCrLf & "Py : 20", Forms.Form1.Label15.Text)
        Assert.Contains("Suivi terminé", Boxes)
        Dim rows = ReadCsv()
        ' There is a header and then one row for each of the six frames Images\0 to 5.
        Assert.Equal(7, rows.Length)
        ' The first row has no earlier neighbour, so it carries only the time, x = 20 × 0.04 and
        ' y. The second row adds a velocity from its two neighbours: x goes from 20 to 28 px over
        ' 2 × 0.04 s, so 8 × 0.04 / 0.08 = 4 m/s.
        AssertRow({0, 20 * 0.04, 20 * 0.04}, rows(1))
        AssertRow({0.04, 24 * 0.04, 20 * 0.04, 8 * 0.04 / 0.08, 0}, rows(2))
        Assert.True(Enumerable.Range(0, 6).All(AddressOf Released))
    End Sub

    ' Images\j.bmp holds the target at (20 + 4j, 14) and a green point at (16, 30 + 2j). Point 1's
    ' run ends on Images\5.bmp, where the green point is picked.
    <Fact>
    Public Sub TrackPoint2KeepsItsOwnResults()
        Dim green = Color.FromArgb(30, 200, 30)
        DrawCamera(8, Function(k, x, y) If(Disc(x, y, 12 + 4 * k, 14), Target, If(Disc(x, y, 16, 26 + 2 * k), green, Ground)))
        TrackPoint1(0, "1", 20, 14)
        ' Point 1's results are copied before point 2 is tracked, so the comparison below shows
        ' that the second run leaves the memo…1 arrays untouched.
        Dim point1 = {Forms.Form1.memoX1.Clone(), Forms.Form1.memoY1.Clone(), Forms.Form1.memoVX1.Clone(), Forms.Form1.memoVY1.Clone()}
        PickColour(16, 40)
        Track(Forms.Form1.Button8)
        For i = 2 To 4
            Assert.Equal({"8", CStr(15 + i), "0", "4"}, {Forms.Form1.memoX2(i), Forms.Form1.memoY2(i), Forms.Form1.memoVX2(i), Forms.Form1.memoVY2(i)})
        Next
        Assert.Equal(point1, {Forms.Form1.memoX1, Forms.Form1.memoY1, Forms.Form1.memoVX1, Forms.Form1.memoVY1})
        ' The copy holds real data, x 16 in its fourth entry, so the equality above cannot pass on
        ' empty arrays.
        Assert.Equal("16", point1(0)(3))
    End Sub

    ' From the clip start at frame 1, slider value 2 shows Images\3.bmp, whose point 1 (32, 14) is
    ' drawn at half size from (10, 10) with a velocity of 8 px: the vector runs from (26, 17) to
    ' (34, 17).
    <Fact>
    Public Sub ResultsDrawTheFrameAndTheVelocity()
        DrawCamera(8, Function(k, x, y) If(Disc(x, y, 12 + 4 * k, 14), Target, Ground))
        ' With clip start 1, the point (24, 14) is where Images\1.bmp holds the target, at 20 + 4
        ' × 1.
        TrackPoint1(1, "1", 24, 14)
        Forms.Form1.Button9.PerformClick()
        Assert.Equal(5, Forms.Form5.TrackBar1.Maximum)
        Forms.Form5.TrackBar1.Value = 2
        Forms.Form5.draw()
        ' Painting happens through the message loop, so the loop is pumped before the screen is
        ' read.
        Pump(300)
        Using screen As New Bitmap(60, 40)
            Using g = Graphics.FromImage(screen)
                g.CopyFromScreen(Forms.Form5.PointToScreen(Point.Empty), Point.Empty, screen.Size)
            End Using
            ' The half-size frame covers (10, 10) to (50, 40). So (14, 36) is inside it on the
            ' ground, (55, 20) is past its right edge and shows white, and (31, 17) lies on the
            ' velocity vector.
            Assert.Equal(Ground.ToArgb(), screen.GetPixel(14, 36).ToArgb())
            Assert.Equal(Color.White.ToArgb(), screen.GetPixel(55, 20).ToArgb())
            Assert.Equal(Color.BlueViolet.ToArgb(), screen.GetPixel(31, 17).ToArgb())
        End Using
    End Sub
End Class
