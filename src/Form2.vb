Public Class Form2

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        rechercheimage()

    End Sub
    Sub rechercheimage()

        ' Frames are files named by number. A missing one steps the bar back by one; stepping
        ' below Minimum throws and ends the search. The frame is copied so that its file is closed
        ' at once, and the frame shown before is released.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Images\" & TrackBar1.Value & ".bmp") Then
            Using s As New IO.StreamReader(My.Application.Info.DirectoryPath & "\Images\" & TrackBar1.Value & ".bmp"), lue As Image = Image.FromStream(s.BaseStream), ancienne As Image = Form1.PictureBox1.Image
                Form1.PictureBox1.Image = New Bitmap(lue)
            End Using
        Else
            Try
                TrackBar1.Value = TrackBar1.Value - 1
                rechercheimage()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.Timer2.Stop()
        ' Hidden rather than closed, because Form3 still reads TrackBar1.Value.
        Me.Hide()
        Form1.Button2.Enabled = False

    End Sub
End Class
