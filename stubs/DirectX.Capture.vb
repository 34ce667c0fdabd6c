' Stand-in for the DirectX.Capture camera library, which no registry serves: only the members that
' the program calls. It lists one video device and one audio device. Each captured frame is the next
' image file, in name order, of the folder named by the environment variable CAMERA_FRAMES, starting
' again from the first after the last; with no such folder each frame is blank, 320x240.
Namespace Global.DirectX.Capture

    Public Class Filter
        Public ReadOnly Name As String

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Filters
        Public ReadOnly VideoInputDevices As New List(Of Filter) From {New Filter("Caméra (CAMERA_FRAMES)")}
        Public ReadOnly AudioInputDevices As New List(Of Filter) From {New Filter("Microphone")}
        Public ReadOnly VideoCompressors As New List(Of Filter)
    End Class

    Public Class Capture
        Public PreviewWindow As Control
        Public VideoCompressor As Filter
        Public FrameSize As Size
        Public FrameRate As Double
        Public Event FrameCaptureComplete(ByVal Frame As PictureBox)

        Private ReadOnly frames As String() = {}
        Private nextFrame As Integer

        Public Sub New(ByVal videoDevice As Filter, ByVal audioDevice As Filter)
            Dim folder As String = Environment.GetEnvironmentVariable("CAMERA_FRAMES")
            If folder <> "" AndAlso IO.Directory.Exists(folder) Then
                frames = IO.Directory.GetFiles(folder)
                Array.Sort(frames, StringComparer.Ordinal)
            End If
        End Sub

        Public Sub RenderPreview()
        End Sub

        Public Sub CaptureFrame()
            Dim frame As New PictureBox
            If frames.Length = 0 Then
                frame.Image = New Bitmap(320, 240)
            Else
                Using file As Image = Image.FromFile(frames(nextFrame))
                    frame.Image = New Bitmap(file)
                End Using
                nextFrame = (nextFrame + 1) Mod frames.Length
            End If
            RaiseEvent FrameCaptureComplete(frame)
        End Sub
    End Class

End Namespace
