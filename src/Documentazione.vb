''' <summary>
''' I documenti del compressore o dell'unità scelta.
''' </summary>
Public Class Documentazione
    Public Drawing2D As String = ""
    Public DocumentName(99) As String

    Public Sub Carica(ByVal dbFolder As String, ByVal nome As String)
    End Sub
End Class
