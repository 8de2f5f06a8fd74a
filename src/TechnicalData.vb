''' <summary>
''' La scheda tecnica di un compressore: dimensioni, attacchi, legenda, dati di targa e rumorosità.
''' </summary>
Public Class TechnicalData
    Private xPar As New List(Of Double)
    Public Name As String = ""
    Public Drawing2D As String = ""
    Public Val_suc_mm As String = ""
    Public Val_dis_mm As String = ""
    Public Val_liq_mm As String = ""
    Public Val_suc_inch As String = ""
    Public Val_dis_inch As String = ""
    Public Val_liq_inch As String = ""
    Public Displacement(1) As Double
    Public RPM As Double
    Public RPM_60Hz As Double
    Public Piston(1) As Double
    Public Weight As Double
    Public OilName As String = ""
    Public OilCharge As Double
    Public PSS(1) As Double
    Public PSS_UL(1) As Double
    Public LegendDesc As New List(Of String)
    Public LegendCode As New List(Of Integer)
    Public SPL As New List(Of Double)
    Public SPLDesc As New List(Of Integer)
    Public Drawing_Attacchi As New List(Of String)

    Default Public ReadOnly Property Parametro(ByVal i As Integer) As Double
        Get
            If i < xPar.Count Then Return xPar(i)
            Return 0
        End Get
    End Property

    Public ReadOnly Property LegendCount As Integer
        Get
            Return LegendDesc.Count
        End Get
    End Property

    Public ReadOnly Property SPLCount As Integer
        Get
            Return SPL.Count
        End Get
    End Property

    Public Sub CreateData(ByVal dbFolder As String, ByVal keyComp As Integer, ByVal table As String)
    End Sub

    Public Function SoundPressureLevel(ByVal i As Integer, ByVal distance As Double) As Double
        Return CalcSoundPressureLEvel(SPL(i), distance)
    End Function

    Public Function CalcSoundPressureLEvel(ByVal Lw As Double, ByVal distance As Double) As Double
        Return Lw
    End Function
End Class
