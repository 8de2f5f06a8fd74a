''' <summary>
''' Una combinazione di compressori: condizioni di funzionamento, risultati del calcolo a velocità
''' fissa (FS) e variabile (VS).
''' </summary>
Public Class Performance
    Public CName As String = ""
    Public COP_FS As Double
    Public Certified_FS As String = ""
    Public Certified_VS As String = ""
    Public Compressor As Integer
    Public CondenserCapacity_FS As Double
    Public CondenserCapacity_VS As Double
    Public CoolingCapacity_Eco_FS As Double
    Public CoolingCapacity_Eco_VS As Double
    Public CoolingCapacity_FS As Double
    Public CoolingCapacity_Ref_FS As Double
    Public CoolingCapacity_Ref_VS As Double
    Public CoolingCapacity_VS As Double
    Public Current_FS As Double
    Public Current_VS As Double
    Public ErrorCode As String = ""
    Public Error_I_FS As Integer
    Public Error_I_VS As Integer
    Public EvOH As Double
    Public EvOH_Perc As Double
    Public EvaporatorCapacity_FS As Double
    Public EvaporatorCapacity_VS As Double
    Public FS As Integer
    Public Flag_EvOH As Integer
    Public Flag_OH As Integer
    Public Flag_OilCooler As Integer
    Public Flag_SC As Integer
    Public Frequency As Double
    Public FrequencyDescription_FS As String = ""
    Public FrequencyDescription_VS As String = ""
    Public HeatingCapacity_FS As Double
    Public HeatingCapacity_VS As Double
    Public LimitCkOFF As Boolean
    Public MassFlow_Asp_FS As Double
    Public MassFlow_Asp_VS As Double
    Public MassFlow_Inj_FS As Double
    Public MassFlow_Inj_VS As Double
    Public MassFlow_Mand_FS As Double
    Public MassFlow_Mand_VS As Double
    Public Mode As enuMode
    Public MotorAlimentazione As String = ""
    Public MotorConnessione As String = ""
    Public MotorDescription As String = ""
    Public MotorDescription_VPFS As String = ""
    Public OH As Double
    Public OilCoolerOutletTemp_FS As Double
    Public OilCoolerOutletTemp_VS As Double
    Public OilCoolingCapacity_FS As Double
    Public OilCoolingCapacity_VS As Double
    Public OilMassFlow As Double
    Public OilMaxTemp As Double
    Public OperatingModeDescription_FS As String = ""
    Public OperatingModeDescription_VS As String = ""
    Public Pgc As Double
    Public PowerInput_FS As Double
    Public PowerInput_VS As Double
    Public Q_Target As Double
    Public Ratio As Double
    Public Ratio_FS As Double
    Public Ratio_VS As Double
    Public ReferanceT As Integer
    Public Refrigerant As String = ""
    Public RefrigerantDensity As Double
    Public SC As Double
    Public StepValue As Double = 100
    Public SuggestedMotor_FS As String = ""
    Public SuggestedMotor_VS As String = ""
    Public TEco_Sat As Double
    Public TOil_isHigh_FS As Boolean
    Public TOil_isHigh_VS As Boolean
    Public Tasp As Double
    Public Tc As Double
    Public Tdis_FS As Double
    Public Tdis_isHigh_FS As Boolean
    Public Tdis_isHigh_VS As Boolean
    Public Tdis_isLow_FS As Boolean
    Public Tdis_isLow_VS As Boolean
    Public Te As Double
    Public TgcOut As Double
    Public Tliq As Double
    Public TransMode As Integer
    Public UL_ID As String = ""
    Public VS As Integer
    Public WithMotor As Boolean
    Public isEco As Integer
    Public pCond As Double
    Public pEco_Sat As Double
    Public pEvap As Double

    ''' <summary>Temperatura ambiente (°C) delle unità condensanti ad aria.</summary>
    Public Ta As Double
    ''' <summary>UA (W/K) del condensatore alla velocità dei ventilatori; se &gt; 0 Tc si ricava da Ta.</summary>
    Public UA_Cond As Double
    Private xPunti As New Dictionary(Of String, PuntoCiclo)

    ' Il liquido esce dall'economizzatore a TEco_Sat + 5 K; il vapore iniettato ha 5 K di surriscaldamento.
    Private Const DeltaTEco As Double = 5
    ' L'olio si scalda di 20 K nel compressore; calore specifico in kJ/(kg K).
    Private Const DeltaTOil As Double = 20
    Private Const CpOil As Double = 2
    ' Surriscaldamento minimo di mandata (K) sotto il quale Tdis è bassa.
    Private Const OHMandataMin As Double = 10

    ''' <summary>
    ''' Punti del ciclo: "1FS"/"1VS" aspirazione, "2FS"/"2VS" mandata, "3FS"/"3VS" uscita
    ''' condensatore (o gas-cooler); T in °C, P in bar, H in kJ/kg.
    ''' </summary>
    Default Public ReadOnly Property Punto(ByVal nome As String) As PuntoCiclo
        Get
            If Not xPunti.ContainsKey(nome) Then xPunti(nome) = New PuntoCiclo
            Return xPunti(nome)
        End Get
    End Property

    ''' <summary>
    ''' Calcola le prestazioni dai polinomi EN 12900 di comp: le unità FS alla frequenza di rete
    ''' (MotorFactor) e al gradino StepValue, le unità VS alla loro Frequency. Fuori dall'inviluppo
    ''' (se LimitCkOFF è False) ErrorCode diventa "10" e i risultati restano a zero. Con UA_Cond
    ''' &gt; 0, Tc è quella per cui il calore al condensatore vale UA_Cond·(Tc − Ta).
    ''' </summary>
    Public Sub Calcola(ByVal comp As Compressor)
        AzzeraRisultati()

        If UA_Cond > 0 Then
            ' Bisezione: il calore al condensatore scende con Tc, UA·(Tc − Ta) sale.
            Dim a As Double = Ta, b As Double = Ta + 50
            For i As Integer = 1 To 40
                Tc = (a + b) / 2
                CalcolaPunto(comp)
                If If(FS > 0, CondenserCapacity_FS, CondenserCapacity_VS) * 1000 > UA_Cond * (Tc - Ta) Then a = Tc Else b = Tc
            Next
            Tc = (a + b) / 2
            AzzeraRisultati()
        End If

        Condizioni(comp)
        Dim eco As Boolean = isEco <> 0
        ' L'inviluppo dei TK ha in ordinata la pressione lato alta (bar).
        Dim Y As Double = If(comp.Type = "TK", pCond, Tc)
        If Not LimitCkOFF Then
            If eco Then
                If Not Dentro(comp.Te_eco_limit, comp.Tc_eco_limit, Te, Y) Then ErrorCode = "10"
            Else
                If Not Dentro(comp.Te_limit, comp.Tc_limit, Te, Y) Then ErrorCode = "10"
            End If
        End If
        If ErrorCode <> "" Then Exit Sub

        CalcolaPunto(comp)

        ' Zona in cui serve raffreddamento aggiuntivo.
        If eco Then
            If Dentro(comp.Te_eco_Cooling_limit, comp.Tc_eco_Cooling_limit, Te, Y) Then Error_I_FS = 2
        Else
            If Dentro(comp.Te_Cooling_limit, comp.Tc_Cooling_limit, Te, Y) Then Error_I_FS = 2
        End If
        Error_I_VS = Error_I_FS
    End Sub

    ''' <summary>Temperatura (°C) a pCond con entalpia h (kJ/kg).</summary>
    Public Function CalcTdis(ByVal h As Double) As Double
        Return LibreriaRefrigerante.T_ph(Refrigerant, pCond * 100000.0, h * 1000) - 273.15
    End Function

    ''' <summary>
    ''' Pressioni (bar) e condizioni ricavate: Tasp o OH, EvOH dalla percentuale di OH, Tliq o SC
    ''' (sottoraffreddamento sotto la temperatura di bolla).
    ''' </summary>
    Private Sub Condizioni(ByVal comp As Compressor)
        pEvap = LibreriaRefrigerante.p_D(Refrigerant, Te + 273.15) / 100000.0
        If comp.Type = "TK" And TransMode = 1 Then
            pCond = Pgc
        Else
            pCond = LibreriaRefrigerante.p_D(Refrigerant, Tc + 273.15) / 100000.0
            Dim Tb As Double = LibreriaRefrigerante.T_B(Refrigerant, pCond * 100000.0) - 273.15
            If Flag_SC = 0 Then
                Tliq = Tb - SC
            Else
                SC = Tb - Tliq
            End If
        End If
        If Flag_OH = 0 Then
            Tasp = Te + OH
        Else
            OH = Tasp - Te
        End If
        If Flag_EvOH <> 0 Then EvOH = OH * EvOH_Perc / 100
    End Sub

    ''' <summary>
    ''' Il calcolo a (Te, Tc) senza controllo dell'inviluppo. La portata è quella del polinomio
    ''' corretta col rapporto delle densità in aspirazione; la resa è portata × (h aspirazione −
    ''' h liquido), quella dell'evaporatore usa h all'uscita dell'evaporatore (Te + EvOH).
    ''' </summary>
    Private Sub CalcolaPunto(ByVal comp As Compressor)
        Dim ref As String = Refrigerant
        Dim eco As Boolean = isEco <> 0
        Dim trans As Boolean = comp.Type = "TK" And TransMode = 1
        Condizioni(comp)
        Dim pe As Double = pEvap * 100000.0, pc As Double = pCond * 100000.0

        ' Polinomi a 50 Hz: S = Te, D = Tc (SK) o pressione lato alta in bar (TK).
        Dim D As Double = If(comp.Type = "TK", pCond, Tc)
        Dim Q0 As Double = Poly(comp.Coefficienti(ref, 0, eco), Te, D) / 1000
        Dim P0 As Double = Poly(comp.Coefficienti(ref, 1, eco), Te, D) / 1000
        Dim I0 As Double = Poly(comp.Coefficienti(ref, 2, eco), Te, D)
        Dim M0 As Double = Poly(comp.Coefficienti(ref, 3, eco), Te, D)

        ' Aspirazione reale e di riferimento (PolySH), uscita evaporatore.
        Dim rhoRif As Double = LibreriaRefrigerante.rho_V(ref, pe, Te + comp.PolySH + 273.15)
        RefrigerantDensity = LibreriaRefrigerante.rho_V(ref, pe, Tasp + 273.15)
        Dim h1 As Double = LibreriaRefrigerante.h_V(ref, pe, Tasp + 273.15) / 1000
        Dim h5 As Double = LibreriaRefrigerante.h_V(ref, pe, Te + EvOH + 273.15) / 1000

        ' Liquido all'uscita del condensatore (o gas-cooler): h3; alla valvola: h4.
        Dim h3, T3 As Double
        If trans Then
            T3 = TgcOut
            h3 = LibreriaRefrigerante.h_V(ref, pc, TgcOut + 273.15) / 1000
        Else
            T3 = Tliq
            h3 = LibreriaRefrigerante.h_L(ref, Tliq + 273.15) / 1000
        End If
        Dim h4 As Double = h3
        Dim rInj As Double = 0, hInj As Double = 0
        If eco Then
            ' Pressione intermedia: media geometrica di evaporazione e condensazione.
            pEco_Sat = Math.Sqrt(pEvap * pCond)
            TEco_Sat = LibreriaRefrigerante.T_D(ref, pEco_Sat * 100000.0) - 273.15
            h4 = LibreriaRefrigerante.h_L(ref, TEco_Sat + DeltaTEco + 273.15) / 1000
            hInj = LibreriaRefrigerante.h_V(ref, pEco_Sat * 100000.0, TEco_Sat + DeltaTEco + 273.15) / 1000
            ' Bilancio dello scambiatore: kg iniettati per kg aspirato.
            rInj = (h3 - h4) / (hInj - h3)
            If Flag_SC = 0 And Not trans Then Tliq = TEco_Sat + DeltaTEco
        Else
            pEco_Sat = 0
            TEco_Sat = 0
        End If

        Dim M As Double = M0 * RefrigerantDensity / rhoRif
        Dim Mm As Double = M * (1 + rInj)

        ' Mandata: tutta la potenza va nel gas; il refrigeratore d'olio porta la mandata a OilMaxTemp.
        Dim h2 As Double = (M * h1 + M * rInj * hInj + P0 * 3600) / Mm
        Tdis_FS = CalcTdis(h2)
        ' Come nel totale di PerformanceTOT.DefineTotal.
        If ref = "R407F" Then Tdis_FS += 3
        Dim Qoil As Double = 0
        If Flag_OilCooler <> 0 And Tdis_FS > OilMaxTemp Then
            Dim h2c As Double = LibreriaRefrigerante.h_V(ref, pc, OilMaxTemp + 273.15) / 1000
            Qoil = Mm * (h2 - h2c) / 3600
            h2 = h2c
            Tdis_FS = OilMaxTemp
        End If
        For Each v As String In {"FS", "VS"}
            Me("1" & v).T = Tasp : Me("1" & v).P = pEvap : Me("1" & v).H = h1
            Me("2" & v).T = Tdis_FS : Me("2" & v).P = pCond : Me("2" & v).H = h2
            Me("3" & v).T = T3 : Me("3" & v).P = pCond : Me("3" & v).H = h3
        Next
        Tdis_isHigh_FS = Tdis_FS > OilMaxTemp
        Tdis_isLow_FS = Not trans AndAlso Tdis_FS - LibreriaRefrigerante.T_D(ref, pc) + 273.15 < OHMandataMin
        TOil_isHigh_FS = Qoil > 0
        Tdis_isHigh_VS = Tdis_isHigh_FS : Tdis_isLow_VS = Tdis_isLow_FS : TOil_isHigh_VS = TOil_isHigh_FS
        If Qoil > 0 Then
            OilCoolerOutletTemp_FS = OilMaxTemp - DeltaTOil
            OilCoolerOutletTemp_VS = OilCoolerOutletTemp_FS
        End If

        ' FS: frequenza di rete del motore (MotorFactor 1 a 50 Hz, 1.2 a 60 Hz) e gradino.
        ' VS: Frequency in Hz, o in giri/min per i compressori a velocità variabile.
        Dim fFS As Double = 1
        If comp.MotorCk(MotorDescription) Then fFS = comp.MotorFactor
        Dim kFS As Double = fFS * StepValue / 100
        Dim kVS As Double = Frequency / 50
        If comp.SpeedEnable And Not comp.FreqEnable Then kVS = Frequency / comp.NomSpeed

        CoolingCapacity_FS = M * (h1 - h4) / 3600 * kFS
        CoolingCapacity_VS = M * (h1 - h4) / 3600 * kVS
        EvaporatorCapacity_FS = M * (h5 - h4) / 3600 * kFS
        EvaporatorCapacity_VS = M * (h5 - h4) / 3600 * kVS
        CoolingCapacity_Ref_FS = Q0 * kFS
        CoolingCapacity_Ref_VS = Q0 * kVS
        CoolingCapacity_Eco_FS = M * (h3 - h4) / 3600 * kFS
        CoolingCapacity_Eco_VS = M * (h3 - h4) / 3600 * kVS
        PowerInput_FS = P0 * kFS
        PowerInput_VS = P0 * kVS
        Current_FS = I0 * kFS
        Current_VS = I0 * kVS
        MassFlow_Asp_FS = M * kFS
        MassFlow_Asp_VS = M * kVS
        MassFlow_Inj_FS = M * rInj * kFS
        MassFlow_Inj_VS = M * rInj * kVS
        MassFlow_Mand_FS = Mm * kFS
        MassFlow_Mand_VS = Mm * kVS
        CondenserCapacity_FS = Mm * (h2 - h3) / 3600 * kFS
        CondenserCapacity_VS = Mm * (h2 - h3) / 3600 * kVS
        HeatingCapacity_FS = CondenserCapacity_FS
        HeatingCapacity_VS = CondenserCapacity_VS
        OilCoolingCapacity_FS = Qoil * kFS
        OilCoolingCapacity_VS = Qoil * kVS
        ' Portata d'olio (kg/h) che asporta il calore scaldandosi di DeltaTOil.
        OilMassFlow = If(FS > 0, OilCoolingCapacity_FS, OilCoolingCapacity_VS) * 3600 / (CpOil * DeltaTOil)
        If Mode = enuMode.Heating Then
            COP_FS = HeatingCapacity_FS / PowerInput_FS
        Else
            COP_FS = EvaporatorCapacity_FS / PowerInput_FS
        End If

        FrequencyDescription_FS = CStr(Math.Round(50 * fFS))
        FrequencyDescription_VS = CStr(Frequency)
        OperatingModeDescription_FS = StepValue & " %" & If(eco, " ECO", "")
        OperatingModeDescription_VS = "100 %" & If(eco, " ECO", "")
        ' I polinomi sono certificati a 50 Hz e a pieno carico.
        Certified_FS = If(fFS = 1 And StepValue = 100, "Yes", "No")
        Certified_VS = If(Frequency = 50, "Yes", "No")
        MotorDescription_VPFS = MotorDescription
        If comp.MotorCount > 0 Then
            SuggestedMotor_FS = MotorDescription
            SuggestedMotor_VS = MotorDescription
        Else
            SuggestedMotor_FS = MotoreAdatto(comp, PowerInput_FS)
            SuggestedMotor_VS = MotoreAdatto(comp, PowerInput_VS)
        End If
    End Sub

    ''' <summary>Il più piccolo motore di accoppiamento (kW, come testo) che regge la potenza P.</summary>
    Private Shared Function MotoreAdatto(ByVal comp As Compressor, ByVal P As Double) As String
        Dim kW As Double = Double.MaxValue
        For i As Integer = 0 To comp.MotoreGiuntoCoprigiuntoCount - 1
            With comp.MotoreGiuntoCoprigiuntoItem(i)
                If .kWMotore >= P And .kWMotore < kW Then kW = .kWMotore
            End With
        Next
        If kW = Double.MaxValue Then Return ""
        Return kW.ToString
    End Function

    ''' <summary>Azzera risultati, errori e flag prima di un nuovo calcolo.</summary>
    Private Sub AzzeraRisultati()
        ErrorCode = ""
        Error_I_FS = 0 : Error_I_VS = 0
        CoolingCapacity_FS = 0 : CoolingCapacity_VS = 0
        EvaporatorCapacity_FS = 0 : EvaporatorCapacity_VS = 0
        CoolingCapacity_Ref_FS = 0 : CoolingCapacity_Ref_VS = 0
        CoolingCapacity_Eco_FS = 0 : CoolingCapacity_Eco_VS = 0
        PowerInput_FS = 0 : PowerInput_VS = 0
        Current_FS = 0 : Current_VS = 0
        MassFlow_Asp_FS = 0 : MassFlow_Asp_VS = 0
        MassFlow_Inj_FS = 0 : MassFlow_Inj_VS = 0
        MassFlow_Mand_FS = 0 : MassFlow_Mand_VS = 0
        CondenserCapacity_FS = 0 : CondenserCapacity_VS = 0
        HeatingCapacity_FS = 0 : HeatingCapacity_VS = 0
        OilCoolingCapacity_FS = 0 : OilCoolingCapacity_VS = 0
        OilCoolerOutletTemp_FS = 0 : OilCoolerOutletTemp_VS = 0
        OilMassFlow = 0
        COP_FS = 0 : Tdis_FS = 0
        Tdis_isHigh_FS = False : Tdis_isHigh_VS = False
        Tdis_isLow_FS = False : Tdis_isLow_VS = False
        TOil_isHigh_FS = False : TOil_isHigh_VS = False
        xPunti.Clear()
    End Sub

    ''' <summary>X = C1 + C2·S + C3·D + C4·S² + C5·S·D + C6·D² + C7·S³ + C8·D·S² + C9·S·D² + C10·D³.</summary>
    Private Shared Function Poly(ByVal c() As Double, ByVal S As Double, ByVal D As Double) As Double
        Return c(0) + c(1) * S + c(2) * D + c(3) * S * S + c(4) * S * D + c(5) * D * D +
            c(6) * S * S * S + c(7) * D * S * S + c(8) * S * D * D + c(9) * D * D * D
    End Function

    ''' <summary>
    ''' Vero se (x, y) è dentro il poligono dei punti (te(i), tc(i)); le coppie con te = tc sono
    ''' posti vuoti, e con meno di tre punti il poligono non c'è.
    ''' </summary>
    Private Shared Function Dentro(ByVal te As List(Of Double), ByVal tc As List(Of Double), ByVal x As Double, ByVal y As Double) As Boolean
        Dim px As New List(Of Double), py As New List(Of Double)
        For i As Integer = 0 To te.Count - 1
            If te(i) <> tc(i) Then px.Add(te(i)) : py.Add(tc(i))
        Next
        If px.Count < 3 Then Return False
        Dim d As Boolean = False
        Dim j As Integer = px.Count - 1
        For i As Integer = 0 To px.Count - 1
            ' Un punto su un lato o su un vertice è nei limiti.
            If Math.Abs((px(i) - px(j)) * (y - py(j)) - (py(i) - py(j)) * (x - px(j))) < 0.000001 AndAlso (x - px(i)) * (x - px(j)) <= 0 AndAlso (y - py(i)) * (y - py(j)) <= 0 Then Return True
            If (py(i) > y) <> (py(j) > y) AndAlso x < (px(j) - px(i)) * (y - py(i)) / (py(j) - py(i)) + px(i) Then d = Not d
            j = i
        Next
        Return d
    End Function
End Class

''' <summary>
''' Un punto del ciclo frigorifero.
''' </summary>
Public Class PuntoCiclo
    Public T As Double
    Public P As Double
    Public H As Double
End Class

Public Enum enuMode
    Cooling = 0
    Heating = 1
End Enum
