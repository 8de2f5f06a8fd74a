Imports MathNet.Numerics.LinearAlgebra

Partial Public Class TecData

    ' Shown unit (index of gbUM) of the outputs ck_v1…ck_v10, in the order the print heads them:
    ' refrigerating capacity, power input, COP, current, suction mass flow, discharge temperature,
    ' condenser capacity, evaporator capacity, Tdis with oil cooler, condenser capacity with oil cooler.
    Private Shared ReadOnly UMUscita() As Integer = {0, 1, 15, 10, 2, 5, 0, 0, 5, 0}

#Region "tabPerformance: Calc Table"

    ''' <summary>
    ''' "Calc Table": calculates the selection at this tab's conditions over the Te range and the Tc
    ''' range (gas-cooler pressure for TK with box_SkTk 1, ambient temperature for condensing units)
    ''' and fills tblPerformanceDetails with the ticked outputs, as columns (opt_1) or as one block
    ''' per output (opt_2).
    ''' </summary>
    Private Sub cmd_Calc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Calc.Click
        Dim ck() As CheckBox = {ck_v1, ck_v2, ck_v3, ck_v4, ck_v5, ck_v6, ck_v7, ck_v8, ck_v9, ck_v10}
        Dim listaTe As List(Of Decimal) = Intervallo(ud_TeStart.Value, ud_TeEnd.Value, ud_TeInc.Value)
        Dim listaTc As List(Of Decimal) = Intervallo(ud_TcStart.Value, ud_TcEnd.Value, ud_TcInc.Value)
        Dim c As Performance = NuovoPunto(False)
        Dim comp As Compressor = CompressoreSelezionato(c)
        Dim UA As Double = 0

        ' The second range and the name that the print recognises for it (T.Cond, p.GasCool, T.Amb).
        Dim nomeTc As String = "T.Cond"
        Dim umTc As Integer = 5
        With frmMainScreen
            If .gbIsAirCondUnit Then
                nomeTc = "T.Amb"
                ' The condenser of the unit at the fan speed chosen on the main screen.
                With .gbUnitàCondensantiAria
                    UA = .Condensatori(.Item(gbBoxUnitIndex).KeyCond_1 + frmMainScreen.box_fanSpeed.SelectedIndex, "key").UA
                End With
            ElseIf comp.Type = "TK" And box_SkTk.SelectedIndex = 1 Then
                nomeTc = "p.GasCool"
                umTc = 7
            End If
        End With

        Dim uscite As New List(Of Integer)
        For n As Integer = 0 To 9
            If ck(n).Checked Then uscite.Add(n)
        Next

        ' One point per (Te, Tc); nothing is calculated when either range is empty.
        Dim punti(listaTe.Count - 1, listaTc.Count - 1) As Performance
        pbar_performance.Maximum = Math.Max(1, listaTe.Count * listaTc.Count)
        pbar_performance.Value = 0
        pbar_performance.Visible = True
        For i As Integer = 0 To listaTe.Count - 1
            For j As Integer = 0 To listaTc.Count - 1
                c = NuovoPunto(False)
                c.Te = frmMainScreen.gbUM(5).ReverseCustomUM(listaTe(i))
                Select Case nomeTc
                    Case "T.Amb"
                        c.Ta = frmMainScreen.gbUM(5).ReverseCustomUM(listaTc(j))
                        c.UA_Cond = UA
                    Case "p.GasCool"
                        c.Pgc = frmMainScreen.gbUM(7).ReverseCustomUM(listaTc(j))
                    Case Else
                        c.Tc = frmMainScreen.gbUM(5).ReverseCustomUM(listaTc(j))
                End Select
                c.Calcola(comp)
                punti(i, j) = c
                pbar_performance.Value += 1
            Next
        Next
        pbar_performance.Visible = False

        Dim intestazioneTe As String = "T.Evap [" & frmMainScreen.gbUM(5).Unità & "]"
        Dim intestazioneTc As String = nomeTc & " [" & frmMainScreen.gbUM(umTc).Unità & "]"
        With tblPerformanceDetails
            .Columns.Clear()
            If opt_1.Checked Then
                ' Columns: T.Evap, T.Cond, then the ticked outputs; one row per point.
                AggiungiColonna(intestazioneTe)
                AggiungiColonna(intestazioneTc)
                For Each n As Integer In uscite
                    AggiungiColonna(ck(n).Text & " [" & frmMainScreen.gbUM(UMUscita(n)).Unità & "]")
                Next
                For i As Integer = 0 To listaTe.Count - 1
                    For j As Integer = 0 To listaTc.Count - 1
                        Dim r As Integer = .Rows.Add()
                        .Item(0, r).Value = listaTe(i).ToString("0.##")
                        .Item(1, r).Value = listaTc(j).ToString("0.##")
                        For k As Integer = 0 To uscite.Count - 1
                            ScriviUscita(.Item(k + 2, r), uscite(k), punti(i, j))
                        Next
                    Next
                Next
            Else
                ' Columns: the Tc label, the block title, then one per evaporating temperature.
                ' Each block is a title row (nomeTc, output) with column 2 empty, then one row per
                ' Tc: ceiling((end - start) / step) + 2 rows, as BeginPrint counts them. A last
                ' empty row closes the table, since the print stops one row short of the end.
                AggiungiColonna(intestazioneTc)
                AggiungiColonna(intestazioneTe)
                For Each te As Decimal In listaTe
                    AggiungiColonna(te.ToString("0.##"))
                Next
                If listaTe.Count > 0 And listaTc.Count > 0 And uscite.Count > 0 Then
                    For Each n As Integer In uscite
                        Dim r As Integer = .Rows.Add()
                        For k As Integer = 0 To .ColumnCount - 1
                            .Item(k, r).Value = ""
                        Next
                        .Item(0, r).Value = nomeTc
                        .Item(1, r).Value = ck(n).Text & " [" & frmMainScreen.gbUM(UMUscita(n)).Unità & "]"
                        .Rows(r).DefaultCellStyle.Font = New Font(.Font, FontStyle.Bold)
                        For j As Integer = 0 To listaTc.Count - 1
                            r = .Rows.Add()
                            .Item(0, r).Value = listaTc(j).ToString("0.##")
                            .Item(1, r).Value = ""
                            For i As Integer = 0 To listaTe.Count - 1
                                ScriviUscita(.Item(i + 2, r), n, punti(i, j))
                            Next
                        Next
                    Next
                    Dim ultima As Integer = .Rows.Add()
                    For k As Integer = 0 To .ColumnCount - 1
                        .Item(k, ultima).Value = ""
                    Next
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' start, start + step, … while below end, then end itself: ceiling((end - start) / step) + 1
    ''' values; none when start is past end.
    ''' </summary>
    Private Shared Function Intervallo(ByVal inizio As Decimal, ByVal fine As Decimal, ByVal passo As Decimal) As List(Of Decimal)
        Dim valori As New List(Of Decimal)
        Dim v As Decimal = inizio
        While v < fine
            valori.Add(v)
            v += passo
        End While
        If inizio <= fine Then valori.Add(fine)
        Return valori
    End Function

    Private Sub AggiungiColonna(ByVal intestazione As String)
        Dim i As Integer = tblPerformanceDetails.Columns.Add("col" & tblPerformanceDetails.ColumnCount, intestazione)
        tblPerformanceDetails.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    ''' <summary>
    ''' Writes output n (0 = ck_v1) of a point in its shown unit: "-" outside the envelope, and
    ''' LightSteelBlue (the print's legend colour) in the additional-cooling zone.
    ''' </summary>
    Private Sub ScriviUscita(ByVal cella As DataGridViewCell, ByVal n As Integer, ByVal c As Performance)
        If c.ErrorCode <> "" Then
            cella.Value = "-"
            Exit Sub
        End If
        cella.Value = ValoreUM(UMUscita(n), ValoreUscita(n, c))
        If (c.VS = 1 And c.Error_I_VS = 2) Or (c.VS <> 1 And c.Error_I_FS = 2) Then cella.Style.BackColor = Color.LightSteelBlue
    End Sub

    ''' <summary>Output n (0 = ck_v1) of a point in internal units, at variable speed when VS = 1.</summary>
    Private Function ValoreUscita(ByVal n As Integer, ByVal c As Performance) As Double
        Dim vs As Boolean = (c.VS = 1)
        Select Case n
            Case 0
                Return If(vs, c.CoolingCapacity_VS, c.CoolingCapacity_FS)
            Case 1
                Return If(vs, c.PowerInput_VS, c.PowerInput_FS)
            Case 2
                ' As DefineTotal: evaporator capacity (heating capacity in heating mode) over power.
                If c.Mode = enuMode.Cooling Then
                    Return If(vs, c.EvaporatorCapacity_VS / c.PowerInput_VS, c.EvaporatorCapacity_FS / c.PowerInput_FS)
                End If
                Return If(vs, c.HeatingCapacity_VS / c.PowerInput_VS, c.HeatingCapacity_FS / c.PowerInput_FS)
            Case 3
                Return If(vs, c.Current_VS, c.Current_FS)
            Case 4
                Return If(vs, c.MassFlow_Asp_VS, c.MassFlow_Asp_FS)
            Case 5
                Return If(vs, c.CalcTdis(c("2VS").H), c.Tdis_FS)
            Case 6
                Return If(vs, c.CondenserCapacity_VS, c.CondenserCapacity_FS)
            Case 7
                Return If(vs, c.EvaporatorCapacity_VS, c.EvaporatorCapacity_FS)
            Case 8
                Return If(vs, c.OilCoolerOutletTemp_VS, c.OilCoolerOutletTemp_FS)
            Case Else
                ' Condenser capacity left once the additional oil cooler has taken its share.
                Return If(vs, c.CondenserCapacity_VS - c.OilCoolingCapacity_VS, c.CondenserCapacity_FS - c.OilCoolingCapacity_FS)
        End Select
    End Function

    ''' <summary>CustomUMs without the unit, which the tables carry in their headers.</summary>
    Private Function ValoreUM(ByVal i As Integer, ByVal x As Double) As String
        Dim s As String = frmMainScreen.gbUM(i).CustomUMs(x)
        Dim u As String = frmMainScreen.gbUM(i).Unità
        If u <> "" AndAlso s.EndsWith(u) Then s = s.Substring(0, s.Length - u.Length).TrimEnd
        Return s
    End Function

