''' <summary>
''' Un compressore della famiglia caricata: inviluppo, motori, limiti di velocità e polinomi.
''' Le liste dei limiti sono coppie Te/Tc (per il tipo "TK" Tc è la pressione del gas-cooler in
''' bar); una coppia con Te = Tc è un posto vuoto. Le varianti _eco_ hanno sempre tanti punti
''' quanti la lista normale, e le linee di parzializzazione almeno due.
''' </summary>
Public Class Compressor
    Public Key As Integer
    Public CName As String = ""
    Public Type As String = "SK"
    Public MotorConnessione As String = ""
    Public Te_limit As New List(Of Double)
    Public Tc_limit As New List(Of Double)
    Public Te_eco_limit As New List(Of Double)
    Public Tc_eco_limit As New List(Of Double)
    Public Te_Cooling_limit As New List(Of Double)
    Public Tc_Cooling_limit As New List(Of Double)
    Public Te_eco_Cooling_limit As New List(Of Double)
    Public Tc_eco_Cooling_limit As New List(Of Double)
    Public Te_Inj_limit As New List(Of Double)
    Public Tc_Inj_limit As New List(Of Double)
    Public Te_eco_Inj_limit As New List(Of Double)
    Public Tc_eco_Inj_limit As New List(Of Double)
    Public Te_Purple_limit As New List(Of Double)
    Public Tc_Purple_limit As New List(Of Double)
    Public Te_Green_limit As New List(Of Double)
    Public Tc_Green_limit As New List(Of Double)
    Public Te_Maroon_limit As New List(Of Double)
    Public Tc_Maroon_limit As New List(Of Double)
    Public Te_eco_Purple_limit As New List(Of Double)
    Public Tc_eco_Purple_limit As New List(Of Double)
    Public Te_eco_Green_limit As New List(Of Double)
    Public Tc_eco_Green_limit As New List(Of Double)
    Public Te_eco_Maroon_limit As New List(Of Double)
    Public Tc_eco_Maroon_limit As New List(Of Double)
    Public FreqEnable As Boolean
    Public SpeedEnable As Boolean
    Public MinFrequency As Double
    Public MaxFrequency As Double
    Public MinSpeed As Double
    Public MaxSpeed As Double
    Public NomSpeed As Double
    Public Speed60Hz As Double
    Public GestioneInverter As Integer
    Public PistNum As Integer
    Public MotorVoltage As String = ""
    Public MRA As Double
    Public LRA(1) As Double
    Public ConnectionDraw As String = ""
    Public ConnectionPDF As String = ""
    Public HasEco As Boolean
    Public PolySH As Double = 10
    Public PolySC As Double
    Private xMotorFactor As Double = 1
    Friend Motori As New List(Of MotoreCompressore)
    Friend Giunti As New List(Of MotoreGiuntoCoprigiunto)
    ' coefficienti EN 12900 per "refrigerante|eco|grandezza"
    Friend Polinomi As New Dictionary(Of String, Double())

    ''' <summary>
    ''' I 10 coefficienti EN 12900 (C1…C10) della grandezza (0 resa W, 1 potenza W, 2 corrente A,
    ''' 3 portata kg/h, a 50 Hz) per il refrigerante; Nothing se il compressore non ne ha.
    ''' </summary>
    Public Function Coefficienti(ByVal refrigerant As String, ByVal grandezza As Integer, Optional ByVal eco As Boolean = False) As Double()
        Dim c() As Double = Nothing
        Polinomi.TryGetValue(ChiavePolinomio(refrigerant, eco, grandezza), c)
        Return c
    End Function

    Friend Shared Function ChiavePolinomio(ByVal refrigerant As String, ByVal eco As Boolean, ByVal grandezza As Integer) As String
        Return refrigerant & "|" & If(eco, "1", "0") & "|" & grandezza
    End Function

    ''' <summary>
    ''' Le connessioni dei motori adatti all'alimentazione (es. "460/3/60" → "DOL UL", "PWS UL").
    ''' </summary>
    Public Function MotorConnections(ByVal pSupDisp As String) As List(Of String)
        Return Motori.Where(Function(m) m.Alimentazione = pSupDisp).Select(Function(m) m.Connessione).Distinct.ToList
    End Function

    Public ReadOnly Property Cooling_Limit_Count As Integer
        Get
            Return Te_Cooling_limit.Count
        End Get
    End Property

    Public ReadOnly Property Inj_Limit_Count As Integer
        Get
            Return Te_Inj_limit.Count
        End Get
    End Property

    ''' <summary>1 a 50 Hz, 1.2 a 60 Hz: il motore dell'ultimo MotorCk riuscito.</summary>
    Public ReadOnly Property MotorFactor As Double
        Get
            Return xMotorFactor
        End Get
    End Property

    Public ReadOnly Property MotorCount As Integer
        Get
            Return Motori.Count
        End Get
    End Property

    Public ReadOnly Property MotoreGiuntoCoprigiuntoCount As Integer
        Get
            Return Giunti.Count
        End Get
    End Property

    Public ReadOnly Property MotoreGiuntoCoprigiuntoItem(ByVal i As Integer) As MotoreGiuntoCoprigiunto
        Get
            Return Giunti(i)
        End Get
    End Property

    ''' <summary>
    ''' Cerca il motore per la descrizione "alimentazione/connessione" (es. "460/3/60/PWS UL"): se
    ''' c'è ne copia i dati (fattore, tensione, MRA, LRA, schema e PDF di collegamento) e dà True;
    ''' altrimenti il fattore torna 1 e dà False.
    ''' </summary>
    Public Function MotorCk(ByVal power_supply As String) As Boolean
        Dim m As MotoreCompressore = Motori.Find(Function(x) x.Alimentazione & "/" & x.Connessione = power_supply)
        If m Is Nothing Then
            xMotorFactor = 1
            Return False
        End If
        xMotorFactor = If(m.Alimentazione.EndsWith("/60"), 1.2, 1)
        MotorVoltage = m.Tensione
        MRA = m.MRA
        LRA(0) = m.LRA(0)
        LRA(1) = m.LRA(1)
        ConnectionDraw = m.Schema
        ConnectionPDF = m.PDF
        Return True
    End Function

    ''' <summary>
    ''' Gli estremi dell'inviluppo (normale ed economizzato), saltando i posti vuoti.
    ''' </summary>
    Public Sub CalcLimEstremi(ByRef TeMin As Double, ByRef TeMax As Double, ByRef TcMin As Double, ByRef TcMax As Double)
        TeMin = Double.MaxValue : TeMax = Double.MinValue
        TcMin = Double.MaxValue : TcMax = Double.MinValue
        For Each lim As List(Of Double)() In {New List(Of Double)() {Te_limit, Tc_limit}, New List(Of Double)() {Te_eco_limit, Tc_eco_limit}}
            For i As Integer = 0 To lim(0).Count - 1
                If lim(0)(i) <> lim(1)(i) Then
                    TeMin = Math.Min(TeMin, lim(0)(i)) : TeMax = Math.Max(TeMax, lim(0)(i))
                    TcMin = Math.Min(TcMin, lim(1)(i)) : TcMax = Math.Max(TcMax, lim(1)(i))
                End If
            Next
        Next
    End Sub
End Class

Public Class MotoreGiuntoCoprigiunto
    Public kWMotore As Double
    Public AlberoMotore As Double
    Public AlberoComp As Double
    Public Giunto As String = ""
    Public Coprigiunto As String = ""
End Class

''' <summary>
''' Un motore del compressore: alimentazione ("400/3/50"), connessione ("DOL", "PWS UL" …) e dati.
''' </summary>
Friend Class MotoreCompressore
    Public Alimentazione As String = ""
    Public Connessione As String = ""
    Public Tensione As String = ""
    Public MRA As Double
    Public LRA(1) As Double
    Public Schema As String = ""
    Public PDF As String = ""
End Class
