Imports Xunit
Imports CALSAZA

''' <summary>
''' Refrigerant library against published saturation data (IIR reference values) and its own
''' inverse functions. Units: K, Pa, J/kg.
''' </summary>
Public Class LibreriaRefrigeranteTests

    ''' <summary>
    ''' Relative check: passes when valore/atteso is within tollRel of 1, so 0.01 around 292800
    ''' accepts 289872 to 295728.
    ''' </summary>
    Private Shared Sub Vicino(ByVal atteso As Double, ByVal valore As Double, ByVal tollRel As Double)
        Assert.True(Math.Abs(valore / atteso - 1.0) <= tollRel, "expected " & atteso & ", got " & valore)
    End Sub

    <Fact>
    Public Sub R134aSaturationPressureMatchesPublishedValues()
        ' 0 °C: 2.928 bar, 40 °C: 10.166 bar.
        Vicino(292800.0, LibreriaRefrigerante.p_D("R134a", 273.15), 0.01)
        Vicino(1016600.0, LibreriaRefrigerante.p_D("R134a", 313.15), 0.01)
    End Sub

    <Fact>
    Public Sub R744SaturationPressureMatchesPublishedValue()
        ' 0 °C: 34.85 bar; -30 °C: 14.28 bar.
        Vicino(3485100.0, LibreriaRefrigerante.p_D("R744", 273.15), 0.01)
        Vicino(1427800.0, LibreriaRefrigerante.p_D("R744", 243.15), 0.01)
    End Sub

    <Fact>
    Public Sub DewTemperatureInvertsDewPressure()
        ' One pure fluid, two blends and CO2, each at -40, -10 and 20 °C.
        For Each r As String In {"R134a", "R404A", "R407F", "R744"}
            For Each T As Double In {233.15, 263.15, 293.15}
                ' T_D must undo p_D to 6 decimal places, so the two must be exact inverses.
                Assert.Equal(T, LibreriaRefrigerante.T_D(r, LibreriaRefrigerante.p_D(r, T)), 6)
            Next
        Next
    End Sub

    <Fact>
    Public Sub R407FDewIsAboveBubbleByItsGlide()
        ' Dew minus bubble temperature at 5 bar is the blend's glide; swapping T_B and T_D would
        ' make it negative and fail.
        Dim glide As Double = LibreriaRefrigerante.T_D("R407F", 500000.0) - LibreriaRefrigerante.T_B("R407F", 500000.0)
        Assert.InRange(glide, 4.0, 7.5)
    End Sub

    <Fact>
    Public Sub R744AboveCriticalPressureIsBetweenLiquidAndVapourAndInverts()
        ' 90 bar is above the CO2 critical pressure, so h_gc works on a supercritical state.
        Dim p As Double = 9000000.0, T As Double = 308.15   ' 90 bar, 35 °C: gas-cooler outlet
        Dim h As Double = LibreriaRefrigerante.h_gc("R744", p, T)
        ' h must lie between saturated liquid at 20 °C and saturated vapour at 0 °C.
        Assert.InRange(h, LibreriaRefrigerante.h_L("R744", 293.15), LibreriaRefrigerante.h_V("R744", LibreriaRefrigerante.p_D("R744", 273.15), 273.15))
        Assert.InRange(h, 280000.0, 320000.0)
        ' Dense fluid: about 660 kg/m3 (published ~662).
        Vicino(662.0, LibreriaRefrigerante.rho_V("R744", p, T), 0.05)
        ' T_ph must undo h_gc at 90 bar to 4 decimal places.
        Assert.Equal(T, LibreriaRefrigerante.T_ph("R744", p, h), 4)
    End Sub

    <Fact>
    Public Sub DischargeTemperatureInvertsVapourEnthalpy()
        ' Dew pressure at 40 °C; 353.15 K, 80 °C, is well superheated vapour at it.
        Dim p As Double = LibreriaRefrigerante.p_D("R404A", 313.15)
        Dim h As Double = LibreriaRefrigerante.h_V("R404A", p, 353.15)
        Assert.Equal(353.15, LibreriaRefrigerante.T_ph("R404A", p, h), 4)
        ' IIR reference: saturated liquid at 0 °C is 200 kJ/kg, and the vapour lies above it.
        Assert.Equal(200000.0, LibreriaRefrigerante.h_L("R404A", 273.15), 3)
        ' The superheated vapour must carry more enthalpy than saturated vapour at the same
        ' pressure.
        Assert.True(h > LibreriaRefrigerante.h_V("R404A", p, LibreriaRefrigerante.T_D("R404A", p)))
    End Sub

    <Fact>
    Public Sub UnknownRefrigerantThrowsWithItsName()
        Dim ex As ArgumentException = Assert.Throws(Of ArgumentException)(Sub() LibreriaRefrigerante.T_D("R999", 100000.0))
        ' The message must name the unknown refrigerant.
        Assert.Contains("R999", ex.Message)
    End Sub

End Class
