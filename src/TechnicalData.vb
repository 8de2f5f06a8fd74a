''' <summary>
''' La scheda tecnica di un compressore: dimensioni, attacchi, legenda, dati di targa e rumorosità.
''' </summary>
Public Class TechnicalData
    Private xPar As New List(Of Double)
    Private xAttacchi As New List(Of String)
    Public Name As String = ""
    Public Drawing2D As String = ""
    Public Val_suc_mm As String = ""
    Public Val_dis_mm As Double
    Public Val_liq_mm As Double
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

    ''' <summary>
    ''' Parametri del disegno: 0…13 le quote A…N in mm, da 14 in poi gli altri parametri nell'ordine
    ''' dei codici di legenda a più lettere; oltre la fine vale 0.
    ''' </summary>
    Default Public ReadOnly Property Parametro(ByVal i As Integer) As Double
        Get
            If i < xPar.Count Then Return xPar(i)
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Gli attacchi del disegno nell'ordine dei codici di legenda che non sono parametri; "" è un
    ''' posto saltato, oltre la fine vale "-".
    ''' </summary>
    Public ReadOnly Property Drawing_Attacchi(ByVal i As Integer) As String
        Get
            If i < xAttacchi.Count Then Return xAttacchi(i)
            Return "-"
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

    ''' <summary>
    ''' Carica la scheda del compressore keyComp da DB/table_Tec.txt. La legenda è "codice:chiave"
    ''' separati da spazi (chiave del dizionario), gli attacchi sono separati da "|", le coppie
    ''' (Displacement, Piston, PSS, PSS_UL) e i livelli sonori da spazi.
    ''' </summary>
    Public Sub CreateData(ByVal dbFolder As String, ByVal keyComp As Integer, ByVal table As String)
        Dim r As Dictionary(Of String, String) = LetturaDB.Leggi(dbFolder, table & "_Tec.txt").Find(Function(x) CInt(x("Key")) = keyComp)
        If r Is Nothing Then Return
        Name = r("Name")
        Drawing2D = r("Drawing2D")
        xPar = LetturaDB.Numeri(r("Parametri"))
        For Each voce As String In r("Legenda").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            LegendDesc.Add(voce.Split(":"c)(0))
            LegendCode.Add(CInt(voce.Split(":"c)(1)))
        Next
        xAttacchi = r("Attacchi").Split("|"c).Select(Function(s) s.Trim).ToList
        Val_suc_mm = r("Val_suc_mm")
        Val_dis_mm = LetturaDB.Num(r("Val_dis_mm"))
        Val_liq_mm = LetturaDB.Num(r("Val_liq_mm"))
        Val_suc_inch = r("Val_suc_inch")
        Val_dis_inch = r("Val_dis_inch")
        Val_liq_inch = r("Val_liq_inch")
        Coppia(r("Displacement"), Displacement)
        RPM = LetturaDB.Num(r("RPM"))
        RPM_60Hz = LetturaDB.Num(r("RPM_60Hz"))
        Coppia(r("Piston"), Piston)
        Weight = LetturaDB.Num(r("Weight"))
        OilName = r("OilName")
        OilCharge = LetturaDB.Num(r("OilCharge"))
        Coppia(r("PSS"), PSS)
        Coppia(r("PSS_UL"), PSS_UL)
        SPL = LetturaDB.Numeri(r("SPL"))
        SPLDesc = LetturaDB.Numeri(r("SPLDesc")).Select(Function(d) CInt(d)).ToList
        ' SPL(0) e SPL(1) sono letti sempre
        Do While SPL.Count < 2 : SPL.Add(0) : SPLDesc.Add(0) : Loop
    End Sub

    Private Shared Sub Coppia(ByVal testo As String, ByVal v() As Double)
        Dim n As List(Of Double) = LetturaDB.Numeri(testo)
        For i As Integer = 0 To Math.Min(1, n.Count - 1)
            v(i) = n(i)
        Next
    End Sub

    Public Function SoundPressureLevel(ByVal i As Integer, ByVal distance As Double) As Double
        Return CalcSoundPressureLEvel(SPL(i), distance)
    End Function

    ''' <summary>
    ''' Pressione sonora dB(A) a distance m dalla potenza sonora Lw, in campo libero su piano
    ''' riflettente (emisfera): Lp = Lw − 10·log10(2π r²), a un decimale.
    ''' </summary>
    Public Function CalcSoundPressureLEvel(ByVal Lw As Double, ByVal distance As Double) As Double
        Return Math.Round(Lw - 10 * Math.Log10(2 * Math.PI * distance * distance), 1)
    End Function
End Class
