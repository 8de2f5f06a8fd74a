Imports System.Globalization
Imports System.IO

''' <summary>
''' Refrigerant properties for the performance calculation. Units are SI: T in K, p in Pa, h in J/kg,
''' rho in kg/m3. Each fluid's constants are one row of DB/Refrigeranti.txt, read once on first use.
''' Saturation: a Wagner line per fluid, ln(p/pc) = Tc/T·(a1·τ + a2·τ^1.5 + a3·τ^2.5 + a4·τ^5) with
''' τ = 1 − T/Tc, one for the dew side (aD) and one for the bubble side (aB); for pure fluids and
''' R507A the two are equal, and a zeotropic blend is a pseudo-pure fluid whose glide is the gap
''' between them. Single phase: ideal-gas cp0 = cpA + cpB·T + cpC/T² plus the Lee–Kesler
''' departure (Tc, pc, omega), which also holds for liquid and dense supercritical states.
''' Enthalpy reference IIR: h = 200 kJ/kg for the saturated (bubble) liquid at 0 °C.
''' </summary>
Public Class LibreriaRefrigerante

    ''' <summary>
    ''' One row of DB/Refrigeranti.txt.
    ''' </summary>
    Private Class DatiFluido
        Public Nome As String
        Public M, Tc, pc, Omega As Double      ' kg/mol, K, Pa, -
        Public aD(3), aB(3) As Double          ' Wagner coefficients, dew and bubble line
        Public cpA, cpB, cpC As Double         ' cp0 in J/(kg K)
        Public hRif As Double                  ' offset that puts h_L(273.15 K) at 200000 J/kg, set on loading
    End Class

    Private Const Rgas As Double = 8.314462618      ' J/(mol K)
    Private Const OmegaRifLK As Double = 0.3978     ' acentric factor of the Lee-Kesler reference fluid
    Private Shared ReadOnly EspWagner() As Double = {1.0, 1.5, 2.5, 5.0}

    ' Lee-Kesler constants: row 0 simple fluid, row 1 reference fluid (n-octane).
    Private Shared ReadOnly LK_b(,) As Double = {{0.1181193, 0.265728, 0.15479, 0.030323}, {0.2026579, 0.331511, 0.027655, 0.203488}}
    Private Shared ReadOnly LK_c(,) As Double = {{0.0236744, 0.0186984, 0.0, 0.042724}, {0.0313385, 0.0503618, 0.016901, 0.041577}}
    Private Shared ReadOnly LK_d(,) As Double = {{0.0000155488, 0.0000623689}, {0.000048736, 0.00000740336}}
    Private Shared ReadOnly LK_beta() As Double = {0.65392, 1.226}
    Private Shared ReadOnly LK_gamma() As Double = {0.060167, 0.03754}

    Private Shared xFluidi As Dictionary(Of String, DatiFluido)
    Private Shared ReadOnly xLock As New Object

#Region "Public functions"

    ''' <summary>Dew temperature [K] at pressure p [Pa]. Above pc the dew line is continued with its slope at Tc.</summary>
    Public Shared Function T_D(ByVal refrigerant As String, ByVal p As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Return TSat(f, f.aD, p)
    End Function

    ''' <summary>Bubble temperature [K] at pressure p [Pa].</summary>
    Public Shared Function T_B(ByVal refrigerant As String, ByVal p As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Return TSat(f, f.aB, p)
    End Function

    ''' <summary>Dew pressure [Pa] at temperature T [K]. Above Tc the dew line is continued with its slope at Tc.</summary>
    Public Shared Function p_D(ByVal refrigerant As String, ByVal T As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Return PSat(f, f.aD, T)
    End Function

    ''' <summary>Bubble pressure [Pa] at temperature T [K].</summary>
    Public Shared Function p_B(ByVal refrigerant As String, ByVal T As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Return PSat(f, f.aB, T)
    End Function

    ''' <summary>
    ''' Saturated-liquid enthalpy [J/kg] at bubble temperature T [K]; also used for the subcooled
    ''' liquid at T, since pressure hardly changes a liquid's enthalpy.
    ''' </summary>
    Public Shared Function h_L(ByVal refrigerant As String, ByVal T As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Return Entalpia(f, PSat(f, f.aB, T), T, True)
    End Function

    ''' <summary>
    ''' Enthalpy [J/kg] of the single-phase fluid at p [Pa], T [K]: superheated vapour, subcooled
    ''' liquid, or supercritical fluid (gas-like or liquid-like). Inside the dome of a blend the
    ''' vapour branch is used down to the middle of the glide.
    ''' </summary>
    Public Shared Function h_V(ByVal refrigerant As String, ByVal p As Double, ByVal T As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Return Entalpia(f, p, T, RamoLiquido(f, p, T))
    End Function

    ''' <summary>Gas-cooler outlet enthalpy [J/kg] at p [Pa], T [K]; the same state function as h_V.</summary>
    Public Shared Function h_gc(ByVal refrigerant As String, ByVal p As Double, ByVal T As Double) As Double
        Return h_V(refrigerant, p, T)
    End Function

    ''' <summary>Density [kg/m3] of the single-phase fluid at p [Pa], T [K], same branch choice as h_V.</summary>
    Public Shared Function rho_V(ByVal refrigerant As String, ByVal p As Double, ByVal T As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Dim Z, hRes As Double
        StatoLK(f, p, T, RamoLiquido(f, p, T), Z, hRes)
        Return p * f.M / (Z * Rgas * T)
    End Function

    ''' <summary>
    ''' Temperature [K] at p [Pa] where h_V equals h [J/kg] (discharge temperature). Searched between
    ''' 0.5·Tc and 700 K, and a value outside returns that bound; an h inside the dome gives the
    ''' temperature where the branch changes.
    ''' </summary>
    Public Shared Function T_ph(ByVal refrigerant As String, ByVal p As Double, ByVal h As Double) As Double
        Dim f As DatiFluido = Fluido(refrigerant)
        Dim lo As Double = 0.5 * f.Tc, hi As Double = 700.0
        If h <= Entalpia(f, p, lo, RamoLiquido(f, p, lo)) Then Return lo
        If h >= Entalpia(f, p, hi, RamoLiquido(f, p, hi)) Then Return hi
        ' Enthalpy rises with T along an isobar, so bisection converges; 45 halvings give < 1e-10 K.
        For k As Integer = 1 To 45
            Dim m As Double = 0.5 * (lo + hi)
            If Entalpia(f, p, m, RamoLiquido(f, p, m)) < h Then lo = m Else hi = m
        Next
        Return 0.5 * (lo + hi)
    End Function

#End Region

#Region "Data file"

    ''' <summary>
    ''' Returns the constants of a fluid; the name is compared without case, blanks and dashes, so
    ''' "R-134a" finds R134a. An unknown name throws ArgumentException.
    ''' </summary>
    Private Shared Function Fluido(ByVal refrigerant As String) As DatiFluido
        SyncLock xLock
            If xFluidi Is Nothing Then
                xFluidi = CaricaDati(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DB", "Refrigeranti.txt"))
            End If
        End SyncLock
        Dim f As DatiFluido = Nothing
        If refrigerant Is Nothing OrElse Not xFluidi.TryGetValue(Chiave(refrigerant), f) Then
            Throw New ArgumentException("Unknown refrigerant '" & refrigerant & "': it is not in DB/Refrigeranti.txt.", "refrigerant")
        End If
        Return f
    End Function

    Private Shared Function Chiave(ByVal nome As String) As String
        Return nome.Replace("-", "").Replace(" ", "").ToUpperInvariant()
    End Function

    ''' <summary>
    ''' Reads the semicolon-separated file: a header row naming the columns, then one row per fluid
    ''' with invariant-culture numbers. Empty rows and rows starting with # are skipped.
    ''' </summary>
    Private Shared Function CaricaDati(ByVal percorso As String) As Dictionary(Of String, DatiFluido)
        Dim d As New Dictionary(Of String, DatiFluido)
        Dim righe() As String = File.ReadAllLines(percorso)
        Dim intest() As String = Nothing
        For n As Integer = 0 To righe.Length - 1
            Dim r As String = righe(n).Trim()
            If r.Length = 0 OrElse r.StartsWith("#") Then Continue For
            Dim c() As String = r.Split(";"c)
            If intest Is Nothing Then intest = c : Continue For
            If c.Length <> intest.Length Then
                Throw New InvalidDataException(percorso & " line " & (n + 1) & ": " & c.Length & " fields, header has " & intest.Length & ".")
            End If
            Dim v As Func(Of String, Double) =
                Function(col As String)
                    Dim i As Integer = Array.IndexOf(intest, col)
                    If i < 0 Then Throw New InvalidDataException(percorso & ": column " & col & " missing.")
                    Return Double.Parse(c(i), NumberStyles.Float, CultureInfo.InvariantCulture)
                End Function
            Dim f As New DatiFluido With {.Nome = c(0).Trim(), .M = v("M"), .Tc = v("Tc"), .pc = v("pc"), .Omega = v("omega"),
                                          .cpA = v("cpA"), .cpB = v("cpB"), .cpC = v("cpC")}
            For i As Integer = 0 To 3
                f.aD(i) = v("aD" & (i + 1))
                f.aB(i) = v("aB" & (i + 1))
            Next
            ' IIR reference: saturated (bubble) liquid at 0 °C = 200 kJ/kg.
            f.hRif = 200000.0 - Entalpia(f, PSat(f, f.aB, 273.15), 273.15, True)
            d(Chiave(f.Nome)) = f
        Next
        Return d
    End Function

#End Region

#Region "Saturation (Wagner lines)"

    Private Shared Function PSat(ByVal f As DatiFluido, ByVal a() As Double, ByVal T As Double) As Double
        If Not (T > 0) Then Throw New ArgumentOutOfRangeException("T", T, "Temperature must be > 0 K.")
        ' Above Tc: ln(p/pc) = -a1·(T/Tc - 1), the line's own slope at Tc, so callers that pass a
        ' supercritical temperature get a smooth, growing pressure instead of an error.
        If T >= f.Tc Then Return f.pc * Math.Exp(-a(0) * (T / f.Tc - 1.0))
        Dim tau As Double = 1.0 - T / f.Tc, s As Double = 0.0
        For i As Integer = 0 To 3
            s += a(i) * Math.Pow(tau, EspWagner(i))
        Next
        Return f.pc * Math.Exp(f.Tc / T * s)
    End Function

    Private Shared Function TSat(ByVal f As DatiFluido, ByVal a() As Double, ByVal p As Double) As Double
        If Not (p > 0) Then Throw New ArgumentOutOfRangeException("p", p, "Pressure must be > 0 Pa.")
        If p >= f.pc Then Return f.Tc * (1.0 - Math.Log(p / f.pc) / a(0))
        ' The line rises monotonically in T; bisection between 0.3·Tc and Tc.
        Dim lo As Double = 0.3 * f.Tc, hi As Double = f.Tc
        For k As Integer = 1 To 50
            Dim m As Double = 0.5 * (lo + hi)
            If PSat(f, a, m) < p Then lo = m Else hi = m
        Next
        Return 0.5 * (lo + hi)
    End Function

#End Region

#Region "Single phase (ideal gas + Lee-Kesler)"

    ''' <summary>
    ''' Liquid branch below Tc when p is above the middle of dew and bubble pressure; above pc and
    ''' below Tc the fluid is liquid-like, at or above Tc it is gas-like.
    ''' </summary>
    Private Shared Function RamoLiquido(ByVal f As DatiFluido, ByVal p As Double, ByVal T As Double) As Boolean
        If T >= f.Tc Then Return False
        If p >= f.pc Then Return True
        Return p > 0.5 * (PSat(f, f.aD, T) + PSat(f, f.aB, T))
    End Function

    Private Shared Function Entalpia(ByVal f As DatiFluido, ByVal p As Double, ByVal T As Double, ByVal liquido As Boolean) As Double
        Dim Z, hRes As Double
        StatoLK(f, p, T, liquido, Z, hRes)
        ' Ideal-gas part: integral of cpA + cpB·T + cpC/T².
        Dim hId As Double = f.cpA * T + 0.5 * f.cpB * T * T - f.cpC / T
        Return hId + hRes * Rgas * f.Tc / f.M + f.hRif
    End Function

    ''' <summary>
    ''' Lee-Kesler state at p, T: Z and hRes = (h - h_ig)/(R·Tc), interpolated in omega between the
    ''' simple and the reference fluid. Within about 2 K of Tc a branch may not exist for one of
    ''' the two fluids, and then its other branch is used.
    ''' </summary>
    Private Shared Sub StatoLK(ByVal f As DatiFluido, ByVal p As Double, ByVal T As Double, ByVal liquido As Boolean,
                               ByRef Z As Double, ByRef hRes As Double)
        If Not (p > 0) Then Throw New ArgumentOutOfRangeException("p", p, "Pressure must be > 0 Pa.")
        If Not (T > 0) Then Throw New ArgumentOutOfRangeException("T", T, "Temperature must be > 0 K.")
        Dim Tr As Double = T / f.Tc, pr As Double = p / f.pc
        Dim Zk(1), Hk(1) As Double
        For k As Integer = 0 To 1
            Dim vr As Double = VolumeLK(k, Tr, pr, liquido)
            If Double.IsNaN(vr) Then vr = VolumeLK(k, Tr, pr, Not liquido)
            Dim b() As Double = {LK_b(k, 0), LK_b(k, 1), LK_b(k, 2), LK_b(k, 3)}
            Dim c2 As Double = LK_c(k, 1), c3 As Double = LK_c(k, 2), c4 As Double = LK_c(k, 3)
            Dim be As Double = LK_beta(k), ga As Double = LK_gamma(k)
            Zk(k) = ZetaLK(k, Tr, vr)
            Dim E As Double = c4 / (2.0 * Tr ^ 3 * ga) * (be + 1.0 - (be + 1.0 + ga / vr ^ 2) * Math.Exp(-ga / vr ^ 2))
            Hk(k) = Tr * (Zk(k) - 1.0 - (b(1) + 2.0 * b(2) / Tr + 3.0 * b(3) / Tr ^ 2) / (Tr * vr) _
                    - (c2 - 3.0 * c3 / Tr ^ 2) / (2.0 * Tr * vr ^ 2) + LK_d(k, 1) / (5.0 * Tr * vr ^ 5) + 3.0 * E)
        Next
        Dim w As Double = f.Omega / OmegaRifLK
        Z = Zk(0) + w * (Zk(1) - Zk(0))
        hRes = Hk(0) + w * (Hk(1) - Hk(0))
    End Sub

    Private Shared Function ZetaLK(ByVal k As Integer, ByVal Tr As Double, ByVal vr As Double) As Double
        Dim B As Double = LK_b(k, 0) - LK_b(k, 1) / Tr - LK_b(k, 2) / Tr ^ 2 - LK_b(k, 3) / Tr ^ 3
        Dim C As Double = LK_c(k, 0) - LK_c(k, 1) / Tr + LK_c(k, 2) / Tr ^ 3
        Dim D As Double = LK_d(k, 0) + LK_d(k, 1) / Tr
        Dim ga As Double = LK_gamma(k)
        Return 1.0 + B / vr + C / vr ^ 2 + D / vr ^ 5 + LK_c(k, 3) / (Tr ^ 3 * vr ^ 2) * (LK_beta(k) + ga / vr ^ 2) * Math.Exp(-ga / vr ^ 2)
    End Function

    ''' <summary>
    ''' Reduced volume vr = pc·v/(R·Tc) of LK fluid k at Tr, pr by Newton: from the ideal-gas volume
    ''' for the vapour branch, from a dense start for the liquid one. NaN when the branch does not
    ''' exist (the iteration reaches a spinodal, dp/dv >= 0).
    ''' </summary>
    Private Shared Function VolumeLK(ByVal k As Integer, ByVal Tr As Double, ByVal pr As Double, ByVal liquido As Boolean) As Double
        Dim v As Double = If(liquido, 0.05, Tr / pr)
        For it As Integer = 1 To 200
            Dim f0 As Double = ZetaLK(k, Tr, v) * Tr / v - pr
            Dim dv As Double = v * 0.000001
            Dim dp As Double = (ZetaLK(k, Tr, v + dv) * Tr / (v + dv) - ZetaLK(k, Tr, v - dv) * Tr / (v - dv)) / (2.0 * dv)
            If dp >= 0 Then Return Double.NaN
            Dim vn As Double = v - f0 / dp
            If vn < 0.5 * v Then vn = 0.5 * v
            If Math.Abs(vn - v) < 0.000000000001 * v Then Return vn
            v = vn
        Next
        Return v
    End Function

#End Region

End Class
