Imports CALSAZA

Public Class StartTests
    <Fact>
    Public Sub StartupFormOpensAsMainWindow()
        Dim f As frmMainScreen = CALSAZA.My.MyProject.Forms.frmMainScreen
        f.Show()
        Application.DoEvents()
        Assert.True(f.Visible)
        f.Close()
    End Sub
End Class
