''' <summary>
''' Each timer tick reads the desktop pixel under the cursor, shows its colour as the form
''' background and in the label, and copies the cursor position into Form1's DestX and DestY. Load
''' must fetch the desktop device context before ticks use it, and closing clears Form1.choisirpoint
''' and stops the timer.
''' </summary>
Public Class SelecPoint
    Private desktopDc As IntPtr
    Public r, g, b As Integer

    Private Declare Function GetPixel Lib "gdi32" (ByVal hdc As IntPtr, ByVal X As Integer, ByVal Y As Integer) As Integer
    Private Declare Function GetDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr

    Private Sub SelecPoint_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.choisirpoint = False
        Timer1.Stop()
    End Sub

    Private Sub SelecPoint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A zero window handle gives the whole screen's device context, which every tick reuses.
        desktopDc = GetDC(IntPtr.Zero)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim mapos As Point = Control.MousePosition
        Dim pixel As Integer = GetPixel(desktopDc, mapos.X, mapos.Y)
        ' GetPixel packs the colour as 0x00BBGGRR, so red is the low byte: &H336699 gives r 153, g
        ' 102, b 51.
        r = pixel And &HFF
        g = (pixel And &HFF00) >> 8
        b = (pixel And &HFF0000) >> 16

        Dim color As Color = Color.FromArgb(r, g, b)

        Me.BackColor = color

        Label1.Text = "r" & r & "g" & g & "b" & b & " x" & mapos.X & " y " & mapos.Y

        ' Each tick overwrites these, so Form1 keeps the position from the last tick before
        ' closing.
        Form1.DestX = mapos.X
        Form1.DestY = mapos.Y

    End Sub

End Class
