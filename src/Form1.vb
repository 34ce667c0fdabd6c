' Records webcam frames as numbered bitmaps in an Images folder next to the program, then replays
' them to follow one coloured target and write its path, velocity and acceleration to a CSV file.
' Button2 opens the devices and Timer2 keeps PictureBox1 refreshed through NewCaptureReady.
' Button5 then starts Timer3, which saves PictureBox1's image on each tick. Button1 sets the frame
' range on Form2, and Button4 plus a click on PictureBox1 set the target colour. Button3 or
' Button8 starts Timer1, which calls recherchePT once per tick to locate the target in frame
' numimg and append it to ListePointX, ListePointY and ListePointTPS. finsuivi turns those lists
' into the CSV file, either when the last frame has been passed or when the user stops tracking.
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.PowerPacks
Public Class Form1
    ''' <summary>
    ''' Set on the first Button2 click, so later clicks do not open the devices again.
    ''' </summary>
    Private Camouverte As Boolean
    ''' <summary>
    ''' Scale applied to every pixel coordinate and difference written by finsuivi, turning pixels
    ''' into the metres named in the CSV header.
    ''' </summary>
    Public rapech As Double
    ''' <summary>
    ''' Number of the next frame file recherchePT reads; it starts at Form2.TrackBar1.Value, and
    ''' tracking ends once it passes that bar's Maximum.
    ''' </summary>
    Private numimg As Integer
    ''' <summary>
    ''' Makes Button5 alternate between starting and stopping the recording.
    ''' </summary>
    Private captureencours As Boolean
    ''' <summary>
    ''' Number given to the next file Timer3 saves; Button1 reuses it as the last frame index.
    ''' </summary>
    Private nbimages As Integer
    Private TempBitmap As Bitmap
    ''' <summary>
    ''' Count of consecutive missing files seen by testimg.
    ''' </summary>
    Private testimgeexist As Integer

    Dim ArrPlan(1000, 1000) As Boolean 'contient les coordonnées du plan calculé
    Dim t As Integer
    Dim ValPort As String
    Dim tache As Threading.Thread 'Déclaration du thread
    Dim ligne As String
    Dim nb_lignes As Integer = 0
    Dim comPort As Integer
    Dim IOport As Boolean
    Dim ecrire As Boolean
    Private erreurX(10000) As String

    Private consignex As Integer
    Private dt(10000) As String
    Private top2 As Integer
    Private nbcoord As Integer
    Dim desktopDc As IntPtr

    Public ech1x As Integer
    Public ech1y As Integer
    Public ech2x As Integer
    Public ech2y As Integer

    Public choixechelle As Boolean
    Dim dx As Integer 'variable pour rechercher un nouveau point
    Dim dy As Integer
    ''' <summary>
    ''' Timer1_Tick only searches for the target while this is True.
    ''' </summary>
    Dim suivi As Boolean 'si suivi est en cours
    Dim voie As Boolean
    Dim ddx As Integer
    Dim ddy As Integer

    Private NombreDeCapture As Int16       'Nombre de capture d'image effectuée ( réinitialisée à chaque boucle )
    Private TimeElapsCapture As Integer   'Temps entre deux captures

    Public choisirpoint As Boolean

    ''' <summary>
    ''' Target colour read from SelecPoint; recherchePT copies it into PT1 before each frame.
    ''' </summary>
    Public DestR As Integer
    Public DestG As Integer
    Public DestB As Integer

    ''' <summary>
    ''' Centroid of the target in the last frame where it was found, in pixels.
    ''' </summary>
    Public DestX As Integer
    Public DestY As Integer

    ''' <summary>
    ''' Used by finsuivi to open the finished CSV with the program associated with it.
    ''' </summary>
    Private Declare Function shellexecute% Lib "shell32.dll" Alias "ShellExecuteA" _
              (ByVal hwnd%, ByVal lpOperation$, ByVal lpFile$, ByVal lpParameter$, _
              ByVal lpDirectory$, ByVal nShowCmd%)

    Public centreX, centreY As Integer
    Public Choixctre As Boolean
    ''' <summary>
    ''' Guards Timer1_Tick against re-entry: recherchePT calls Application.DoEvents, which can
    ''' deliver another Tick before the current search has finished.
    ''' </summary>
    Private calcencours As Boolean
    Private Declare Function GetPixel Lib "gdi32" (ByVal hdc As IntPtr, ByVal X As Integer, _
    ByVal Y As Integer) As Integer
    Private Declare Function GetDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Function SetPixel Lib "gdi32" (ByVal hdc As Long, ByVal X As Long, _
    ByVal Y As Long, ByVal crColor As Long) As Long
    Private ListePointEnCoursx(10000) As String
    Private ListePointEnCoursy(10000) As String
    ''' <summary>
    ''' True while recherchePT is running; it is cleared at the label suiv on every way out of that
    ''' method.
    ''' </summary>
    Private RechCapt As Boolean
    Private NbTick As Long

    Public ListePointX(100000) As String 'tableau contenant les coordonnées x k, y k du point de la cible à chaque instant k
    Public ListePointY(100000) As String
    ''' <summary>
    ''' Filled by finsuivi with half the pixel position and the raw centred difference, kept apart
    ''' for point 1 and point 2 according to numsuivi.
    ''' </summary>
    Public memoX1(100000) As String
    Public memoY1(100000) As String
    Public memoVX1(100000) As String
    Public memoVY1(100000) As String
    Public memoX2(100000) As String
    Public memoY2(100000) As String
    Public memoVX2(100000) As String
    Public memoVY2(100000) As String
    ''' <summary>
    ''' Time in seconds of each recorded point, at the same index as ListePointX and ListePointY.
    ''' </summary>
    Private ListePointTPS(100000) As String
    Public IndexListePoint As Long '=0 a mettre sous chaque lancement (de suivi par ex.)
    ''' <summary>
    ''' Centres of all grid cells accepted in the current frame; the index is reset to 0 for every
    ''' frame.
    ''' </summary>
    Public ListePointXtp(1000000) As String
    Public ListePointYtp(1000000) As String
    Public IndexListePointtp As Long '=0 a mettre sous chaque lancement (de suivi par ex.)
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If tache IsNot Nothing Then tache.Abort()
    End Sub
    Public Sub init()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ech1x = 40
        ech1y = 200
        ech2x = 200
        ech2y = 200
        ' A null window handle gives the device context of the whole screen.
        desktopDc = GetDC(IntPtr.Zero)
        init()

        Dim i As Int16 ' Suivi de compteur
        Dim capture As DirectX.Capture.Filter

        'Suivi ensemble de catégorie appelé Périphérique de capture vidéo

        ComboBox3.Items.Clear()
        ' L'un des éléments de la Collection de Périphérique vidéo sur le système
        For i = 0 To Dispositivos.VideoInputDevices.Count - 1
            ' Créer un périphérique de capture local pour remplir les informations 
            capture = Dispositivos.VideoInputDevices(i)
            ' Ajouter le périphérique de capture à la combobox
            ComboBox3.Items.Add(capture.Name)
        Next
        ' After the loop i equals the device count, so i > 0 means at least one device was listed
        ' and the first one can be selected.
        If i > 0 Then
            ComboBox3.SelectedIndex = 0
        End If

        ComboBox2.Items.Clear()
        ' L'un des éléments de la Collection de Périphérique d'enregistrement sur le système
        For i = 0 To Dispositivos.AudioInputDevices.Count - 1
            ' Créer un périphérique de capture local pour remplir les informations 
            capture = Dispositivos.AudioInputDevices(i)
            ' Ajouter le périphérique de capture à la combobox
            ComboBox2.Items.Add(capture.Name)
        Next
        If i > 0 Then
            ComboBox2.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Processes at most one frame per tick. A tick that arrives while a search is still running
    ''' does nothing, because calcencours is still True.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        NbTick += 1
        If calcencours = False Then
            calcencours = True

            If suivi = True Then

                If RechCapt = False Then
                    recherchePT()
                    voie = True
                    ecrire = True
                Else
                    voie = False

                    Try


                    Catch ex As Exception

                    End Try

                    ecrire = True
                End If

            End If
            calcencours = False
        End If

    End Sub


    ''' <summary>
    ''' Each channel must lie within its tolerance of PT1. The offsets are then turned into percent
    ''' of 255 and must be close to one another, so a pixel that is uniformly lighter or darker
    ''' passes but a change of hue fails. Example: with PT1 = 200,100,50, the pixel 210,110,60 gives
    ''' offsets of 4 for each channel and passes, while 220,100,50 gives 8,0,0 and passes only when
    ''' tolrapport is at least 8.
    ''' </summary>
    Function candidat(ByVal Mycolor As System.Drawing.Color, tolr As Single, tolg As Single, tolb As Single, tolrapport As Single)
        If Mycolor.R >= PT1(1) - tolr And Mycolor.R <= PT1(1) + tolr Then
            If Mycolor.G >= PT1(2) - tolg And Mycolor.G <= PT1(2) + tolg Then
                If Mycolor.B >= PT1(3) - tolb And Mycolor.B <= PT1(3) + tolb Then
                    Dim deltar As Object = CInt((Mycolor.R - PT1(1)) / 2.55)
                    Dim deltag As Object = CInt((Mycolor.G - PT1(2)) / 2.55)
                    Dim deltab As Object = CInt((Mycolor.B - PT1(3)) / 2.55)
                    If Math.Abs(deltar - deltag) <= tolrapport And Math.Abs(deltar - deltab) <= tolrapport And Math.Abs(deltag - deltab) <= tolrapport Then
                        Return True
                    Else
                        Return False

                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads frame numimg and samples it on a grid of step corr. Each grid cell is marked in
    ''' DetectImg, and the centroid of the cells whose four neighbours also match is stored as the
    ''' next point with its time.
    ''' </summary>
    Public Sub recherchePT()
        RechCapt = True
        ' Passing the last frame ends the run; finsuivi then writes the CSV.
        If numimg > Form2.TrackBar1.Maximum Then
            finsuivi()

        Else
            Dim i, j As Object

            ' A frame that cannot be opened is skipped by advancing numimg and searching the next
            ' one. GoTo then bypasses the measurement for the failed frame. The frame is copied so
            ' that its file is closed at once.
            Try
                Using maconnect As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\Images\" & numimg & ".bmp"), lue As Image = Image.FromStream(maconnect.BaseStream)
                    PictureBox1.Image = New Bitmap(lue)
                End Using
            Catch ex As Exception
                numimg += 1
                ' Each unreadable frame in a row adds one recursion level. The nested call records
                ' the next frame and resets RechCapt itself.
                recherchePT()
                GoTo suiv
            End Try

            ' numimg is advanced before the measurement, which is why the time formula below
            ' subtracts one more.
            numimg += 1
            Application.DoEvents() 'permet de ne pas planter mais le calcul est legerement ralenti donc il faut faire attention

            Dim source As Bitmap = New Bitmap(PictureBox1.Image)

            Dim SommeX, SommeY As Integer




            ' Grid step in pixels. Grid cell (i / corr, j / corr) stands for pixel (i, j); for
            ' example, corr = 4 on a 320-pixel-wide frame gives i = 0, 4, …, 316 and cell columns
            ' 0 to 79.
            Dim corr As Object = TextBox5.Text * 1
            Dim wMax As Integer = source.Width - corr
            Dim hMax As Integer = source.Height - corr

            ' Per-channel tolerances on the 0–255 scale; tolrapport is in the percent units used
            ' by candidat.
            Dim tol1 As Single = TextBox1.Text * 1
            Dim tol2 As Single = TextBox2.Text * 1
            Dim tol3 As Single = TextBox3.Text * 1
            Dim tolrapport As Integer = TextBox4.Text * 1

            ' PT1 holds R, G and B at indexes 1 to 3; index 0 is not used.
            PT1(1) = DestR
            PT1(2) = DestG
            PT1(3) = DestB

            Dim index As Integer
            IndexListePointtp = 0

            ' First pass: mark every grid cell as matching (1) or not (0).
            For i = 0 To wMax Step corr
                For j = 0 To hMax Step corr
                    Dim Mycolor As Color = source.GetPixel(i, j)
                    If candidat(Mycolor, tol1, tol2, tol3, tolrapport) = True Then
                        DetectImg((i / corr), j / corr) = 1
                    Else
                        DetectImg((i / corr), j / corr) = 0
                    End If
                    Application.DoEvents()
                Next j
            Next i
            source.Dispose()

            ' Second pass: border cells are skipped so that all four neighbours exist. A cell
            ' counts only if it and its left, right, upper and lower neighbours all match, which
            ' drops isolated pixels. The sums use pixel coordinates, not cell indexes.
            For i = corr To wMax - corr Step corr
                For j = corr To hMax - corr Step corr
                    If DetectImg((i / corr), j / corr) = 1 And DetectImg((i / corr) + 1, j / corr) = 1 And DetectImg((i / corr) - 1, j / corr) = 1 And DetectImg((i / corr), (j / corr) + 1) = 1 And DetectImg((i / corr), (j / corr) - 1) = 1 Then

                        ListePointXtp(IndexListePointtp) = i
                        ListePointYtp(IndexListePointtp) = j
                        IndexListePointtp += 1

                        SommeX += i
                        SommeY += j
                        index += 1
                    End If

                Next j
            Next i
            ' When no cell qualifies, index is 0 and the division fails: like a frame that cannot be
            ' opened, the frame is then left out and no point is recorded.
            Try
                ' The quotient is rounded when it is stored in the Integer; for example, a sum of
                ' 1203 over 4 cells gives 300.75, which is stored as 301.
                SommeX = SommeX / index
                SommeY = SommeY / index
            Catch ex As Exception
                GoTo suiv
            End Try

            DestX = SommeX
            DestY = SommeY
            ListePointX(IndexListePoint) = DestX
            ListePointY(IndexListePoint) = DestY
            ' numimg has already been advanced, so the first frame of the clip gets time 0. The
            ' step is Timer3's interval between two saved frames, set from the rate in TrackBar1;
            ' at 20 Hz frame start+3 gives 0.15 s.
            ListePointTPS(IndexListePoint) = (numimg - Form2.TrackBar1.Value - 1) * Timer3.Interval / 1000
            IndexListePoint += 1

            ' Shows the point just recorded.
            Label15.Text = "Px : " & DestX & vbCrLf & "Py : " & DestY & vbCrLf & "T : " & ListePointTPS(IndexListePoint - 1)

            Application.DoEvents()
        End If



