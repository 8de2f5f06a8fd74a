Public Module TabPageModule
    Public Sub HideTabPage(ByVal tc As TabControl, ByVal name As String)
    End Sub

    Public Sub ShowTabPage(ByVal tc As TabControl, ByVal name As String, ByVal index As Integer)
    End Sub
End Module
