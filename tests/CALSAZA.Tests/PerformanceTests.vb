Imports CALSAZA

Public Class PerformanceTests
    ''' <summary>An entry at (Te, Tc) with 10 K suction superheat, 5 K of it in the evaporator.</summary>
    Private Shared Function Entrata(ByVal ref As String, ByVal Te As Double, ByVal Tc As Double) As Performance
        Return New Performance With {.Refrigerant = ref, .Te = Te, .Tc = Tc, .OH = 10, .EvOH = 5, .SC = 0,
                                     .FS = 1, .StepValue = 100, .OilMaxTemp = 140}
    End Function

    ''' <summary>
    ''' The main screen's default instance as DefineTotal reads it: dictionary, units, the loaded
    ''' family and the number of distinct names.
    ''' </summary>
    Private Shared Sub SchermataPrincipale(ByVal famiglia As ListWelrevioCompressors, ByVal nomi As Integer)
        Dim f As frmMainScreen = CALSAZA.My.MyProject.Forms.frmMainScreen
        f.gbDizionario = New GestioneLingua(DB)
        f.gbUM = UnitaMisura.Carica(DB)
        f.Compressori = famiglia
        f.contaCompName = nomi
    End Sub

    ''' <summary>A new entry of ciclo at Te -10, Tc 40 with 10 K suction superheat, 5 K of it in the evaporator.</summary>
    Private Shared Function Voce(ByVal ciclo As PerformanceTOT, ByVal ref As String, ByVal nome As String, ByVal motore As String) As Performance
        ciclo.AddSingleComp()
        Dim p As Performance = ciclo(ciclo.CountSingleComp)
        p.Refrigerant = ref : p.Te = -10 : p.Tc = 40 : p.OH = 10 : p.EvOH = 5 : p.OilMaxTemp = 140
        p.CName = nome
        p.MotorDescription = motore
        Return p
    End Function

    <Fact>
    Public Sub InsideTheEnvelopeGivesFiguresOutsideGivesError10()
        Dim k As Compressor = Compressori(110)(1101, "key")
        Dim p As Performance = Entrata("R404A", -10, 40)
        p.Calcola(k)
        Assert.Equal("", p.ErrorCode)
        Assert.Equal(0, p.Error_I_FS)
        Assert.InRange(p.CoolingCapacity_FS, 5, 100)
        Assert.InRange(p.COP_FS, 1, 5)
        Assert.Equal(LibreriaRefrigerante.p_D("R404A", 263.15) / 100000.0, p.pEvap, 9)
        ' No economizer and no oil cooler: the condenser rejects capacity plus power.
        Assert.Equal(p.CoolingCapacity_FS + p.PowerInput_FS, p.CondenserCapacity_FS, 6)
        Assert.Equal(p.CondenserCapacity_FS, p.HeatingCapacity_FS)

        p.Tc = 65
        p.Calcola(k)
        Assert.Equal("10", p.ErrorCode)
        Assert.Equal(0, p.CoolingCapacity_FS)
        ' The check is skipped when the field is unlocked.
        p.LimitCkOFF = True
        p.Calcola(k)
        Assert.Equal("", p.ErrorCode)
        Assert.True(p.CoolingCapacity_FS > 0)

        ' Inside the envelope and inside the additional-cooling zone.
        p.LimitCkOFF = False
        p.Te = -30
        p.Tc = 40
        p.Calcola(k)
        Assert.Equal("", p.ErrorCode)
        Assert.Equal(2, p.Error_I_FS)
        Assert.Equal(2, p.Error_I_VS)
    End Sub

    <Fact>
    Public Sub PointsOnTheEnvelopeLimitsAreInside()
        ' SH envelope: ... 12.5,60 12.5,30 ... (a vertical edge, then the top edge to -15,60).
        Dim k As Compressor = Compressori(110)(1101, "key")
        For Each punto In {(12.5, 40.0, ""), (0.0, 60.0, ""), (12.5, 60.0, ""), (12.6, 40.0, "10"), (0.0, 60.1, "10")}
            Dim p As Performance = Entrata("R404A", punto.Item1, punto.Item2)
            p.Calcola(k)
            Assert.Equal(punto.Item3, p.ErrorCode)
        Next
    End Sub

    <Fact>
    Public Sub SuperheatAndSubcoolingMoveCapacityAsPhysicsSays()
        Dim k As Compressor = Compressori(110)(1101, "key")
        Dim p As Performance = Entrata("R404A", -10, 40)
        p.Calcola(k)
        Dim m10 As Double = p.MassFlow_Asp_FS, rho10 As Double = p.RefrigerantDensity
        Dim qev10 As Double = p.EvaporatorCapacity_FS, tdis10 As Double = p.Tdis_FS

        ' Warmer suction gas is thinner: less mass flow in the same ratio as the density, less
        ' evaporator capacity with the same evaporator superheat, a hotter discharge.
        p.OH = 20
        p.Calcola(k)
        Assert.True(p.RefrigerantDensity < rho10)
        Assert.Equal(m10 * p.RefrigerantDensity / rho10, p.MassFlow_Asp_FS, 6)
        Assert.True(p.EvaporatorCapacity_FS < qev10)
        Assert.True(p.Tdis_FS > tdis10)
        Assert.Equal(-10 + 20, p.Tasp, 9)
        Dim q20 As Double = p.CoolingCapacity_FS, qev20 As Double = p.EvaporatorCapacity_FS

        ' The same state given as suction temperature, and the evaporator superheat as 25 % of OH.
        Dim t As Performance = Entrata("R404A", -10, 40)
        t.Flag_OH = 1
        t.Tasp = 10
        t.Flag_EvOH = 1
        t.EvOH_Perc = 25
        t.Calcola(k)
        Assert.Equal(20, t.OH, 9)
        Assert.Equal(5, t.EvOH, 9)
        Assert.Equal(q20, t.CoolingCapacity_FS, 6)
        Assert.Equal(qev20, t.EvaporatorCapacity_FS, 6)

        ' Subcooled liquid adds capacity at the same mass flow; Tliq gives SC below the bubble line.
        t.Flag_SC = 1
        t.Tliq = t.Tliq - 5
        t.Calcola(k)
        Assert.Equal(5, t.SC, 6)
        Assert.Equal(p.MassFlow_Asp_FS, t.MassFlow_Asp_FS, 6)
        Assert.True(t.CoolingCapacity_FS > q20)
    End Sub

    <Fact>
    Public Sub VariableSpeedUnitsRunAtTheirFrequencyAndFixedSpeedAtTheMains()
        Dim k As Compressor = Compressori(166)(1661, "key")
        Dim p As Performance = Entrata("R134a", -10, 40)
        p.MotorDescription = "400/3/50/DOL"
        p.FS = 0
        p.VS = 1
        p.Frequency = 70
        p.Calcola(k)
        Assert.Equal("50", p.FrequencyDescription_FS)
        Assert.Equal("70", p.FrequencyDescription_VS)
        Assert.Equal(p.CoolingCapacity_FS * 70 / 50, p.CoolingCapacity_VS, 6)
        Assert.Equal(p.PowerInput_FS * 70 / 50, p.PowerInput_VS, 6)
        Assert.Equal(p.MassFlow_Mand_FS * 70 / 50, p.MassFlow_Mand_VS, 6)
        Dim q50 As Double = p.CoolingCapacity_FS

        ' A 60 Hz motor runs the fixed-speed unit 20 % faster; the capacity step scales it down.
        p.MotorDescription = "460/3/60/DOL"
        p.StepValue = 50
        p.Calcola(k)
        Assert.Equal("60", p.FrequencyDescription_FS)
        Assert.Equal(q50 * 1.2 * 0.5, p.CoolingCapacity_FS, 6)
        Assert.Equal(q50 * 70 / 50, p.CoolingCapacity_VS, 6)
    End Sub

    <Fact>
    Public Sub EconomizerInjectsAtTheIntermediatePressure()
        Dim k As Compressor = Compressori(120)(1201, "key")
        Dim p As Performance = Entrata("R404A", -30, 35)
        p.Calcola(k)
        Assert.Equal(0, p.MassFlow_Inj_FS)
        Assert.Equal(0, p.CoolingCapacity_Eco_FS)
        Assert.Equal(p.MassFlow_Asp_FS, p.MassFlow_Mand_FS)
        Dim qOff As Double = p.CoolingCapacity_FS

        p.isEco = 1
        p.Calcola(k)
        Assert.InRange(p.pEco_Sat, p.pEvap, p.pCond)
        Assert.Equal(LibreriaRefrigerante.T_D("R404A", p.pEco_Sat * 100000.0) - 273.15, p.TEco_Sat, 6)
        Assert.True(p.MassFlow_Inj_FS > 0)
        Assert.True(p.CoolingCapacity_Eco_FS > 0)
        Assert.Equal(p.MassFlow_Asp_FS + p.MassFlow_Inj_FS, p.MassFlow_Mand_FS, 6)
        Assert.True(p.CoolingCapacity_FS > qOff)
        ' The energy balance closes through the subcooler.
        Assert.Equal(p.CoolingCapacity_FS + p.PowerInput_FS, p.CondenserCapacity_FS, 6)

        ' Te -17 °C lies outside the plain envelope and inside the economised one.
        p.Te = -17
        p.Tc = 40
        p.Calcola(k)
        Assert.Equal("", p.ErrorCode)
        p.isEco = 0
        p.Calcola(k)
        Assert.Equal("10", p.ErrorCode)
    End Sub

    <Fact>
    Public Sub CalcTdisInvertsTheDischargeEnthalpyAndTheOilCoolerCapsIt()
        Dim k As Compressor = Compressori(110)(1101, "key")
        Dim p As Performance = Entrata("R404A", -10, 40)
        p.Calcola(k)
        Assert.Equal(p.Tdis_FS, p.CalcTdis(p("2FS").H), 3)
        Assert.Equal(p("2FS").H, p("2VS").H)
        Assert.InRange(p.Tdis_FS, 50, 110)
        Dim tdis As Double = p.Tdis_FS

        ' Without an oil cooler a maximum below Tdis raises the flag.
        p.OilMaxTemp = tdis - 10
        p.Calcola(k)
        Assert.True(p.Tdis_isHigh_FS)
        Assert.Equal(0, p.OilCoolingCapacity_FS)

        ' The oil cooler takes the heat that brings the discharge down to the maximum.
        p.Flag_OilCooler = 1
        p.Calcola(k)
        Assert.False(p.Tdis_isHigh_FS)
        Assert.True(p.TOil_isHigh_FS)
        Assert.Equal(tdis - 10, p.Tdis_FS, 6)
        Assert.Equal(tdis - 10, p.CalcTdis(p("2FS").H), 3)
        Assert.True(p.OilCoolingCapacity_FS > 0 And p.OilMassFlow > 0)
        Assert.Equal(p.CoolingCapacity_FS + p.PowerInput_FS - p.OilCoolingCapacity_FS, p.CondenserCapacity_FS, 6)
    End Sub

    <Fact>
    Public Sub TranscriticalRunsOnTheGasCoolerPressure()
        Dim k As Compressor = Compressori(190)(1901, "key")
        Dim p As New Performance With {.Refrigerant = "R744", .Te = -10, .TransMode = 1, .Pgc = 90, .TgcOut = 35,
                                       .OH = 10, .EvOH = 5, .FS = 1, .OilMaxTemp = 160}
        p.Calcola(k)
        Assert.Equal("", p.ErrorCode)
        Assert.Equal(90, p.pCond)
        Dim q35 As Double = p.CoolingCapacity_FS
        ' A colder gas-cooler outlet gives more capacity; the envelope is in bar.
        p.TgcOut = 30
        p.Calcola(k)
        Assert.True(p.CoolingCapacity_FS > q35)
        p.Pgc = 125
        p.Calcola(k)
        Assert.Equal("10", p.ErrorCode)
    End Sub

    <Fact>
    Public Sub AirCooledUnitCondensesWhereHeatRejectionMeetsTheCondenser()
        Dim k As Compressor = Compressori(110)(1101, "key")
        Dim p As Performance = Entrata("R404A", -10, 0)
        p.Ta = 30
        p.UA_Cond = 1500
        p.Calcola(k)
        Assert.Equal("", p.ErrorCode)
        Assert.InRange(p.Tc, 35, 60)
        Assert.Equal(p.UA_Cond * (p.Tc - p.Ta), p.CondenserCapacity_FS * 1000, 0)
    End Sub

    <Fact>
    Public Sub DefineTotalOfThreeEqualUnits()
        Dim fam As ListWelrevioCompressors = Compressori(110)
        SchermataPrincipale(fam, 1)
        Dim ciclo As New PerformanceTOT
        Dim p As Performance = Voce(ciclo, "R404A", "B4-15.2Y", "400/3/50/DOL-STAR")
        p.FS = 3
        p.Calcola(fam(1101, "key"))
        ciclo.DefineTotal()
        With ciclo.PTotalComp
            Assert.Equal("B4-15.2Y (x3)", .CName)
            Assert.Equal("50", .FrequencyDescription_FS)
            Assert.Equal(3 * p.CoolingCapacity_FS, .CoolingCapacity_FS, 6)
            Assert.Equal(3 * p.CoolingCapacity_Ref_FS, .CoolingCapacity_Ref_FS, 6)
            Assert.Equal(p.COP_FS, .COP_FS, 6)
            Assert.Equal(p.Tdis_FS, .Tdis_FS, 3)
            Assert.Equal("", .ErrorCode)
        End With
        Assert.Equal(1, p.Ratio_FS, 9)
    End Sub

    <Fact>
    Public Sub DefineTotalOfTwoEntriesAtDifferentFrequencies()
        Dim fam As ListWelrevioCompressors = Compressori(166)
        SchermataPrincipale(fam, 2)
        Dim ciclo As New PerformanceTOT
        Voce(ciclo, "R134a", "C4-20.2F", "400/3/50/DOL").FS = 1
        With Voce(ciclo, "R134a", "W6-35.2F", "400/3/50/DOL")
            .VS = 1 : .Frequency = 70
        End With
        ciclo(1).Calcola(fam(1661, "key"))
        ciclo(2).Calcola(fam(1662, "key"))
        ciclo.DefineTotal()
        Dim d As GestioneLingua = CALSAZA.My.MyProject.Forms.frmMainScreen.gbDizionario
        With ciclo.PTotalComp
            Assert.Equal(d.Desc2(274), .CName)
            Assert.Equal(d.Desc2(2116), .FrequencyDescription_FS)
            Assert.Equal(ciclo(1).CoolingCapacity_FS + ciclo(2).CoolingCapacity_VS, .CoolingCapacity_FS, 6)
            Assert.Equal(ciclo(1).PowerInput_FS + ciclo(2).PowerInput_VS, .PowerInput_FS, 6)
            Assert.Equal(-1, .CoolingCapacity_Ref_FS)
            ' Same conditions, so the mass-weighted discharge is each entry's discharge.
            Assert.Equal(ciclo(1).Tdis_FS, .Tdis_FS, 3)
        End With
        Assert.Equal(1, ciclo(1).Ratio_FS + ciclo(1).Ratio_VS + ciclo(2).Ratio_FS + ciclo(2).Ratio_VS, 9)
        Assert.True(ciclo(2).Ratio_VS > ciclo(1).Ratio_FS)
    End Sub

    <Fact>
    Public Sub UlSuffixOfA460VoltDolUlMotor()
        Dim fam As ListWelrevioCompressors = Compressori(110)
        SchermataPrincipale(fam, 2)
        Dim ciclo As New PerformanceTOT
        For Each nome As String In {"B4-15.2Y", "S6-30.2Y"}
            With Voce(ciclo, "R404A", nome, "460/3/60/DOL UL")
                .FS = 1
                .Calcola(fam(0, "index"))
            End With
        Next
        ciclo.DefineTotal()
        Assert.Equal("B4-15.2Y-4SU", ciclo(1).CName)
        ' The same code ULconnection gives, not the 208-230 V one.
        Assert.Equal("S6-30.2Y-4PU", ciclo(2).CName)
    End Sub
End Class
