Imports CALSAZA

''' <summary>
''' The main screen driven through its own controls: Load reads the data, Calculate fills Ciclo
''' and frm_info, a row's button opens TecData. Every step stays on the test's thread, where the
''' default instances live, and the forms are closed at the end.
''' </summary>
Public Class MainScreenTests

    Private Function Info() As DataGridView
        Return CALSAZA.My.MyProject.Forms.frm_info.tblPerformanceDetails
    End Function

    <Fact>
    Public Sub CalculateOneRowShowsOneColumn()
        Try
            Dim f As frmMainScreen = Schermata("Semi-hermetic reciprocating SH")
            Scegli(f.box_Comp_1, "B4-15.2Y")
            Assert.Equal(1D, f.ud_FS_1.Value)
            Assert.Equal(0D, f.ud_FS_2.Value + f.ud_VS_2.Value)
            f.cmd_Calculate.PerformClick()

            Assert.Equal(1, f.Ciclo.CountSingleComp)
            Assert.Equal(1, f.contaCompName)
            Assert.True(LibreriaGrafica.gbIsSingleComp)
            Assert.True(f.Ciclo.PTotalComp.CoolingCapacity_FS > 0)
            Assert.Equal("400/3/50/DOL-STAR", f.Ciclo(1).MotorDescription)
            ' One entry: one column, no total (the P&I print tests ColumnCount = 1).
            Assert.Equal(1, Info.ColumnCount)
            Assert.Equal("B4-15.2Y", Info.Columns(0).HeaderText)
            Assert.Equal(f.gbUM(0).CustomUMs(f.Ciclo(1).CoolingCapacity_FS), Info(0, 1).Value)
            Assert.True(f.cmd_TecData_1.Enabled)
            Assert.False(f.cmd_TecData_2.Enabled)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub CalculateTwoRowsKeepsTheUnitCountsAndAddsTheTotal()
        Try
            Dim f As frmMainScreen = Schermata("Semi-hermetic inverter FI")
            Scegli(f.box_Comp_1, "C4-20.2F")
            f.ud_FS_1.Value = 2
            Scegli(f.box_Comp_2, "W6-35.2F")
            ' GestioneInverter 2: variable speed only, within 30…70 Hz.
            Assert.Equal(0D, f.ud_FS_2.Maximum)
            Assert.Equal(30D, f.ud_F_2.Minimum)
            f.ud_VS_2.Value = 1
            f.ud_F_2.Value = 60
            f.cmd_Calculate.PerformClick()

            Assert.Equal(2, f.Ciclo.CountSingleComp)
            Assert.Equal(2, f.contaCompName)
            ' AcquisizioneDatiSelezione caps FS to 1; Calculate keeps the screen's count.
            Assert.Equal(2, f.Ciclo(1).FS)
            Assert.Equal(60.0, f.Ciclo(2).Frequency)
            Dim somma As Double = 2 * f.Ciclo(1).CoolingCapacity_FS + f.Ciclo(2).CoolingCapacity_VS
            Assert.Equal(somma, f.Ciclo.PTotalComp.CoolingCapacity_FS, 6)
            Assert.Equal(3, Info.ColumnCount)
            Assert.Equal(f.gbDizionario.Desc2(274), Info.Columns(2).HeaderText)
            Assert.Equal("3", Info(2, 0).Value)
            Assert.Equal(f.gbUM(0).CustomUMs(somma), Info(2, 1).Value)

            ' Row 2 moves to a fixed-speed-only model: its unit stays, now at fixed speed.
            Scegli(f.box_Family, "Semi-hermetic reciprocating SH")
            Assert.Equal(1D, f.ud_FS_2.Value)
            Assert.Equal(0D, f.ud_VS_2.Maximum)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub SixtyHertzSupplyGivesTheUlCodeOnce()
        Try
            Dim f As frmMainScreen = Schermata("Semi-hermetic reciprocating SH")
            Scegli(f.box_powerSup, "60 Hz")
            Scegli(f.box_pSupDisp, "460/3/60")
            Assert.Equal("60 Hz", f.gbUM(16).Unità)
            Scegli(f.box_Comp_1, "B4-15.2Y")
            Assert.Equal(New Object() {"DOL UL"}, f.box_Conn_1.Items.Cast(Of Object).ToArray)
            f.cmd_Calculate.PerformClick()
            ' ULconnection (in AcquisizioneDatiSelezione) and DefineTotal both append the code.
            Assert.Equal("B4-15.2Y-4SU", f.Ciclo(1).CName)
            Assert.Equal("B4-15.2Y-4SU", Info.Columns(0).HeaderText)

            ' The automatic connection of the polynomial iteration goes into the motor
            ' description; the row keeps the connection chosen on it.
            Scegli(f.box_Comp_1, "S6-30.2Y")
            Assert.Equal("PWS UL", f.box_Conn_1.SelectedItem)
            f.automaticConn = True
            Dim p As New Performance With {.Compressor = f.box_Comp_1.SelectedIndex, .CName = "S6-30.2Y"}
            CALSAZA.My.MyProject.Forms.TecData.AcquisizioneDatiSelezione(1, p, True)
            Assert.Equal("460/3/60/DOL UL", p.MotorDescription)
            Assert.Equal("PWS UL", f.box_Conn_1.SelectedItem)

            ' The two-stage series has no UL motors: its 460 V PWS motor gets its own code.
            Scegli(f.box_Family, "Two-stage reciprocating TS")
            Scegli(f.box_powerSup, "60 Hz")
            Scegli(f.box_pSupDisp, "460/3/60")
            Assert.Equal("PWS", f.box_Conn_1.SelectedItem)
            f.ud_Te.Value = -30
            f.ud_Tc.Value = 40
            f.cmd_Calculate.PerformClick()
            Assert.Equal("2S6-25.2Y-4PU", f.Ciclo(1).CName)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub OutOfEnvelopePointShowsItsErrorAndEmptyRowsCannotCalculate()
        Try
            Dim f As frmMainScreen = Schermata("Semi-hermetic reciprocating SH")
            f.ud_Te.Value = 30
            f.cmd_Calculate.PerformClick()
            Assert.Equal("10", f.Ciclo(1).ErrorCode)
            Assert.Equal("-", Info(0, 1).Value)
            Assert.Equal(f.gbDizionario.Desc2(6027), Info(0, Info.RowCount - 1).Value)

            ' Any change drops the result; with no units in any row there is nothing to total.
            Assert.True(f.cmd_TecData_1.Enabled)
            f.ud_FS_1.Value = 0
            Assert.False(f.cmd_TecData_1.Enabled)
            Assert.False(f.cmd_Calculate.Enabled)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingTheCo2FamilyStartsSubcriticalBelowItsCriticalPoint()
        Try
            Dim f As frmMainScreen = Schermata("Semi-hermetic reciprocating SH")
            Scegli(f.box_Family, "Transcritical CO2 TK")
            Assert.Equal(0, f.box_SkTk.SelectedIndex)
            Assert.Equal(25D, f.ud_Tc.Value)
            f.cmd_Calculate.PerformClick()
            Assert.Equal("", f.Ciclo(1).ErrorCode)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub UnitModeCalculatesTheUnitFromTheAmbient()
        Try
            Dim f As frmMainScreen = Schermata()
            f.opt_Units.Checked = True
            Assert.True(f.gbIsAirCondUnit)
            Scegli(f.box_FamilyUnits, "Condensing units EWA (EC fans)")
            Assert.Equal(Welrevio.ErpCertification.Logo, f.EcoDesignCert)
            Assert.True(f.lbl_SEPR.Visible)
            Scegli(f.box_Unit, "EWA 30-6E")
            ' The units' compressors are in the units' order.
            Assert.Equal(f.box_Unit.SelectedIndex, f.box_Comp_1.SelectedIndex)
            Assert.False(f.box_Comp_2.Enabled)
            f.box_fanSpeed.SelectedIndex = 1
            f.ud_Ta.Value = 32
            f.cmd_Calculate.PerformClick()

            Dim u As AirCondensingUnit = f.gbUnitàCondensantiAria(f.box_Unit.SelectedIndex)
            With f.Ciclo(1)
                Assert.Equal("EWA 30-6E", .CName)
                Assert.Equal(32.0, .Ta)
                Assert.Equal(f.gbUnitàCondensantiAria.Condensatori(u.KeyCond_1 + 1, "key").UA, .UA_Cond)
                Assert.True(.Tc > .Ta)
            End With
            Assert.Equal("EWA 30-6E", Info.Columns(0).HeaderText)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub TechnicalDataOpensForTheRow()
        Try
            Dim f As frmMainScreen = Schermata("Semi-hermetic reciprocating SH")
            Scegli(f.box_Comp_2, "S6-30.2Y")
            f.ud_FS_2.Value = 1
            f.cmd_Calculate.PerformClick()
            f.cmd_TecData_2.PerformClick()
            Application.DoEvents()

            Assert.Equal(2, f.gNumeroCompressore)
            Assert.True(LibreriaGrafica.gbMaxX > LibreriaGrafica.gbMinX)
            Dim t As TecData = CALSAZA.My.MyProject.Forms.TecData
            Assert.True(t.Visible)
            Assert.Contains("S6-30.2Y", t.lbl_CName.Text)
        Finally
            Chiudi()
        End Try
    End Sub
End Class
