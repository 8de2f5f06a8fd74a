''' <summary>
''' Le famiglie di compressori, per posizione ("index") o per chiave ("key").
''' </summary>
Public Class ListFamiglie
    Private xList As New List(Of Famiglia)

    Default Public ReadOnly Property Item(ByVal i As Integer, ByVal mode As String) As Famiglia
        Get
            If mode = "key" Then Return xList.Find(Function(f) f.Key = i)
            Return xList(i)
        End Get
    End Property
End Class

Public Class Famiglia
    Public Key As Integer
    Public table As String = ""
    Public WithMotor As Boolean
End Class

Public Class FamigliaUnità
    Public Key As Integer
    Public isEC As Boolean
End Class