#End Region

#Region "tabPoly: polynomials at the conditions of the poly panel"

    ''' <summary>
    ''' "Calc Poly": calculates the selection at the poly panel's conditions over an 11 × 11 grid of
    ''' the compressor's envelope extremes and fits, by least squares over the points inside the
    ''' envelope, the 10 EN 12900 coefficients of capacity, power input, current and mass flow.
    ''' </summary>
    Private Sub cmd_calc_poly_poly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_calc_poly_poly.Click
        Dim c As Performance = NuovoPunto(True)
        Dim comp As Compressor = CompressoreSelezionato(c)
        Dim TeMin As Double, TeMax As Double, TcMin As Double, TcMax As Double
        comp.CalcLimEstremi(TeMin, TeMax, TcMin, TcMax)

        ' Fit in the polynomials' own units: S and D in °C (D in bar for TK), W, W, A, kg/h.
        Dim termini As New List(Of Double())
        Dim valori() As List(Of Double) = {New List(Of Double), New List(Of Double), New List(Of Double), New List(Of Double)}
        pbar_poly.Maximum = 121
        pbar_poly.Value = 0
        pbar_poly.Visible = True
        For i As Integer = 0 To 10
            For j As Integer = 0 To 10
                Dim S As Double = TeMin + (TeMax - TeMin) * i / 10
                Dim D As Double = TcMin + (TcMax - TcMin) * j / 10
                c = NuovoPunto(True)
                c.Te = S
                If comp.Type = "TK" Then
                    c.Pgc = D
                    c.TransMode = 1
                Else
                    c.Tc = D
                End If
                c.Calcola(comp)
                If c.ErrorCode = "" Then
                    termini.Add({1, S, D, S * S, S * D, D * D, S * S * S, D * S * S, S * D * D, D * D * D})
                    If c.VS = 1 Then
                        valori(0).Add(c.CoolingCapacity_VS * 1000)
                        valori(1).Add(c.PowerInput_VS * 1000)
                        valori(2).Add(c.Current_VS)
                        valori(3).Add(c.MassFlow_Asp_VS)
                    Else
                        valori(0).Add(c.CoolingCapacity_FS * 1000)
                        valori(1).Add(c.PowerInput_FS * 1000)
                        valori(2).Add(c.Current_FS)
                        valori(3).Add(c.MassFlow_Asp_FS)
                    End If
                End If
                pbar_poly.Value += 1
            Next
        Next
        pbar_poly.Visible = False

        ' Fewer than 10 points inside the envelope leave the coefficients undetermined ("-").
        Dim coeff(3)() As Double
        If termini.Count >= 10 Then
            Dim qr = Matrix(Of Double).Build.DenseOfRowArrays(termini).QR()
            For q As Integer = 0 To 3
                coeff(q) = qr.Solve(Vector(Of Double).Build.DenseOfEnumerable(valori(q))).ToArray()
            Next
        End If

        ScriviPoly(tblPoly_Custom, comp, c, coeff)

        ' Reference labels in the "text = value" form that the print splits.
        With frmMainScreen.gbDizionario
            If frmMainScreen.gbIsAirCondUnit Then
                lbl_Tamb1.Text = .Desc2(199) & "= " & frmMainScreen.gbUM(5).CustomUM(32) & " " & frmMainScreen.gbUM(5).Unità
            Else
                lbl_Tamb1.Text = .Desc2(199) & "= " & frmMainScreen.gbUM(5).CustomUM(35) & " " & frmMainScreen.gbUM(5).Unità
            End If
            lbl_Tasp1.Text = .Desc2(If(box_OH_poly.SelectedIndex = 0, 95, 96)) & " = " & ud_OH_poly.Value & " " & lbl_OH_UM_poly.Text
            If box_SkTk.SelectedIndex = 0 Then
                lbl_SC1.Text = .Desc2(If(box_SC_poly.SelectedIndex = 0, 124, 125)) & " = " & ud_SC_poly.Value & " " & lbl_SC_UM_poly.Text
            Else
                lbl_SC1.Text = .Desc2(2091) & " = " & ud_SC_poly.Value & " " & lbl_SC_UM_poly.Text
            End If
            ' As the performance export: the frequency (speed for key 157) of the box when ticked,
            ' otherwise the motor's supply frequency, or the nominal speed without motor.
            If ck_freq_poly.Checked Then
                lbl_Freq1.Text = .Desc2(If(frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").Key <> 157, 138, 81)) & " = " & ud_F_poly.Value & " " & lbl_F_UM_poly.Text
            ElseIf frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").WithMotor Then
                comp.MotorCk(power_supply)
                lbl_Freq1.Text = .Desc2(138) & " = " & 50 * comp.MotorFactor & " " & frmMainScreen.gbUM(9).Unità
            Else
                lbl_Freq1.Text = .Desc2(81) & " = " & If(frmMainScreen.box_speedDisp.SelectedIndex = 0, comp.NomSpeed, comp.Speed60Hz) & " " & frmMainScreen.gbUM(8).Unità
            End If
            lbl_Step1.Text = .Desc2(2125) & " = " & c.StepValue & " %"
            lbl_EvOH1.Text = .Desc2(If(box_EvOH_poly.SelectedIndex = 0, 93, 105)) & " = " & ud_EvOH_poly.Value & " " & lbl_EvOH_UM_poly.Text
            lbl_Eco1.Text = .Desc2(66) & " = " & If(c.isEco > 0, "ON", "OFF")
        End With

        panelPoly1.Visible = True
        lbl_title1.Visible = True
    End Sub

#End Region

#Region "tabEcoDesign"

    ' Regulation (EU) 2015/1095, condensing units. Rated at evaporating temperature -10 °C (medium
    ' temperature, MT) or -35 °C (low temperature, LT), ambient 32 °C, suction gas temperature 20 °C,
    ' subcooling 3 K, the fans at the unit's rated speed: velRatedKey 4, 3, 2, 1 is fan speed 1
    ' (the fastest), 2, 3, 4 of box_fanSpeed, as the EC signal 10 − 2·(4 − velRatedKey) V.
    ' Ambient temperatures of rating points A, B, C, D and of point 3 (full load at 43 °C); the
    ' small units (below) declare A, 2 (25 °C) and 3 instead.
    Private Shared ReadOnly TambEco() As Double = {32, 25, 15, 5, 43}
    ' SEPR (seasonal energy performance ratio) = annual refrigeration demand / annual electricity:
    '   SEPR = Σ h_j·Pc_j / Σ (h_j·Pc_j / COPPL_j),  j = A, B, C, D
    '   Pc_j    = PA·(0.4 + 0.6·(T_j − 5)/(32 − 5))   demand: 100 % at A, 84.4 % at B, 62.2 % at C, 40 % at D
    '   CR_j    = min(1, Pc_j / P_j)                  P_j, D_j: full-load capacity and power at T_j
    '   COPPL_j = (P_j / D_j)·(1 − Cdc·(1 − CR_j))    on/off cycling of a fixed-capacity unit, Cdc = 0.25
    '   h_j     = hours of the year nearest to T_j: the average-climate bins (EN 14825: heating
    '             season −10…15 °C, cooling season 17…40 °C) summed over ≥ 29 °C (A 292 h),
    '             21…28 °C (B 1428 h), 11…20 °C (C 1596 h) and ≤ 10 °C (D 4196 h).
    ' The SEPR applies (five-condition layout) from PA above 5 kW (MT) or 2 kW (LT); smaller units
    ' are rated by their COP at A (three-condition layout).
    Private Shared ReadOnly OreEco() As Double = {292, 1428, 1596, 4196}

    ''' <summary>
    ''' Fills tblEcodesign with the EcoDesign data of the unit for MT (column 2) and LT (column 3),
    ''' "-" where the rating point is outside the envelope, in the rows that print group 5 reads:
    ''' row 0 headings; first table Te (and PA and SEPR in the five-condition layout, an empty row
    ''' 2 otherwise); then, each after an empty row and a title row, P, D and COP at A, B, C, D, 3
    ''' (or A, 2, 3) and the other items. frmMainScreen.lbl_SEPR shows the SEPR (MT, else LT).
    ''' </summary>
    Private Sub GestisciEcodesign()
        Dim Te() As Double = {-10, -35}
        Dim P(1, 4) As Double, D(1, 4) As Double, dentro(1, 4) As Boolean
        Dim unità As AirCondensingUnit
        Dim UA As Double
        With frmMainScreen.gbUnitàCondensantiAria
            unità = .Item(gbBoxUnitIndex)
            UA = .Condensatori(unità.KeyCond_1 + 4 - unità.velRatedKey, "key").UA
        End With
        For a As Integer = 0 To 1
            For k As Integer = 0 To 4
                Dim c As New Performance
                AcquisizioneDatiSelezione(frmMainScreen.gNumeroCompressore, c)
                c.Te = Te(a)
                c.Ta = TambEco(k)
                c.UA_Cond = UA
                c.Flag_OH = 1
                c.Tasp = 20
                c.Flag_SC = 0
                c.SC = 3
                c.FS = 1
                c.VS = 0
                c.StepValue = 100
                c.isEco = 0
                Dim comp As Compressor = CompressoreSelezionato(c)
                c.Calcola(comp)
                ' Below the envelope the unit's head-pressure control holds the condensing
                ' temperature at the envelope's lowest (as at point D, 5 °C).
                Dim TeMin As Double, TeMax As Double, TcMin As Double, TcMax As Double
                comp.CalcLimEstremi(TeMin, TeMax, TcMin, TcMax)
                If c.ErrorCode <> "" And c.Tc < TcMin Then
                    c.UA_Cond = 0
                    c.Tc = TcMin
                    c.Calcola(comp)
                End If
                dentro(a, k) = (c.ErrorCode = "")
                P(a, k) = c.CoolingCapacity_FS
                D(a, k) = c.PowerInput_FS
            Next
        Next

        Dim cinque As Boolean = (dentro(0, 0) And P(0, 0) > 5) Or (dentro(1, 0) And P(1, 0) > 2)
        Dim sepr(1) As String
        For a As Integer = 0 To 1
            sepr(a) = "-"
            If dentro(a, 0) And dentro(a, 1) And dentro(a, 2) And dentro(a, 3) And P(a, 0) > If(a = 0, 5, 2) Then
                Dim domanda As Double = 0, consumo As Double = 0
                For k As Integer = 0 To 3
                    Dim Pc As Double = P(a, 0) * (0.4 + 0.6 * (TambEco(k) - 5) / 27)
                    Dim COPPL As Double = P(a, k) / D(a, k) * (1 - 0.25 * (1 - Math.Min(1, Pc / P(a, k))))
                    domanda += OreEco(k) * Pc
                    consumo += OreEco(k) * Pc / COPPL
                Next
                sepr(a) = (domanda / consumo).ToString("F2")
            End If
        Next

        With frmMainScreen
            lbl_EcoDUnit.Text = .gbDizionario.Desc2(191) & ": " & .box_Unit.SelectedItem
            lbl_EcoDRef.Text = .gbDizionario.Desc2(44) & ": " & .box_Refrigerant.SelectedItem
            .lbl_SEPR.Text = "SEPR = " & If(sepr(0) <> "-", sepr(0), sepr(1))

            ' Row 0 and the title rows, in bold, stand for the column headings.
            tblEcodesign.Columns.Clear()
            tblEcodesign.ColumnHeadersVisible = False
            For k As Integer = 0 To 4
                tblEcodesign.Columns.Add("col" & k, "")
                tblEcodesign.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            tblEcodesign.Columns(0).FillWeight = 300
            RigaEco(.gbDizionario(717), .gbDizionario(716), .gbDizionario(714), "", .gbDizionario(715))
            Grassetto()
            RigaEco(.gbDizionario.Desc2(143), "Te", "-10", "-35", "°C")
            If cinque Then
                RigaEco(.gbDizionario.Desc2(72), "PA", ValoreEco(dentro(0, 0), P(0, 0)), ValoreEco(dentro(1, 0), P(1, 0)), "kW")
                RigaEco(.gbDizionario.Desc2(707), "SEPR", sepr(0), sepr(1), "-")
            End If
            Dim punti() As Integer = If(cinque, {0, 1, 2, 3, 4}, {0, 1, 4})
            Dim nomi() As String = If(cinque, {"A", "B", "C", "D", "3"}, {"A", "2", "3"})
            For i As Integer = 0 To punti.Length - 1
                Dim k As Integer = punti(i)
                RigaEco()
                RigaEco(.gbDizionario(If(k = 0 Or k = 4, 709, 710)) & " " & TambEco(k) & "°C (" & .gbDizionario(711) & " " & nomi(i) & ")")
                Grassetto()
                RigaEco(.gbDizionario.Desc2(72), "P" & nomi(i), ValoreEco(dentro(0, k), P(0, k)), ValoreEco(dentro(1, k), P(1, k)), "kW")
                RigaEco(.gbDizionario.Desc2(75), "D" & nomi(i), ValoreEco(dentro(0, k), D(0, k)), ValoreEco(dentro(1, k), D(1, k)), "kW")
                RigaEco(.gbDizionario.Desc2(78), "COP" & nomi(i), ValoreEco(dentro(0, k), P(0, k) / D(0, k)), ValoreEco(dentro(1, k), P(1, k) / D(1, k)), "-")
            Next
            ' Other items: the values are those the print writes in the middle cell.
            RigaEco()
            RigaEco(.gbDizionario(702))
            Grassetto()
            RigaEco(.gbDizionario.Desc2(703), "", .gbDizionario(719), "", "-")
            If cinque Then RigaEco(.gbDizionario.Desc2(704), "Cdc", "0.25", "", "-")
            Select Case .gbFamiglieUnità(.box_FamilyUnits.SelectedIndex).Key
                Case 3, 4
                    RigaEco(.gbDizionario.Desc2(117), "", "230/1/50", "", "V/ph/Hz")
                Case Else
                    RigaEco(.gbDizionario.Desc2(117), "", "400/3/50", "", "V/ph/Hz")
            End Select
            If .gbFamiglieUnità(.box_FamilyUnits.SelectedIndex).isEC Then
                RigaEco(.gbDizionario.Desc2(705), "", (10 - 2 * (4 - unità.velRatedKey)).ToString, "", "V")
            Else
                RigaEco(.gbDizionario.Desc2(705), "", .gbDizionario.Desc2(4001), "", "V")
            End If
            RigaEco(.gbDizionario.Desc2(706), "", .gbDizionario.Desc2(46), "", "-")
            RigaEco(.gbDizionario.Desc2(96), "", "20", "", "°C")
            RigaEco(.gbDizionario.Desc2(124), "", "3", "", "K")
        End With
    End Sub

    Private Shared Function ValoreEco(ByVal dentro As Boolean, ByVal x As Double) As String
        Return If(dentro, x.ToString("F2"), "-")
    End Function

    ''' <summary>Adds a row of up to five texts to tblEcodesign; missing cells are "".</summary>
    Private Sub RigaEco(ByVal ParamArray testi() As String)
        Dim r As Integer = tblEcodesign.Rows.Add()
        For k As Integer = 0 To 4
            tblEcodesign.Item(k, r).Value = If(k < testi.Length, testi(k), "")
        Next
    End Sub

    Private Sub Grassetto()
        tblEcodesign.Rows(tblEcodesign.RowCount - 1).DefaultCellStyle.Font = New Font(tblEcodesign.Font, FontStyle.Bold)
    End Sub

#End Region

    ''' <summary>
    ''' A new entry with the selection of the row Technical data was opened for and the conditions
    ''' of this tab (poly = False) or of the poly panel (poly = True).
    ''' </summary>
    Private Function NuovoPunto(ByVal poly As Boolean) As Performance
        Dim c As New Performance
        AcquisizioneDatiSelezione(frmMainScreen.gNumeroCompressore, c)
        If poly Then
            AcquisizioneDatiAlContornoPoly(c)
        Else
            AcquisizioneDatiAlContorno(c)
        End If
        Return c
    End Function

    Private Function CompressoreSelezionato(ByVal c As Performance) As Compressor
        Return frmMainScreen.ListaCompressori()(c.Compressor, "index")
    End Function

End Class
