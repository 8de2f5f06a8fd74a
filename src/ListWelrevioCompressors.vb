''' <summary>
''' I compressori della famiglia caricata, per posizione ("index") o per chiave ("key").
''' </summary>
Public Class ListWelrevioCompressors
    Private xList As New List(Of Compressor)
    Public ModelDef As Integer

    Public Sub Carica(ByVal dbFolder As String, ByVal famiglia As Famiglia)
        ModelDef = famiglia.Key
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return xList.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal i As Integer, ByVal mode As String) As Compressor
        Get
            If mode = "key" Then Return xList.Find(Function(c) c.Key = i)
            Return xList(i)
        End Get
    End Property
End Class
