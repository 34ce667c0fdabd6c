''' <summary>
''' Draws the tracked path over the current frame: consecutive points of Form1's point list are
''' joined by black lines, every sixth point of the second list is marked by a small square, and the
''' destination is shown as a red square. The whole picture is rebuilt in an off-screen buffer on
''' each paint and on each timer tick.
''' </summary>
Public Class Form4

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Height = Form1.PictureBox1.Image.Height + 10
        Me.Width = Form1.PictureBox1.Image.Width + 10

    End Sub


    Sub draw()
        Dim g As Graphics = Me.CreateGraphics()
        Dim context As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim bgDrawing As BufferedGraphics = context.Allocate(g, Me.DisplayRectangle)

        bgDrawing.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        bgDrawing.Graphics.Clear(Color.White)
        Dim i As Object
        Try
            ' Any failure while drawing the frame or the path skips the rest of that drawing, but
            ' the destination square is still drawn.
            bgDrawing.Graphics.DrawImage(Form1.PictureBox1.Image, 0, 0, Form1.PictureBox1.Image.Width + 5, Form1.PictureBox1.Image.Height + 5)
            ' Path lines join each entry to the one before. Both ends are shifted 10 px right and
            ' down.
            For i = 1 To Form1.IndexListePoint - 1
                bgDrawing.Graphics.DrawLine(Pens.Black, CInt(Form1.ListePointX(i)) + 10, CInt(Form1.ListePointY(i)) + 10, CInt(Form1.ListePointX(i - 1)) + 10, CInt(Form1.ListePointY(i - 1)) + 10)
            Next
            ' Step 6 marks points 0, 6, 12 and so on.
            For i = 0 To Form1.IndexListePointtp - 1 Step 6
                bgDrawing.Graphics.DrawRectangle(Pens.Black, CInt(Form1.ListePointXtp(i)), CInt(Form1.ListePointYtp(i)), 2, 2)
            Next
        Catch ex As Exception

        End Try


        bgDrawing.Graphics.DrawRectangle(Pens.Red, Form1.DestX + 5, Form1.DestY + 5, 10, 10)

        bgDrawing.Render()
        bgDrawing.Dispose()
        g.Dispose()
    End Sub



    Private Sub Form4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        draw()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        draw()
    End Sub
End Class
