''' <summary>
''' Le unità condensanti ad aria della famiglia scelta, con i loro compressori, condensatori e ventilatori.
''' </summary>
Public Class ListAirCondensingUnits
    Private xList As New List(Of AirCondensingUnit)
    Public Compressori As New ListWelrevioCompressors
    Public Condensatori As New ListCondensatori
    Public Ventilatori As New ListVentilatori

    Public Sub Carica(ByVal dbFolder As String, ByVal famiglia As FamigliaUnità)
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return xList.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal i As Integer) As AirCondensingUnit
        Get
            Return xList(i)
        End Get
    End Property
End Class

Public Class AirCondensingUnit
    Public Nome As String = ""
    Public KeySeries As Integer
    Public Drawing2D As String = ""
    Public Lunghezza As Double
    Public Larghezza As Double
    Public Altezza As Double
    Public LunghezzaBase As Double
    Public AltezzaCond As Double
    Public Interasse_F As Double
    Public Interasse_G As Double
    Public HousingLunghezza As Double
    Public HousingLarghezza As Double
    Public HousingAltezza As Double
    Public HousingPeso As Double
    Public Peso As Double
    Public RubAsp As Double
    Public RubLiq As Double
    Public RubAspInch As String = ""
    Public RubLiqInch As String = ""
    Public KeyCond_1 As Integer
    Public KeyVent_1 As Integer
    Public nVent As Integer
    Public RicName As String = ""
    Public RicVolume As Double
    Public NoisePowerLevel As Double
    Public velRatedKey As Integer
End Class

Public Class ListCondensatori
    Private xList As New List(Of Condensatore)
    Default Public ReadOnly Property Item(ByVal k As Integer, ByVal mode As String) As Condensatore
        Get
            Return xList.Find(Function(c) c.Key = k)
        End Get
    End Property
End Class

Public Class Condensatore
    Public Key As Integer
    Public Volume As Double
    Public UA As Double
End Class

Public Class ListVentilatori
    Private xList As New List(Of Ventilatore)
    Default Public ReadOnly Property Item(ByVal k As Integer, ByVal mode As String) As Ventilatore
        Get
            Return xList.Find(Function(v) v.Key = k)
        End Get
    End Property
End Class

Public Class Ventilatore
    Public Key As Integer
    Public Volume_flow As Double
    Public PowerSupply As String = ""
    Public NomPower_50Hz As Double
    Public NomPower_60Hz As Double
    Public NomCurrent_50Hz As Double
    Public NomCurrent_60Hz As Double
End Class
