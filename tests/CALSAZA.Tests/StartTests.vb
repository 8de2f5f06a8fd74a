Imports CALSAZA

''' <summary>
''' Opens the main screen through the shared helper, checks it shows, and closes it.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartupFormOpensAsMainWindow()
        Dim f As frmMainScreen = Schermata()
        Assert.True(f.Visible)
        f.Close()
    End Sub
End Class
