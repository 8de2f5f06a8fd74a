''' <summary>
''' Un'unità di misura: converte tra il valore interno e quello mostrato.
''' Valori interni: 0 kW, 1 kW, 2 kg/h, 3 m³/h, 5 °C, 6 K, 7 bar assoluti, 8 rpm, 9 Hz, 10 A,
''' 11 kg, 12 dm³, 13 m, 15 W/W; 16 porta solo l'etichetta "50 Hz" / "60 Hz".
''' </summary>
Public Class UnitaMisura
    Public Unità As String = ""
    Private xIndice As Integer

    ' mostrato = interno × Fattore + Offset, con Decimali cifre in CustomUMs. La riga si cerca
    ' per indice e nome, così "°F" vale con l'offset per le temperature (5) e senza per le
    ' differenze (6). Un nome che non c'è converte 1:1.
    Private Shared ReadOnly xTabella() As (Indice As Integer, Nome As String, Fattore As Double, Offset As Double, Decimali As Integer) = {
        (0, "kW", 1, 0, 2), (0, "W", 1000, 0, 0), (0, "Btu/h", 3412.142, 0, 0), (0, "TR", 1 / 3.516853, 0, 2), (0, "kcal/h", 859.845, 0, 0),
        (1, "kW", 1, 0, 2), (1, "W", 1000, 0, 0), (1, "hp", 1.341022, 0, 2),
        (2, "kg/h", 1, 0, 1), (2, "kg/s", 1 / 3600, 0, 4), (2, "lb/h", 2.204623, 0, 1), (2, "lb/min", 2.204623 / 60, 0, 2),
        (3, "m³/h", 1, 0, 2), (3, "cfm", 0.5885778, 0, 1), (3, "ft³/h", 35.31467, 0, 1), (3, "l/s", 1 / 3.6, 0, 2),
        (5, "°C", 1, 0, 1), (5, "°F", 1.8, 32, 1), (5, "K", 1, 273.15, 1),
        (6, "K", 1, 0, 1), (6, "°F", 1.8, 0, 1), (6, "°R", 1.8, 0, 1),
        (7, "bar", 1, 0, 2), (7, "psi", 14.50377, 0, 1), (7, "kPa", 100, 0, 0), (7, "MPa", 0.1, 0, 3),
        (8, "rpm", 1, 0, 0), (9, "Hz", 1, 0, 0), (10, "A", 1, 0, 1),
        (11, "kg", 1, 0, 1), (11, "lb", 2.204623, 0, 1),
        (12, "dm³", 1, 0, 2), (12, "l", 1, 0, 2), (12, "ft³", 0.03531467, 0, 3), (12, "gal", 0.2641721, 0, 2),
        (13, "m", 1, 0, 3), (13, "cm", 100, 0, 1), (13, "mm", 1000, 0, 0), (13, "in", 39.37008, 0, 2), (13, "ft", 3.28084, 0, 3),
        (15, "W/W", 1, 0, 2), (15, "Btu/Wh", 3.412142, 0, 2)}

    ''' <summary>
    ''' Le 17 unità (0…16) con l'unità mostrata che DB/UnitaMisura.txt nomina per ogni indice
    ''' (intestazione, poi "indice;unità;grandezza"). Un indice assente resta senza nome e 1:1.
    ''' </summary>
    Public Shared Function Carica(ByVal dbFolder As String) As UnitaMisura()
        Dim um(16) As UnitaMisura
        For i As Integer = 0 To 16
            um(i) = New UnitaMisura With {.xIndice = i}
        Next
        Dim righe() As String = IO.File.ReadAllLines(dbFolder.TrimEnd("/"c, "\"c) & "/UnitaMisura.txt", System.Text.Encoding.UTF8)
        For i As Integer = 1 To righe.Length - 1
            Dim campi() As String = righe(i).Split(";"c)
            If campi.Length > 1 Then um(CInt(campi(0))).Unità = campi(1).Trim
        Next
        Return um
    End Function

    Private Function Voce() As (Fattore As Double, Offset As Double, Decimali As Integer)
        For Each v In xTabella
            If v.Indice = xIndice AndAlso v.Nome = Unità Then Return (v.Fattore, v.Offset, v.Decimali)
        Next
        Return (1, 0, 2)
    End Function

    ''' <summary>Valore interno → valore nell'unità mostrata.</summary>
    Public Function CustomUM(ByVal x As Double) As Double
        With Voce()
            Return x * .Fattore + .Offset
        End With
    End Function

    ''' <summary>
    ''' Come CustomUM, arrotondato alle cifre dell'unità e seguito dall'unità: le tabelle lo
    ''' mettono in una cella senza altra unità (es. "0.650 m", "19.0 bar").
    ''' </summary>
    Public Function CustomUMs(ByVal x As Double) As String
        Return (CustomUM(x).ToString("F" & Voce().Decimali) & " " & Unità).TrimEnd
    End Function

    ''' <summary>Valore nell'unità mostrata → valore interno.</summary>
    Public Function ReverseCustomUM(ByVal x As Double) As Double
        With Voce()
            Return (x - .Offset) / .Fattore
        End With
    End Function
End Class
