Imports CALSAZA
Imports System.Reflection

''' <summary>
''' TecData's calculations driven from the main screen: the performance table, the
''' polynomials refitted at the poly panel's conditions and the EcoDesign tables.
''' </summary>
Public Class TecDataCalcTests

    ''' <summary>Te -40…-30 and Tc 40…45 by 5: (-40, 45) is outside the SH envelope.</summary>
    Private Function TabellaSH(ByVal f As frmMainScreen) As TecData
        Scegli(f.box_Family, "Semi-hermetic reciprocating SH")
        Scegli(f.box_Comp_1, "B4-15.2Y")
        f.ud_Te.Value = -35
        f.ud_Tc.Value = 40
        Dim t As TecData = DatiTecnici(f)
        t.ud_TeStart.Value = -40
        t.ud_TeEnd.Value = -30
        t.ud_TeInc.Value = 5
        t.ud_TcStart.Value = 40
        t.ud_TcEnd.Value = 45
        t.ud_TcInc.Value = 5
        Return t
    End Function

    <Fact>
    Public Sub ColumnsTableHasOneRowPerPointAndAnEmptyRangeGivesNoRows()
        Try
            Dim f As frmMainScreen = Schermata()
            Dim t As TecData = TabellaSH(f)
            t.cmd_Calc.PerformClick()
            Dim g As DataGridView = t.tblPerformanceDetails
            ' T.Evap, T.Cond and the three outputs ticked by default.
            Assert.Equal(5, g.ColumnCount)
            Assert.Equal(t.ck_v1.Text & " [kW]", g.Columns(2).HeaderText)
            Assert.Equal(6, g.RowCount)
            Assert.Equal({"-40", "45", "-", "-", "-"}, Enumerable.Range(0, 5).Select(Function(j) CStr(g(j, 1).Value)).ToArray)
            ' (-40, 40) is in the additional-cooling zone; (-35, 40) is the main screen's point.
            Assert.Equal(Color.LightSteelBlue, g(2, 0).Style.BackColor)
            Assert.Equal({"-35", "40"}, {g(0, 2).Value, g(1, 2).Value})
            Assert.Equal(Split(f.gbUM(0).CustomUMs(f.Ciclo(1).CoolingCapacity_FS))(0), g(2, 2).Value)

            ' A start past its end: no points, no rows.
            t.ud_TeStart.Value = 0
            t.cmd_Calc.PerformClick()
            Assert.Equal(0, g.RowCount)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub ParametersTableHasTheBlocksThatBeginPrintCounts()
        Try
            Dim f As frmMainScreen = Schermata()
            Dim t As TecData = TabellaSH(f)
            t.opt_2.Checked = True
            t.cmd_Calc.PerformClick()
            Dim g As DataGridView = t.tblPerformanceDetails
            Assert.Equal({"-40", "-35", "-30"}, {g.Columns(2).HeaderText, g.Columns(3).HeaderText, g.Columns(4).HeaderText})
            ' Per output a title row and the two Tc rows, then one closing empty row.
            Assert.Equal(3 * 3 + 1, g.RowCount)
            Assert.Equal({"T.Cond", t.ck_v1.Text & " [kW]", ""}, {g(0, 0).Value, g(1, 0).Value, g(2, 0).Value})
            Assert.Equal({"45", "-"}, {g(0, 2).Value, g(2, 2).Value})
            Assert.Equal({"T.Cond", t.ck_v2.Text & " [kW]", ""}, {g(0, 3).Value, g(1, 3).Value, g(2, 3).Value})
            Assert.Equal("", g(0, 9).Value)

            CALSAZA.My.MyProject.Forms.frm_printTech.ck_perf.Checked = True
            GetType(TecData).GetMethod("PrintDocument1_BeginPrint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {Nothing, Nothing})
            Dim campo = Function(nome As String) GetType(TecData).GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(t)
            Assert.Equal(3, campo("gbRigheParametro"))
            Assert.Equal(True, campo("gbStampaPerformance"))
            Assert.Equal(11, campo("gbMax_c"))
            ' A longer value in a later block narrows the printed columns too.
            g(2, 4).Value = "123456.78"
            GetType(TecData).GetMethod("PrintDocument1_BeginPrint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {Nothing, Nothing})
            Assert.Equal(8, campo("gbMax_c"))
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>
    ''' At the polynomials' reference conditions (OH = PolySH, SC = PolySC, 50 Hz) the refit gives
    ''' back the stored power, current and mass flow. Performance takes the capacity from mass flow
    ''' × enthalpy rise, which the stored capacity polynomial matches within its own fit.
    ''' </summary>
    <Fact>
    Public Sub RefitReproducesTheStoredPolynomialAtTheReferenceConditions()
        Try
            Dim f As frmMainScreen = Schermata("Semi-hermetic reciprocating SH")
            Scegli(f.box_Comp_1, "B4-15.2Y")
            Dim t As TecData = DatiTecnici(f)
            Dim k As Compressor = f.Compressori(0, "index")
            t.box_OH_poly.SelectedIndex = 0
            t.ud_OH_poly.Value = CDec(k.PolySH)
            t.ud_SC_poly.Value = CDec(k.PolySC)
            t.tabInfo.SelectTab("tabPoly")
            Application.DoEvents()
            t.cmd_calc_poly_poly.PerformClick()

            Assert.True(t.panelPoly1.Visible)
            Assert.Equal(f.gbDizionario.Desc2(95) & " = " & k.PolySH & " K", t.lbl_Tasp1.Text)
            Dim g As DataGridView = t.tblPoly_Custom
            Assert.Equal(5, g.ColumnCount)
            For q As Integer = 0 To 3
                Dim c() As Double = Enumerable.Range(0, 10).Select(Function(i) Double.Parse(CStr(g(q + 1, i).Value))).ToArray
                Dim ref() As Double = k.Coefficienti(CStr(f.box_Refrigerant.SelectedItem), q)
                For Each p As Double() In {New Double() {-20, 30}, New Double() {-10, 40}, New Double() {0, 50}}
                    Dim scarto As Double = EN12900(c, p(0), p(1)) / EN12900(ref, p(0), p(1)) - 1
                    Assert.True(Math.Abs(scarto) < If(q = 0, 0.005, 0.0001), "quantity " & q & " at " & p(0) & "/" & p(1) & ": " & scarto)
                Next
            Next
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>
    ''' The SEPR of an EC unit worked by hand from its rated points A…D (MT column): demand
    ''' PA·(0.4 + 0.6·(T − 5)/27), on/off degradation Cdc 0.25, hours 292, 1428, 1596, 4196.
    ''' </summary>
    <Fact>
    Public Sub EcoDesignSeprIsWorkedFromTheRatedPoints()
        Try
            Dim f As frmMainScreen = Schermata("Condensing units EWA (EC fans)", "EWA 15-4E")
            Dim t As TecData = DatiTecnici(f)
            Dim g As DataGridView = t.tblEcodesign
            ' Five-condition layout: first table Te, PA, SEPR; tables A, B, C, D, 3; 7 other items.
            Assert.Equal(38, g.RowCount)
            Assert.Equal("SEPR", g(1, 3).Value)
            Dim v = Function(r As Integer) Double.Parse(CStr(g(2, r).Value))
            Dim Tamb() As Double = {32, 25, 15, 5}, ore() As Double = {292, 1428, 1596, 4196}
            Dim domanda As Double = 0, consumo As Double = 0
            For j As Integer = 0 To 3
                Dim P As Double = v(6 + 5 * j), D As Double = v(7 + 5 * j)
                Dim Pc As Double = v(6) * (0.4 + 0.6 * (Tamb(j) - 5) / 27)
                domanda += ore(j) * Pc
                consumo += ore(j) * Pc / (P / D * (1 - 0.25 * (1 - Math.Min(1, Pc / P))))
            Next
            Assert.True(Math.Abs(domanda / consumo - v(3)) < 0.02, domanda / consumo & " vs " & v(3))
            Assert.Equal("SEPR = " & g(2, 3).Value, f.lbl_SEPR.Text)
            Assert.Equal(f.gbDizionario.Desc2(191) & ": EWA 15-4E", t.lbl_EcoDUnit.Text)

            ' The performance table of a unit runs over the ambient temperature.
            t.cmd_Calc.PerformClick()
            Assert.Equal("T.Amb [°C]", t.tblPerformanceDetails.Columns(1).HeaderText)
        Finally
            Chiudi()
        End Try
    End Sub
End Class
