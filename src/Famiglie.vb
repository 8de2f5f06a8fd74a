''' <summary>
''' Le famiglie di compressori, per posizione ("index") o per chiave ("key").
''' </summary>
Public Class ListFamiglie
    Private xList As New List(Of Famiglia)

    Public Sub Carica(ByVal dbFolder As String)
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return xList.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal i As Integer, ByVal mode As String) As Famiglia
        Get
            If mode = "key" Then Return xList.Find(Function(f) f.Key = i)
            Return xList(i)
        End Get
    End Property
End Class

Public Class Famiglia
    Public Key As Integer
    Public Nome As String = ""
    Public Refrigeranti As New List(Of String)
    Public Alimentazioni As New List(Of String)
    Public table As String = ""
    Public WithMotor As Boolean
End Class

Public Class FamigliaUnità
    Public Key As Integer
    Public Nome As String = ""
    Public table As String = ""
    Public isEC As Boolean
    Public Certificazione As Welrevio.ErpCertification

    Public Shared Function Carica(ByVal dbFolder As String) As List(Of FamigliaUnità)
        Return New List(Of FamigliaUnità)
    End Function
End Class