' Reached after a normal measurement and by both skip paths, so RechCapt is always cleared.
suiv:
        RechCapt = False


    End Sub
    ''' <summary>
    ''' Starts or stops tracking of point 1. Starting resets the point list, sets numimg to the
    ''' start frame on Form2 and lets Timer1 drive recherchePT. numsuivi = 1 makes finsuivi fill the
    ''' memo…1 arrays.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If suivi = False Then
            numsuivi = 1
            PictureBox2.Visible = True
            PictureBox1.Visible = True

            Button3.Text = "Fin suivi"
            Button8.Enabled = False

            PictureBox2.Visible = False

            ddx = 1500
            ddy = 1500
            suivi = True
            ecrire = True
            NbTick = 0
            IndexListePoint = 0
            numimg = Form2.TrackBar1.Value
            Timer1.Start()

            top2 = 0
            nbcoord = 0
            Form4.Timer1.Start()
            Form4.Show()

        Else
            Form4.Hide()
            Form4.Timer1.Stop()
            ' finsuivi also stops Timer1 and writes the file.
            finsuivi()
            Button8.Enabled = True

        End If
    End Sub
    Dim numsuivi As Integer
    ''' <summary>
    ''' Stops tracking, then writes the recorded points to a CSV named after the current hour,
    ''' minute and second, shows the file name and opens it.
    ''' </summary>
    Public Sub finsuivi()
        PictureBox2.Visible = True
        PictureBox1.Visible = True

        Button3.Text = "Suivi point 1"
        Button8.Text = "Suivi point 2"

        PictureBox2.Visible = True
        suivi = False
        ecrire = False
        NbTick = 0


        Form4.Hide()

        Timer1.Stop()
        Timer2.Stop()

        Dim i As Object
        Dim NomFichier As Object
        Dim vx, vy, bx, by, ax, ay As Object
        NomFichier = My.Application.Info.DirectoryPath & "\" & My.Computer.Clock.LocalTime.Hour & "h" & My.Computer.Clock.LocalTime.Minute & "min" & My.Computer.Clock.LocalTime.Second & "s.csv"
        Try
            ' The file is opened in Append mode, so a file left by a run in the same second would
            ' otherwise keep its old rows.
            My.Computer.FileSystem.DeleteFile(NomFichier)

        Catch ex As Exception

        End Try

        FileOpen(1, NomFichier, OpenMode.Append)
        ' Fields are separated by semicolons.
        Print(1, "Temps en s;Position X en m;Position Y en m;Vitesse X en m/s;Vitesse Y en m/s;Accélération X en m/s²;Accélération Y en m/s²" & vbNewLine)


        ' The first and last rows carry position only. The second and next-to-last rows add a
        ' central velocity. Interior rows also add acceleration.
        For i = 0 To IndexListePoint - 1

            ' For i from 2 to IndexListePoint - 2 these arrays get half the pixel position and the
            ' difference between the next and previous points, not divided by time.
            If numsuivi = 1 And i > 1 And i < IndexListePoint - 1 Then
                memoX1(i) = ListePointX(i) / 2
                memoY1(i) = ListePointY(i) / 2
                memoVX1(i) = (ListePointX(i + 1) - ListePointX(i - 1))
                memoVY1(i) = (ListePointY(i + 1) - ListePointY(i - 1))

            End If
            If numsuivi = 2 And i > 1 And i < IndexListePoint - 1 Then

                memoX2(i) = ListePointX(i) / 2
                memoY2(i) = ListePointY(i) / 2

                memoVX2(i) = (ListePointX(i + 1) - ListePointX(i - 1))
                memoVY2(i) = (ListePointY(i + 1) - ListePointY(i - 1))

            End If

            If i < 1 Or i > IndexListePoint - 2 Then
                Print(1, ListePointTPS(i) & ";" & ListePointX(i) * rapech & ";" & ListePointY(i) * rapech & vbNewLine)
            ElseIf i < 2 Or i > IndexListePoint - 3 Then
                ' Central velocity: (x[i+1] − x[i−1]) · rapech / (t[i+1] − t[i−1]). Example: x =
                ' 100 and 110 at t = 0.05 and 0.15, with rapech = 0.001, gives 0.01 / 0.1 = 0.1
                ' m/s.
                Print(1, ListePointTPS(i) & ";" & ListePointX(i) * rapech & ";" & ListePointY(i) * rapech & ";" & (ListePointX(i + 1) - ListePointX(i - 1)) * rapech / (ListePointTPS(i + 1) - ListePointTPS(i - 1)) & ";" & (ListePointY(i + 1) - ListePointY(i - 1)) * rapech / (ListePointTPS(i + 1) - ListePointTPS(i - 1)) & vbNewLine)
            Else
                ' Acceleration uses one velocity over the two steps before i and one over the two
                ' steps after i, then divides their difference by t[i+1] − t[i−1]. Example at 0.05
                ' s per frame and rapech = 1, with x = 0, 1, 4, 9, 16 from i−2 to i+2: vx = 40, bx
                ' = 120, and ax = 80 / 0.1 = 800.
                vx = ((ListePointX(i) - ListePointX(i - 2)) * rapech / (ListePointTPS(i) - ListePointTPS(i - 2)))
                vy = ((ListePointY(i) - ListePointY(i - 2)) * rapech / (ListePointTPS(i) - ListePointTPS(i - 2)))
                bx = ((ListePointX(i + 2) - ListePointX(i)) * rapech / (ListePointTPS(i + 2) - ListePointTPS(i)))
                by = ((ListePointY(i + 2) - ListePointY(i)) * rapech / (ListePointTPS(i + 2) - ListePointTPS(i)))

                ax = (bx - vx) / ((ListePointTPS(i + 1) - ListePointTPS(i - 1)))
                ay = (by - vy) / ((ListePointTPS(i + 1) - ListePointTPS(i - 1)))
                Print(1, ListePointTPS(i) & ";" & ListePointX(i) * rapech & ";" & ListePointY(i) * rapech & ";" & (ListePointX(i + 1) - ListePointX(i - 1)) * rapech / (ListePointTPS(i + 1) - ListePointTPS(i - 1)) & ";" & (ListePointY(i + 1) - ListePointY(i - 1)) * rapech / (ListePointTPS(i + 1) - ListePointTPS(i - 1)) & ";" & ax & ";" & ay & vbNewLine)
            End If


        Next

        FileClose(1)


        ' Mid skips the folder path and its backslash, so only the file name is shown.
        MsgBox("Fichier créé : " & Mid(NomFichier, Len(My.Application.Info.DirectoryPath) + 2), MsgBoxStyle.Information, "Suivi terminé")
        Try
            shellexecute(1, "open", NomFichier, "", My.Application.Info.DirectoryPath, 1)

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        ' Empties the run state so the next tracking run starts from index 0.
        nbcoord = 0
        IndexListePoint = 0
        numsuivi = 0
    End Sub


    ''' <summary>
    ''' Starts colour picking: SelecPoint is polled every 100 ms, and the next click on PictureBox1
    ''' takes its r, g and b as the target.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button1.Enabled = False
        Button3.Enabled = True
        Button8.Enabled = True
        choisirpoint = True
        SelecPoint.Show()
        SelecPoint.Timer1.Interval = 100
        SelecPoint.Timer1.Start()
    End Sub

    ''' <summary>
    ''' Opens the selected video and audio devices, so both combo boxes need a selection. The
    ''' preview goes to PictureBox2, each finished frame goes to NewCaptureReady, and Timer2 keeps
    ''' requesting frames.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Camouverte = False Then

            Camouverte = True

            ' -- USAR ESTE CÓDIGO SI DESEA UTILIZAR EL CONTROL CAPTURA DEL FORMULARIO
            CaptureInformation2.Camera = Dispositivos.VideoInputDevices(ComboBox3.SelectedIndex)
            ' iniciar la Captura en la cámara seleccionada
            CaptureInformation2.CaptureInfo = New DirectX.Capture.Capture(CaptureInformation2.Camera, Dispositivos.AudioInputDevices(ComboBox2.SelectedIndex))




            ' Ajuste de las salidas de captura
            CaptureInformation2.CaptureInfo.PreviewWindow = PictureBox2

            ' Ajuste de los contadores
            CaptureInformation2.Counter = 1
            CaptureInformation2.CounterFrames = 1

            ' From here on, every completed CaptureFrame calls NewCaptureReady.
            AddHandler CaptureInformation2.CaptureInfo.FrameCaptureComplete, AddressOf NewCaptureReady

            ' Hacer una captura
            Try
                CaptureInformation2.CaptureInfo.CaptureFrame()
            Catch ex As Exception
            End Try

            Button5.Enabled = True
            Button2.Enabled = False

            Timer2.Start()

        End If
    End Sub


    ''' <summary>
    ''' Sets compressor 1, a 320×240 frame size and 20 frames per second, then starts the preview.
    ''' </summary>
    Private Sub Configurer()
        ' Fijar el Tipo de compresor creado
        CaptureInformation2.CaptureInfo.VideoCompressor = Dispositivos.VideoCompressors(1)

        ' Define la resolución de vídeo
        CaptureInformation2.CaptureInfo.FrameSize = New Size(320, 240)

        ' Define la velocidad de compresión de video
        CaptureInformation2.CaptureInfo.FrameRate = 20
        CaptureInformation2.CaptureInfo.RenderPreview()
    End Sub

    ''' <summary>
    ''' Puts the delivered frame in PictureBox1 and TempBitmap; both refer to the same Image, and
    ''' Timer3 saves whatever PictureBox1 holds. Errors are ignored.
    ''' </summary>
    Private Sub NewCaptureReady(ByVal Sender As PictureBox)


        ' Registro de los elementos necesarios para tener control sobre el demonio -- ATENCION el demonio
        ' es una parte fundamental de la clase, se inicia automaticamente con la tecnología de la captura
        ' y se desactiva sin aviso.
        Dim CapturedFrame As PictureBox

        Try
            ' Relectura del fotograma capturado  ( guardamos el estado actual )
            CapturedFrame = Sender

            ' Mostrar el número de capturas capturadas durante el período de tiempo definido
            NombreDeCapture += 1

            ' asignación del fotograma capturado
            PictureBox1.Image = CapturedFrame.Image
            TempBitmap = CapturedFrame.Image


        Catch ex As Exception

        End Try

    End Sub




    ''' <summary>
    ''' Starting clears the Images folder (a missing folder is ignored), recreates it and numbers
    ''' the files from 0, while Timer3 takes over frame requests from Timer2. Stopping halts all
    ''' three timers.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If captureencours = True Then
            Timer3.Stop()
            captureencours = False
            Button5.Text = "Capture"
            OvalShape1.Visible = False
            Timer2.Stop()
            Timer1.Stop()

        Else
            Timer2.Stop()
            OvalShape1.Visible = True
            CaptureInformation2.CaptureInfo.CaptureFrame()

            Try

                IO.Directory.Delete(My.Application.Info.DirectoryPath & "\Images\", True)
            Catch ex As Exception

            End Try

            IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Images\")
            nbimages = 0
            captureencours = True
            Timer3.Start()
            Button5.Text = "Stop"


        End If

    End Sub
    ''' <summary>
    ''' During colour picking, the target takes SelecPoint's colour and centreX takes the click
    ''' position inside the picture. For Choixctre the centre is taken in screen coordinates
    ''' instead.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        If choisirpoint = True Then
            SelecPoint.Timer1.Stop()
            DestR = SelecPoint.r
            DestG = SelecPoint.g
            DestB = SelecPoint.b
            choisirpoint = False
            SelecPoint.Hide()
            centreX = e.X

            PictureBox2.Visible = True

        End If
        If Choixctre = True Then
            Choixctre = False
            Dim p As New Point
            p = Control.MousePosition()
            centreX = p.X
            centreY = p.Y

        End If

        If choixechelle = True Then

        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Choixctre = True
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
    End Sub


    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Requests a frame and saves the image PictureBox1 holds at that moment as nbimages.bmp. If
    ''' saving fails, the partial file is deleted, but the number still advances, so the numbering
    ''' can have gaps; testimg and recherchePT step over them.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        CaptureInformation2.CaptureInfo.CaptureFrame()
        bmp1(nbimages) = PictureBox1.Image
        Try
            bmp1(nbimages).Save(My.Application.Info.DirectoryPath & "\Images\" & nbimages & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
        Catch ex As Exception
            Try
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\Images\" & nbimages & ".bmp")
            Catch ex2 As Exception

            End Try

        End Try

        nbimages += 1
    End Sub
    Dim bmp1(10000) As Bitmap
    ''' <summary>
    ''' With no recording this session, the last frame index is found on disk. Example: with files 0
    ''' to 9, testimg stops at 15 after five misses, and 15 − 6 gives 9.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If nbimages = 0 Then
            testimgeexist = 0
            testimg()
            nbimages -= 6
        End If
        Form2.TrackBar1.Maximum = nbimages
        rechercheimage()
        Form2.Show()
    End Sub
    ''' <summary>
    ''' Shows the frame at the TrackBar position. If that file is missing, it moves the bar down one
    ''' step and tries again; the recursion stops when setting a value below Minimum throws.
    ''' </summary>
    Public Sub rechercheimage()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Images\" & Form2.TrackBar1.Value & ".bmp") = True Then
            Using maconnect As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\Images\" & Form2.TrackBar1.Value & ".bmp"), lue As Image = Image.FromStream(maconnect.BaseStream)
                PictureBox1.Image = New Bitmap(lue)
            End Using
        Else
            Try
                Form2.TrackBar1.Value = Form2.TrackBar1.Value - 1
                rechercheimage()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Target colour at indexes 1 to 3, stored as strings and converted when compared.
    ''' </summary>
    Dim PT1(3) As String
    ''' <summary>
    ''' One flag per grid cell (pixel / corr): 1 if the sampled pixel matched the target.
    ''' </summary>
    Dim DetectImg(10000, 10000) As Integer

    ''' <summary>
    ''' Advances nbimages past existing files and stops after five missing numbers in a row, leaving
    ''' it six past the last file found; gaps of up to four missing files are stepped over.
    ''' </summary>
    Public Sub testimg()

        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Images\" & nbimages & ".bmp") = True Then
            nbimages += 1
            testimgeexist = 0
            testimg()
        Else
            nbimages += 1
            testimgeexist += 1
            If testimgeexist < 5 Then
                testimg()
            End If
        End If

    End Sub

    Private Sub LineShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        choixechelle = True
        Form3.Show()

    End Sub

    ''' <summary>
    ''' Keeps PictureBox1 showing live frames before recording; capture errors are ignored.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            CaptureInformation2.CaptureInfo.CaptureFrame()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Interval in milliseconds between saved frames; for example, 20 Hz gives 50 ms, which
        ' recherchePT also uses as the time step.
        Timer3.Interval = 1000 / TrackBar1.Value
        Label1.Text = "Fréquence : " & TrackBar1.Value & " Hz"
    End Sub

    ''' <summary>
    ''' Same as Button3 for point 2; numsuivi = 2 makes finsuivi fill the memo…2 arrays.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If suivi = False Then
            numsuivi = 2
            PictureBox2.Visible = True
            PictureBox1.Visible = True

            Button8.Text = "Fin suivi"
            Button3.Enabled = False

            PictureBox2.Visible = False

            ddx = 1500
            ddy = 1500
            suivi = True
            ecrire = True
            NbTick = 0
            IndexListePoint = 0
            numimg = Form2.TrackBar1.Value
            Timer1.Start()

            top2 = 0
            nbcoord = 0
            Form4.Timer1.Start()
            Form4.Show()

        Else
            Form4.Hide()
            Form4.Timer1.Stop()
            Button3.Enabled = True
            finsuivi()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Form5.Show()
        ' Limits Form5's bar to the number of frames that follow the start frame.
        Form5.TrackBar1.Maximum = Form2.TrackBar1.Maximum - Form2.TrackBar1.Value
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
