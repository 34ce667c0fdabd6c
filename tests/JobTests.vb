' One test a job, each run from the program's start through its own forms.
Public Class JobTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartListsTheCamera()
        Forms.Form1.Show()
        Assert.Equal("Suivi de cible", Forms.Form1.Text)
        Assert.Equal("Caméra (CAMERA_FRAMES)", Forms.Form1.ComboBox3.Text)
    End Sub
End Class
