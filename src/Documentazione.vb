''' <summary>
''' I documenti del compressore o dell'unità scelta.
''' </summary>
Public Class Documentazione
    Public Drawing2D As String = ""
    Public DocumentName As New List(Of String)
End Class
