' Shows one frame of an image sequence with motion overlays, and repaints the whole view through
' draw on every slider move, checkbox change, load and paint. draw builds the picture in an
' off-screen buffer. It first draws the bitmap picked by TrackBar1, offset by Form2's TrackBar1.
' It then adds lines taken from position and velocity arrays held on Form1: a velocity arrow,
' optional perpendiculars, the arrow of the next point and a dotted trajectory. TrackBar2 scales
' every velocity. Each overlay is drawn twice, violet from the memoX1 family and brown from the
' memoX2 family, and the finished buffer is then rendered onto the form in one step.
Imports System.Drawing.Drawing2D
Public Class Form5

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll 'Manière à redessiner à chaque triggering de l'event tracback
        draw()
    End Sub

    ''' <summary>
    ''' Keeps no state of its own and reads everything from the controls and from Form1 and Form2 on
    ''' each call. The locals are declared As Object, so their arithmetic is late-bound, and every
    ''' coordinate is rounded with CInt before drawing.
    ''' </summary>
    Public Sub draw() 'nécessite double buffering
        ' Drawing goes through the form's own Graphics rather than a PaintEventArgs, so this
        ' method can be called from any handler; that Graphics is disposed at the end.
        Dim graph As Graphics = Me.CreateGraphics
        Dim i As Object
        Dim buf As BufferedGraphicsContext
        Dim bufgr As BufferedGraphics
        Dim nb_img As Object

        buf = BufferedGraphicsManager.Current
        ' The buffer covers the display rectangle and is filled white, so each call starts from a
        ' blank frame and nothing from the previous call stays on screen.
        bufgr = buf.Allocate(graph, Me.DisplayRectangle)
        bufgr.Graphics.SmoothingMode = SmoothingMode.HighQuality 'qualité maximale d'image
        bufgr.Graphics.Clear(Color.White)

        Try
            ' & binds more loosely than +, so the two slider values are added before
            ' concatenation: values 4 and 5 give "9.bmp". If that file is missing, the slider
            ' moves one step forward and the next file is loaded instead. Setting Value above
            ' Maximum throws, and the inner Try ignores it. A programmatic change does not raise
            ' Scroll, so this does not call draw again.
            If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Images\" & TrackBar1.Value + Form2.TrackBar1.Value & ".bmp") Then
                Try : TrackBar1.Value += 1 : Catch ex As Exception : End Try
            End If
            'affiche en double buffering:
            'tout d'abord les images séquentiellement grâce au trackbar correspondant à l'image voulue
            'puis  les vitesses, trajectoires ou perpendiculaires choisies dans le menu réolgage
            Using imageA As Image = Image.FromFile(My.Application.Info.DirectoryPath & "\Images\" & TrackBar1.Value + Form2.TrackBar1.Value & ".bmp")
                ' The frame is drawn at (10,10) at half the size of Form1's picture. Every memo
                ' coordinate below gets the same +10 offset, so the overlays sit in this half-size
                ' space.
                bufgr.Graphics.DrawImage(imageA, 10, 10, CInt(Form1.PictureBox1.Image.Width / 2), CInt(Form1.PictureBox1.Image.Height / 2))
            End Using
            ' If Form1's picture has no image or the file cannot be loaded, the outer Catch leaves
            ' the frame white and the height unchanged.
            Me.Height = CInt(Form1.PictureBox1.Image.Height / 2) + 140
        Catch ex As Exception
        End Try

        Dim nb_points As Object = 0
        ' Counts the files that exist for offsets 0 to TrackBar1.Value. With Form2 at 5 and
        ' TrackBar1 at 4, files 5 to 9 are checked. If all five exist, nb_points is 5 and the
        ' arrays are read at index 4. Any missing file pulls that index below the slider value.
        For nb_img = 0 To TrackBar1.Value
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Images\" & nb_img + Form2.TrackBar1.Value & ".bmp") Then
                nb_points += 1
            End If
        Next

        Dim descriptionV As Pen, descriptionT As Pen, descriptionP As Pen, norme As Object
        Dim xb, yb As Object
        Dim xVmax, yVmax As Object
        ' Overlays appear only once more than two frames exist, and never at the slider's last
        ' position. In that case only the image is rendered.
        If nb_points > 2 And Not TrackBar1.Value = TrackBar1.Maximum Then

            'ECHELLE SUR L'ECRAN POUR LES VITESSES: affichage les vitesses issues du traitement (normées par trackbar2)
            'et des droites perpendiculaires
            descriptionV = New Pen(Color.BlueViolet, 2)
            ' The velocity vector runs from the point (x+10, y+10) to that point plus (VX, VY)
            ' times TrackBar2.Value, so the slider sets the on-screen length of every arrow.
            bufgr.Graphics.DrawLine(descriptionV, CInt(Form1.memoX1(nb_points - 1)) + 10, CInt(Form1.memoY1(nb_points - 1)) + 10, CInt(Form1.memoX1(nb_points - 1)) + 10 + CInt(Form1.memoVX1(nb_points - 1) * TrackBar2.Value), CInt(Form1.memoY1(nb_points - 1)) + 10 + CInt(Form1.memoVY1(nb_points - 1) * TrackBar2.Value)) 'dessine la vitesse instantanée comme vecteurs
            ' Midpoint of the drawn vector. The / operator returns a Double, so xb and yb are not
            ' rounded until they are drawn.
            xb = (CInt(Form1.memoX1(nb_points - 1)) + 10 + CInt(Form1.memoX1(nb_points - 1)) + 10 + CInt(Form1.memoVX1(nb_points - 1) * TrackBar2.Value)) / 2
            yb = (CInt(Form1.memoY1(nb_points - 1)) + 10 + CInt(Form1.memoY1(nb_points - 1)) + 10 + CInt(Form1.memoVY1(nb_points - 1) * TrackBar2.Value)) / 2
            norme = Math.Sqrt(Math.Pow(Form1.memoVX1(nb_points - 1), 2) + Math.Pow(Form1.memoVY1(nb_points - 1), 2))
            ' Steps from the midpoint along the perpendicular (-VY, VX) by a third of the scaled
            ' vector. The two lines from these side points to the tip form the arrowhead. Example:
            ' V=(2,0) and scale 30 give a tip 60 px to the right, with wing bases 30 px along and
            ' 20 px above and below.
            xVmax = xb - CInt(Form1.memoVY1(nb_points - 1) * TrackBar2.Value / 3) 'pour perpendiculaires aux vitesses
            yVmax = yb + CInt(Form1.memoVX1(nb_points - 1) * TrackBar2.Value / 3) 'pour perpendiculaires aux vitesses
            bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX1(nb_points - 1)) + 10 + CInt(Form1.memoVX1(nb_points - 1) * TrackBar2.Value), CInt(Form1.memoY1(nb_points - 1)) + 10 + CInt(Form1.memoVY1(nb_points - 1) * TrackBar2.Value)) 'dessine les vecteurs vitesse
            xVmax = xb + CInt(Form1.memoVY1(nb_points - 1) * TrackBar2.Value / 3) 'pour perpendiculaires aux vitesses
            yVmax = yb - CInt(Form1.memoVX1(nb_points - 1) * TrackBar2.Value / 3) 'pour perpendiculaires aux vitesses
            bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX1(nb_points - 1)) + 10 + CInt(Form1.memoVX1(nb_points - 1) * TrackBar2.Value), CInt(Form1.memoY1(nb_points - 1)) + 10 + CInt(Form1.memoVY1(nb_points - 1) * TrackBar2.Value)) 'dessine les vecteurs vitesse
            ' Draws two lines of 1000 px, one on each side of the point, along the unit
            ' perpendicular (velocity divided by norme). Together they cross the whole frame. If
            ' norme is zero the division or the CInt conversion fails, and the empty Catch skips
            ' these lines.
            If CheckBox3.Checked = True Then
                xb = CInt(Form1.memoX1(nb_points - 1)) + 10 : yb = CInt(Form1.memoY1(nb_points - 1)) + 10
                Try
                    descriptionP = New Pen(Color.BlueViolet, 1)
                    xVmax = xb - CInt(Form1.memoVY1(nb_points - 1) / norme * 1000) : yVmax = yb + CInt(Form1.memoVX1(nb_points - 1) / norme * 1000)
                    bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb)) : xVmax = xb + CInt(Form1.memoVY1(nb_points - 1) / norme * 1000) : yVmax = yb - CInt(Form1.memoVX1(nb_points - 1) / norme * 1000)
                    bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb))
                    descriptionP.Dispose()
                Catch ex As Exception
                End Try
            End If
            ' Repeats the arrow and perpendicular drawing for index nb_points, the entry one past
            ' the current point. norme is recomputed for that entry before the perpendiculars use
            ' it.
            If CheckBox1.Checked = True Then 'vecteur entre les deux dernieres images sur caméra
                bufgr.Graphics.DrawLine(descriptionV, CInt(Form1.memoX1(nb_points)) + 10, CInt(Form1.memoY1(nb_points)) + 10, CInt(Form1.memoX1(nb_points)) + 10 + CInt(Form1.memoVX1(nb_points) * TrackBar2.Value), CInt(Form1.memoY1(nb_points)) + 10 + CInt(Form1.memoVY1(nb_points) * TrackBar2.Value))
                xb = (CInt(Form1.memoX1(nb_points)) + 10 + CInt(Form1.memoX1(nb_points)) + 10 + CInt(Form1.memoVX1(nb_points) * TrackBar2.Value)) / 2
                yb = (CInt(Form1.memoY1(nb_points)) + 10 + CInt(Form1.memoY1(nb_points)) + 10 + CInt(Form1.memoVY1(nb_points) * TrackBar2.Value)) / 2 : norme = Math.Sqrt(Math.Pow(Form1.memoVX1(nb_points), 2) + Math.Pow(Form1.memoVY1(nb_points), 2))
                xVmax = xb - CInt(Form1.memoVY1(nb_points) * TrackBar2.Value / 3) : yVmax = yb + CInt(Form1.memoVX1(nb_points) * TrackBar2.Value / 3)
                bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX1(nb_points)) + 10 + CInt(Form1.memoVX1(nb_points) * TrackBar2.Value), CInt(Form1.memoY1(nb_points)) + 10 + CInt(Form1.memoVY1(nb_points) * TrackBar2.Value)) : xVmax = xb + CInt(Form1.memoVY1(nb_points) * TrackBar2.Value / 3) : yVmax = yb - CInt(Form1.memoVX1(nb_points) * TrackBar2.Value / 3)
                bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX1(nb_points)) + 10 + CInt(Form1.memoVX1(nb_points) * TrackBar2.Value), CInt(Form1.memoY1(nb_points)) + 10 + CInt(Form1.memoVY1(nb_points) * TrackBar2.Value))
                If CheckBox3.Checked = True Then
                    xb = CInt(Form1.memoX1(nb_points)) + 10 : yb = CInt(Form1.memoY1(nb_points)) + 10
                    Try
                        descriptionP = New Pen(Color.BlueViolet, 1)
                        xVmax = xb - CInt(Form1.memoVY1(nb_points) / norme * 1000) : yVmax = yb + CInt(Form1.memoVX1(nb_points) / norme * 1000)
                        bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb))
                        xVmax = xb + CInt(Form1.memoVY1(nb_points) / norme * 1000) : yVmax = yb - CInt(Form1.memoVX1(nb_points) / norme * 1000)
                        bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb))
                        descriptionP.Dispose()
                    Catch ex As Exception
                    End Try
                End If
            End If

            'ECHELLE SUR L'ECRAN POUR LES TRAJECTOIRES
            If CheckBox2.Checked = True Then
                ' Each segment joins point i-1 to point i, so the first segment joins points 2 and
                ' 3. The loop covers every index up to Maximum-1 whatever the slider position, so
                ' the whole trajectory is drawn. A point whose rounded x or y is 0 ends no
                ' segment.
                For i = 3 To TrackBar1.Maximum - 1 '0 et 1 correspondent à vecteurs vitesses de l'algorithme, mais c'est 3 pour la trajectoire pour ne pas avoir de droites inversées entre vecteurs vitesse et segments de trajectoire
                    ' A new dotted pen is made and disposed on every pass, and the dispose sits
                    ' outside the Try, so it still runs when an index is out of range.
                    descriptionT = New Pen(Color.BlueViolet, 1)
                    descriptionT.DashStyle = Drawing2D.DashStyle.Dot
                    Try
                        If CInt(Form1.memoX1(i)) <> 0 And CInt(Form1.memoY1(i)) <> 0 Then
                            Call bufgr.Graphics.DrawLine(descriptionT, CInt(Form1.memoX1(i - 1)) + 10, CInt(Form1.memoY1(i - 1)) + 10, CInt(Form1.memoX1(i)) + 10, CInt(Form1.memoY1(i)) + 10) 'trajectoire
                        End If
                    Catch ex As Exception 'si vecteur n'existe pas, passe à suivant sans marquer d'erreur
                    End Try
                    descriptionT.Dispose()
                Next
            End If

            'ENSUITE JUSTE POUR TESTER ECHELLE: affichage comparatif avec les memoX2 etc qui ne font que copier memoX1 etc pour vérifier que premier calcul juste
            'D'AUTRES DROITES PERPENDICULAIRES ET VITESSES EN COULEUR DIFFERENTE POUR VERIF
            'ECHELLE SUR L'ECRAN POUR LES VITESSES
            descriptionV.Dispose()
            descriptionV = New Pen(Color.Brown, 2)
            bufgr.Graphics.DrawLine(descriptionV, CInt(Form1.memoX2(nb_points - 1)) + 10, CInt(Form1.memoY2(nb_points - 1)) + 10, CInt(Form1.memoX2(nb_points - 1)) + 10 + CInt(Form1.memoVX2(nb_points - 1) * TrackBar2.Value), CInt(Form1.memoY2(nb_points - 1)) + 10 + CInt(Form1.memoVY2(nb_points - 1) * TrackBar2.Value)) 'dessine la vitesse instantanée comme vecteurs
            xb = (CInt(Form1.memoX2(nb_points - 1)) + 10 + CInt(Form1.memoX2(nb_points - 1)) + 10 + CInt(Form1.memoVX2(nb_points - 1) * TrackBar2.Value)) / 2
            yb = (CInt(Form1.memoY2(nb_points - 1)) + 10 + CInt(Form1.memoY2(nb_points - 1)) + 10 + CInt(Form1.memoVY2(nb_points - 1) * TrackBar2.Value)) / 2
            norme = Math.Sqrt(Math.Pow(Form1.memoVX2(nb_points - 1), 2) + Math.Pow(Form1.memoVY2(nb_points - 1), 2))
            ' The brown arrowhead uses half the scaled length instead of a third, so its wings
            ' spread wider. With V=(2,0) and scale 30, the bases sit 30 px off the shaft instead
            ' of 20.
            xVmax = xb - CInt(Form1.memoVY2(nb_points - 1) * TrackBar2.Value / 2) 'pour perpendiculaires aux vitesses
            yVmax = yb + CInt(Form1.memoVX2(nb_points - 1) * TrackBar2.Value / 2) 'pour perpendiculaires aux vitesses
            bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX2(nb_points - 1)) + 10 + CInt(Form1.memoVX2(nb_points - 1) * TrackBar2.Value), CInt(Form1.memoY2(nb_points - 1)) + 10 + CInt(Form1.memoVY2(nb_points - 1) * TrackBar2.Value)) 'dessine les vecteurs vitesse
            xVmax = xb + CInt(Form1.memoVY2(nb_points - 1) * TrackBar2.Value / 2) 'pour perpendiculaires aux vitesses
            yVmax = yb - CInt(Form1.memoVX2(nb_points - 1) * TrackBar2.Value / 2) 'pour perpendiculaires aux vitesses
            bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX2(nb_points - 1)) + 10 + CInt(Form1.memoVX2(nb_points - 1) * TrackBar2.Value), CInt(Form1.memoY2(nb_points - 1)) + 10 + CInt(Form1.memoVY2(nb_points - 1) * TrackBar2.Value)) 'dessine les vecteurs vitesse
            If CheckBox3.Checked = True Then
                xb = CInt(Form1.memoX2(nb_points - 1)) + 10 : yb = CInt(Form1.memoY2(nb_points - 1)) + 10
                Try
                    descriptionP = New Pen(Color.Brown, 1)
                    xVmax = xb - CInt(Form1.memoVY2(nb_points - 1) / norme * 1000) : yVmax = yb + CInt(Form1.memoVX2(nb_points - 1) / norme * 1000)
                    bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb)) : xVmax = xb + CInt(Form1.memoVY2(nb_points - 1) / norme * 1000) : yVmax = yb - CInt(Form1.memoVX2(nb_points - 1) / norme * 1000)
                    bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb))
                    descriptionP.Dispose()
                Catch ex As Exception
                End Try
            End If
            ' Brown counterpart of the next-point arrow, read at index nb_points with the same
            ' half-length wings.
            If CheckBox1.Checked = True Then 'vecteur entre les deux dernieres images sur caméra
                bufgr.Graphics.DrawLine(descriptionV, CInt(Form1.memoX2(nb_points)) + 10, CInt(Form1.memoY2(nb_points)) + 10, CInt(Form1.memoX2(nb_points)) + 10 + CInt(Form1.memoVX2(nb_points) * TrackBar2.Value), CInt(Form1.memoY2(nb_points)) + 10 + CInt(Form1.memoVY2(nb_points) * TrackBar2.Value))
                xb = (CInt(Form1.memoX2(nb_points)) + 10 + CInt(Form1.memoX2(nb_points)) + 10 + CInt(Form1.memoVX2(nb_points) * TrackBar2.Value)) / 2
                yb = (CInt(Form1.memoY2(nb_points)) + 10 + CInt(Form1.memoY2(nb_points)) + 10 + CInt(Form1.memoVY2(nb_points) * TrackBar2.Value)) / 2 : norme = Math.Sqrt(Math.Pow(Form1.memoVX2(nb_points), 2) + Math.Pow(Form1.memoVY2(nb_points), 2))
                xVmax = xb - CInt(Form1.memoVY2(nb_points) * TrackBar2.Value / 2) : yVmax = yb + CInt(Form1.memoVX2(nb_points) * TrackBar2.Value / 2)
                bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX2(nb_points)) + 10 + CInt(Form1.memoVX2(nb_points) * TrackBar2.Value), CInt(Form1.memoY2(nb_points)) + 10 + CInt(Form1.memoVY2(nb_points) * TrackBar2.Value)) : xVmax = xb + CInt(Form1.memoVY2(nb_points) * TrackBar2.Value / 2) : yVmax = yb - CInt(Form1.memoVX2(nb_points) * TrackBar2.Value / 2)
                bufgr.Graphics.DrawLine(descriptionV, CInt(xVmax), CInt(yVmax), CInt(Form1.memoX2(nb_points)) + 10 + CInt(Form1.memoVX2(nb_points) * TrackBar2.Value), CInt(Form1.memoY2(nb_points)) + 10 + CInt(Form1.memoVY2(nb_points) * TrackBar2.Value))
                If CheckBox3.Checked = True Then
                    xb = CInt(Form1.memoX2(nb_points)) + 10 : yb = CInt(Form1.memoY2(nb_points)) + 10
                    Try
                        descriptionP = New Pen(Color.Brown, 1)
                        xVmax = xb - CInt(Form1.memoVY2(nb_points) / norme * 1000) : yVmax = yb + CInt(Form1.memoVX2(nb_points) / norme * 1000)
                        bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb))
                        xVmax = xb + CInt(Form1.memoVY2(nb_points) / norme * 1000) : yVmax = yb - CInt(Form1.memoVX2(nb_points) / norme * 1000)
                        bufgr.Graphics.DrawLine(descriptionP, CInt(xVmax), CInt(yVmax), CInt(xb), CInt(yb))
                        descriptionP.Dispose()
                    Catch ex As Exception
                    End Try
                End If
            End If

            'ECHELLE SUR L'ECRAN POUR LES TRAJECTOIRES
            If CheckBox2.Checked = True Then
                ' Brown trajectory, with the same index range and the same zero-coordinate test as
                ' the violet one.
                For i = 3 To TrackBar1.Maximum - 1 '0 et 1 correspondent à vecteurs vitesses de l'algorithme, mais c'est 3 pour la trajectoire pour ne pas avoir de droites inversées entre vecteurs vitesse et segments de trajectoire
                    descriptionT = New Pen(Color.Brown, 1)
                    descriptionT.DashStyle = Drawing2D.DashStyle.Dot
                    Try
                        If CInt(Form1.memoX2(i)) <> 0 And CInt(Form1.memoY2(i)) <> 0 Then
                            Call bufgr.Graphics.DrawLine(descriptionT, CInt(Form1.memoX2(i - 1)) + 10, CInt(Form1.memoY2(i - 1)) + 10, CInt(Form1.memoX2(i)) + 10, CInt(Form1.memoY2(i)) + 10) 'trajectoire
                        End If
                    Catch ex As Exception 'si vecteur n'existe pas, passe à suivant sans marquer d'erreur
                    End Try
                    descriptionT.Dispose()
                Next
            End If
            descriptionV.Dispose()

        End If
        ' Copies the finished buffer onto the form in one step, so the frame appears at once. The
        ' buffer and the Graphics are then disposed, since each call allocates new ones.
        bufgr.Render()
        bufgr.Dispose()
        graph.Dispose()
    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs the same full drawing when the form loads.
        draw() 'charge l'image d'abord en chargement, mais pas les autres car cause des lags
    End Sub

    Private Sub Form5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Every paint repeats the whole draw, including the file checks and the image load.
        draw() 'se redessine quand utilisateur bouge image
    End Sub

    ''' <summary>
    ''' TrackBar2 changes only the velocity scale, but the whole frame is still rebuilt.
    ''' </summary>
    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        draw()
    End Sub

    ''' <summary>
    ''' CheckBox1 switches the arrow for the next index on or off.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        draw()
    End Sub

    ''' <summary>
    ''' CheckBox2 switches both dotted trajectories on or off.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        draw()
    End Sub

    ''' <summary>
    ''' CheckBox3 switches the perpendicular lines on or off for both colours and both indices.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        draw()
    End Sub
End Class
