''' <summary>
''' On load, labels show a version taken from Main's Text and the executable's last write time.
''' </summary>
Public Class SplashScreen

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cTime As String

        cTime = System.IO.File.GetLastWriteTime(System.Windows.Forms.Application.ExecutablePath).ToString()
        lblTitle.Text = "ver " & Main.Text
        lblCompileTime.Text = cTime

    End Sub
End Class
