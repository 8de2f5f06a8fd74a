''' <summary>
''' Il dizionario della lingua corrente: i testi dell'interfaccia e delle stampe per chiave.
''' </summary>
Public Class GestioneLingua
    Private xTesti As New Dictionary(Of Integer, String)

    Default Public ReadOnly Property Item(ByVal key As Integer) As String
        Get
            Return Desc2(key)
        End Get
    End Property

    Public Function Desc2(ByVal key As Integer) As String
        Dim t As String = ""
        xTesti.TryGetValue(key, t)
        Return t
    End Function
End Class
