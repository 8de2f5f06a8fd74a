''' <summary>
''' Un'unità di misura: converte tra il valore interno e quello mostrato.
''' </summary>
Public Class UnitaMisura
    Public Unità As String = ""

    Public Function CustomUM(ByVal x As Double) As Double
        Return x
    End Function

    Public Function CustomUMs(ByVal x As Double) As String
        Return CustomUM(x).ToString
    End Function

    Public Function ReverseCustomUM(ByVal x As Double) As Double
        Return x
    End Function
End Class
