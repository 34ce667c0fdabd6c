''' <summary>
''' Lets the user set the distance scale by dragging the two endpoints of a red line, stored on
''' Form1, over the current frame. The real length typed in the text box is divided by the line's
''' pixel length to give Form1.rapech. Mouse down picks an endpoint, mouse move drags it and
''' redraws, and mouse up drops it. The button computes the scale, enables Form1's Button4, clears
''' Form1.choixechelle and hides the form.
''' </summary>
Public Class Form3


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        VerifRplctPoint(TextBox1.Text)
        Form1.Button4.Enabled = True
        Form1.choixechelle = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Accepts either decimal separator: if the text won't convert as it is, the comma and dot are
    ''' swapped and it is tried again. For endpoints (0,0) and (30,40) the pixel length is 50, so a
    ''' typed 2 gives a scale of 0.04 per pixel.
    ''' </summary>
    Sub VerifRplctPoint(ByVal textep As String)
        Dim resultat As Object
        Dim numerique As Object
        Try
            resultat = CDbl(textep)
            numerique = True
        Catch ex As Exception
            numerique = False
        End Try

        If numerique = True Then
            Form1.rapech = CDbl(TextBox1.Text) / Math.Sqrt(Math.Pow((Form1.ech2x - Form1.ech1x), 2) + Math.Pow((Form1.ech2y - Form1.ech1y), 2))
        Else
            ' Taken when the text has no comma, or is still not numeric after its commas are
            ' turned into dots.
            If InStr(textep, ",") = 0 Or Not IsNumeric(Replace(textep, ",", ".")) Then
                If InStr(textep, ".") = 0 Or Not IsNumeric(Replace(textep, ".", ",")) Then
                    ' Text that is no number with either separator is reset to 1; empty text gives
                    ' a scale of 0.
                    If TextBox1.Text <> "" Then
                        MsgBox("Echelle non numérique !")
                        TextBox1.Text = 1
                        Form1.rapech = CDbl(TextBox1.Text) / Math.Sqrt(Math.Pow((Form1.ech2x - Form1.ech1x), 2) + Math.Pow((Form1.ech2y - Form1.ech1y), 2))
                    Else
                        textep = 0
                        Form1.rapech = CDbl(textep) / Math.Sqrt(Math.Pow((Form1.ech2x - Form1.ech1x), 2) + Math.Pow((Form1.ech2y - Form1.ech1y), 2))
                    End If
                Else
                    ' Only the dot form is numeric here, so the dots are turned into commas before
                    ' converting.
                    textep = Replace(textep, ".", ",")
                    Form1.rapech = CDbl(textep) / Math.Sqrt(Math.Pow((Form1.ech2x - Form1.ech1x), 2) + Math.Pow((Form1.ech2y - Form1.ech1y), 2))
                End If
            Else
                textep = Replace(textep, ",", ".")
                Form1.rapech = CDbl(textep) / Math.Sqrt(Math.Pow((Form1.ech2x - Form1.ech1x), 2) + Math.Pow((Form1.ech2y - Form1.ech1y), 2))
            End If
        End If


    End Sub

    Sub draw()
        ' The frame and the line are drawn into an off-screen buffer and shown in one Render call,
        ' so the form is never seen half drawn.
        Dim g As Graphics = Me.CreateGraphics()
        Dim context As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim bgDrawing As BufferedGraphics = context.Allocate(g, Me.DisplayRectangle)

        bgDrawing.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        bgDrawing.Graphics.Clear(Color.White)
        Try
            ' The frame is drawn 30 px down, which matches the 30 px added to the height on load.
            ' If the file can't be read, the line is drawn on plain white.
            Dim imageA As Image = Image.FromFile(My.Application.Info.DirectoryPath & "\Images\" & Form2.TrackBar1.Value & ".bmp")
            bgDrawing.Graphics.DrawImage(imageA, 0, 30, imageA.Width, imageA.Height)
            imageA.Dispose()
        Catch ex As Exception

        End Try


        bgDrawing.Graphics.DrawLine(Pens.Red, Form1.ech1x, Form1.ech1y, Form1.ech2x, Form1.ech2y)


        bgDrawing.Render()
        bgDrawing.Dispose()
        g.Dispose()
    End Sub

    Dim pt1 As Boolean
    Dim pt2 As Boolean

    Private Sub Form3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown


        ' An endpoint is grabbed only when the press falls strictly within 5 px of it on both
        ' axes. If both endpoints are that close, both are grabbed and then move together.
        If e.X < Form1.ech1x + 5 And e.X > Form1.ech1x - 5 Then
            If e.Y < Form1.ech1y + 5 And e.Y > Form1.ech1y - 5 Then
                pt1 = True
            Else
                pt1 = False
            End If
        Else
            pt1 = False
        End If

        If e.X < Form1.ech2x + 5 And e.X > Form1.ech2x - 5 Then
            If e.Y < Form1.ech2y + 5 And e.Y > Form1.ech2y - 5 Then
                pt2 = True
            Else
                pt2 = False
            End If
        Else
            pt2 = False
        End If
    End Sub


    Private Sub Form3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        draw()
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = Form1.PictureBox1.Image.Width
        Me.Height = Form1.PictureBox1.Image.Height + 30
    End Sub

    Private Sub Form3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        pt1 = False
        pt2 = False

    End Sub

    Private Sub Form3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If pt1 = True Then
            Form1.ech1x = e.X
            Form1.ech1y = e.Y
        End If
        If pt2 = True Then
            Form1.ech2x = e.X
            Form1.ech2y = e.Y
        End If
        draw()
    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
