' Drives the program's own forms (the default instances of My.Forms) on frames that the tests draw.
' Each test starts from new forms and an empty Images folder.
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Shared ReadOnly AppDir As String = WindowsApplication1.My.MyProject.Application.Info.DirectoryPath
    Protected Shared ReadOnly FramesDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "suivi-de-cible-frames")
    Protected Shared ReadOnly Ground As Color = Color.FromArgb(20, 40, 160)
    Protected Shared ReadOnly Target As Color = Color.FromArgb(230, 30, 30)
    ' Captions of the message boxes that the program showed, which the tests close.
    Protected ReadOnly Boxes As New List(Of String)
    Private WithEvents closer As New Timer With {.Interval = 100}

    Protected Sub New()
        Forms.Form1 = Nothing
        Forms.Form2 = Nothing
        Forms.Form3 = Nothing
        Forms.Form4 = Nothing
        Forms.Form5 = Nothing
        Forms.SelecPoint = Nothing
        For n = 0 To 40
            IO.File.Delete(FramePath(n))
        Next
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
    End Sub

    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each box As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If box.Modal Then
                Boxes.Add(box.Text)
                box.Close()
            End If
        Next
    End Sub

    ' The name under which the program saves and reads frame n.
    Protected Shared Function FramePath(n As Integer) As String
        Return AppDir & "\Images\" & n & ".bmp"
    End Function

    ' True when nothing holds frame n open, so that a new recording can replace it.
    Protected Shared Function Released(n As Integer) As Boolean
        Try
            IO.File.Open(FramePath(n), IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None).Close()
            Return True
        Catch ex As IO.IOException
            Return False
        End Try
    End Function

    ' Raises an event as the control itself does, through its protected On... method.
    Protected Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Protected Shared Sub Tick(timer As Timer)
        Raise(timer, "OnTick", EventArgs.Empty)
    End Sub

    Protected Shared Sub Pump(milliseconds As Integer)
        Dim until = Now.AddMilliseconds(milliseconds)
        While Now < until
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' True within 6 px of (cx, cy).
    Protected Shared Function Disc(x As Integer, y As Integer, cx As Integer, cy As Integer) As Boolean
        Return (x - cx) ^ 2 + (y - cy) ^ 2 <= 36
    End Function

    Protected Shared Sub SaveFrame(path As String, width As Integer, height As Integer, pixel As Func(Of Integer, Integer, Color))
        Using frame As New Bitmap(width, height)
            For x = 0 To width - 1
                For y = 0 To height - 1
                    frame.SetPixel(x, y, pixel(x, y))
                Next
            Next
            frame.Save(path, Imaging.ImageFormat.Bmp)
        End Using
    End Sub

    ' The camera's frames, 80x60: pixel(k, x, y) is the colour of (x, y) in frame k.
    Protected Shared Sub DrawCamera(count As Integer, pixel As Func(Of Integer, Integer, Integer, Color))
        If IO.Directory.Exists(FramesDir) Then IO.Directory.Delete(FramesDir, True)
        IO.Directory.CreateDirectory(FramesDir)
        Environment.SetEnvironmentVariable("CAMERA_FRAMES", FramesDir)
        For k = 0 To count - 1
            Dim frame = k
            SaveFrame(IO.Path.Combine(FramesDir, "f" & k.ToString("00") & ".bmp"), 80, 60, Function(x, y) pixel(frame, x, y))
        Next
    End Sub

    Protected Shared Sub OpenWebcam()
        Forms.Form1.Show()
        Forms.Form1.Button2.PerformClick()
    End Sub

    ' Opening shows camera frame 0 and Capture frame 1, so Images\j.bmp is camera frame j + 2.
    Protected Shared Sub Record(frames As Integer)
        OpenWebcam()
        Forms.Form1.Button5.PerformClick()
        For j = 1 To frames
            Tick(Forms.Form1.Timer3)
        Next
        Forms.Form1.Button5.PerformClick()
    End Sub

    Protected Shared Sub SetClip(start As Integer)
        Forms.Form1.Button1.PerformClick()
        Forms.Form2.TrackBar1.Value = start
        Forms.Form2.rechercheimage()
        Forms.Form2.Button1.PerformClick()
    End Sub

    ' The segment's ends at (0,0) and (30,40) are 50 px apart.
    Protected Shared Sub SetScale(metres As String)
        Forms.Form1.Button7.PerformClick()
        Forms.Form1.ech1x = 0
        Forms.Form1.ech1y = 0
        Forms.Form1.ech2x = 30
        Forms.Form1.ech2y = 40
        Forms.Form3.TextBox1.Text = metres
        Forms.Form3.Button1.PerformClick()
    End Sub

    ' Puts the mouse on (x, y) of the shown 80x60 frame, lets SelecPoint sample it and clicks there.
    Protected Shared Sub PickColour(x As Integer, y As Integer)
        Dim picture = Forms.Form1.PictureBox1
        Forms.Form1.Button4.PerformClick()
        Dim scale = picture.ClientSize.Width / 80
        Cursor.Position = picture.PointToScreen(New Point(CInt(x * scale), CInt(y * scale)))
        Pump(300)
        Tick(Forms.SelecPoint.Timer1)
        Raise(picture, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, CInt(x * scale), CInt(y * scale), 0))
    End Sub

    ' Starts tracking with the button and lets Timer1 tick until finsuivi has written the CSV.
    Protected Shared Sub Track(button As Button)
        button.PerformClick()
        While button.Text = "Fin suivi"
            Tick(Forms.Form1.Timer1)
        End While
    End Sub

    ' Records 6 frames, sets the clip start, the scale and the target at (x, y), and tracks point 1.
    Protected Shared Sub TrackPoint1(clipStart As Integer, metres As String, x As Integer, y As Integer)
        Record(6)
        SetClip(clipStart)
        SetScale(metres)
        PickColour(x, y)
        Track(Forms.Form1.Button3)
    End Sub

    ' The newest CSV that finsuivi wrote, as rows of fields.
    Protected Shared Function ReadCsv() As String()()
        Dim name = AppDir & "\"
        Dim newest = IO.Directory.GetFiles(IO.Path.GetDirectoryName(AppDir)).Where(Function(f) f.StartsWith(name) And f.EndsWith(".csv")).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()
        Return IO.File.ReadAllLines(newest).Select(Function(line) line.Split(";"c)).ToArray()
    End Function

    Protected Shared Sub AssertRow(expected As Double(), row As String())
        Assert.Equal(expected.Length, row.Length)
        For n = 0 To row.Length - 1
            Assert.Equal(expected(n), CDbl(row(n)), 6)
        Next
    End Sub
End Class
