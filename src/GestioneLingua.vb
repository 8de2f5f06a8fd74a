''' <summary>
''' Il dizionario della lingua corrente: i testi dell'interfaccia e delle stampe per chiave.
''' </summary>
Public Class GestioneLingua
    Private xTesti As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Legge DB/Dizionario.txt (intestazione, poi una riga "chiave;testo" per voce) dalla
    ''' cartella dbFolder. Il testo è tutto quello che segue il primo ";", quindi può contenere
    ''' altri ";"; una chiave ripetuta più avanti nel file sostituisce la precedente.
    ''' </summary>
    Public Sub New(ByVal dbFolder As String)
        Dim righe() As String = IO.File.ReadAllLines(dbFolder.TrimEnd("/"c, "\"c) & "/Dizionario.txt", System.Text.Encoding.UTF8)
        For i As Integer = 1 To righe.Length - 1
            Dim p As Integer = righe(i).IndexOf(";"c)
            If p > 0 Then xTesti(CInt(righe(i).Substring(0, p))) = righe(i).Substring(p + 1)
        Next
    End Sub

    Default Public ReadOnly Property Item(ByVal key As Integer) As String
        Get
            Return Desc2(key)
        End Get
    End Property

    ''' <summary>
    ''' Il testo della chiave. Una chiave assente dà il suo numero: il testo resta non vuoto e
    ''' diverso per ogni chiave (PerformanceTOT confronta ErrorCode con "" e con Desc2(2155) /
    ''' Desc2(2156)), e la voce mancante si vede a video.
    ''' </summary>
    Public Function Desc2(ByVal key As Integer) As String
        Dim t As String = Nothing
        If xTesti.TryGetValue(key, t) Then Return t
        Return key.ToString
    End Function
End Class
