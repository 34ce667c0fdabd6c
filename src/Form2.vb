Public Class Form2

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        rechercheimage()

    End Sub
    Sub rechercheimage()

        ' Frames are files named by number. A missing one steps the bar back by one; stepping
        ' below Minimum throws and ends the search.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Images\" & TrackBar1.Value & ".bmp") Then
            Dim s As New IO.StreamReader(My.Application.Info.DirectoryPath & "\Images\" & TrackBar1.Value & ".bmp")
            Form1.PictureBox1.Image = Image.FromStream(s.BaseStream)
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
