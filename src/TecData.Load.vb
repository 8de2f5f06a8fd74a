' Fills the technical-data form for the compressor or air-cooled unit selected on frmMainScreen.
' TecData_Load copies the main screen's superheat, subcooling and gas-cooler settings into two
' sets of controls, one for the custom tab and one for the "_poly" tab. It then loads the
' selection into a Performance object, looks up the matching Compressor, and uses both to set
' frequency or speed bounds, tab visibility and the evaporating and condensing grid ranges.
' Translation, polynomial data, envelope, plant drawing, coupling, technical data, documentation
' and ecodesign are filled by later calls in a fixed order. gbConsenso stays False for the whole
' load and becomes True only at its end.
Imports CALSAZA.Compressori

Imports CALSAZA.Compressori.MotoreCalcolo
Imports CALSAZA.LibreriaRefrigerante
Imports CALSAZA.TabPageModule

Partial Public Class TecData
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Order matters here: c must be filled by AcquisizioneDatiSelezione before anything reads it,
    ''' and is2stageECO must be set before AggiornaInterfaccia_Lingua, which reads it to choose the
    ''' box_DrawingsOption item texts.
    ''' </summary>
    Private Sub TecData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Receives the current selection from AcquisizioneDatiSelezione and is then passed to
        ' RecuperaPolyEN, GestisciAppEnvelope and GestisciMotoreGiuntoCoprigiunto, so all tabs
        ' describe the same operating point.
        Dim c As New Performance
        ' Held False while controls are populated below, and set True again only as the last step
        ' of the load.
        gbConsenso = False

        ' Passed to Comp.CalcLimEstremi and afterwards read as the evaporating and condensing
        ' limits that seed the start and end of the calculation grid.
        Dim TeMin As Double, TeMax As Double, TcMin As Double, TcMax As Double

        With frmMainScreen

            'Mostro o nascondo i bottoni CompSEL
            If .Show_catalogButton Then
                Me.cmd_catalog_excel.Visible = True
            Else
                Me.cmd_catalog_excel.Visible = False
            End If

            If .Show_polyCatalogButton Then
                Me.cmd_calcAllPoly.Visible = True
            Else
                Me.cmd_calcAllPoly.Visible = False
            End If

            ' The plain controls and their "_poly" twins take the same main-screen indexes, so
            ' both tabs open with identical conditions.
            Me.box_OH.SelectedIndex = .box_OH.SelectedIndex
            Me.box_EvOH.SelectedIndex = .box_EvOH.SelectedIndex
            Me.box_SkTk.SelectedIndex = .box_SkTk.SelectedIndex

            Me.box_OH_poly.SelectedIndex = .box_OH.SelectedIndex
            Me.box_EvOH_poly.SelectedIndex = .box_EvOH.SelectedIndex

            'unit simulation
            If Not .gbIsAirCondUnit Then
                ' Index 0 of box_SkTk shows the subcooling combo and value. Any other index hides
                ' the combo, shows lbl_gasCoolOT, and loads ud_SC from the main screen's ud_Tc
                ' instead of ud_SC.
                If Me.box_SkTk.SelectedIndex = 0 Then
                    Me.panel_modifica_poly.Visible = True
                    lbl_title_condizioni_poly.Visible = True
                    Me.box_SC.SelectedIndex = .box_SC.SelectedIndex
                    Me.box_SC.Visible = True
                    Me.box_SC.Enabled = True
                    Me.lbl_gasCoolOT.Visible = False
                    Me.ud_SC.Value = .ud_SC.Value
                    Me.ud_SC_poly.Enabled = True


                    Me.box_SC_poly.SelectedIndex = .box_SC.SelectedIndex
                    Me.box_SC_poly.Visible = True
                    Me.box_SC_poly.Enabled = True
                    Me.lbl_gasCoolOT_poly.Visible = False
                    Me.ud_SC_poly.Value = .ud_SC.Value
                    Me.ud_SC_poly.Enabled = True

                    ' gbUM(5) supplies the unit for absolute temperatures throughout this method,
                    ' as in the lbl_Te caption and the TeMin/TeMax conversions.
                    Me.lbl_Tc.Text = .gbDizionario.Desc2(144) & " [" & .gbUM(5).Unità & "]"

                    ' Subcooling mode 0 takes the gbUM(6) unit, which is also the unit of the grid
                    ' increments; any other mode takes the gbUM(5) temperature unit.
                    If Me.box_SC.SelectedIndex = 0 Then
                        Me.lbl_SC_UM.Text = .gbUM(6).Unità
                    Else
                        Me.lbl_SC_UM.Text = .gbUM(5).Unità
                    End If

                    If Me.box_SC_poly.SelectedIndex = 0 Then
                        Me.lbl_SC_UM_poly.Text = .gbUM(6).Unità
                    Else
                        Me.lbl_SC_UM_poly.Text = .gbUM(5).Unità
                    End If

                    ' ck_v9 and ck_v10 are usable only while the main screen's Panel3 is visible.
                    If .Panel3.Visible Then
                        Me.ck_v10.Enabled = True
                        Me.ck_v9.Enabled = True
                    Else
                        Me.ck_v10.Enabled = False
                        Me.ck_v9.Enabled = False
                    End If

                Else
                    Me.box_SC.Visible = False
                    Me.lbl_gasCoolOT.Visible = True
                    ' In this mode the subcooling field holds the main screen's ud_Tc value, and
                    ' its unit label becomes the gbUM(5) temperature unit.
                    Me.ud_SC.Value = .ud_Tc.Value
                    Me.ud_SC.Enabled = True

                    Me.box_SC_poly.Visible = False
                    Me.lbl_gasCoolOT_poly.Visible = True
                    Me.ud_SC_poly.Value = .ud_Tc.Value
                    Me.ud_SC_poly.Enabled = True

                    ' The caption switches to dictionary entry 2092 with the gbUM(7) unit, the
                    ' same unit used below for the condensing range when box_SkTk is at index 1.
                    Me.lbl_Tc.Text = .gbDizionario.Desc2(2092) & " [" & .gbUM(7).Unità & "]"
                    Me.lbl_SC_UM.Text = .gbUM(5).Unità

                    Me.lbl_SC_UM_poly.Text = .gbUM(5).Unità
                End If

            Else

                ' For air-cooled units the poly editing panel is hidden, and the subcooling
                ' controls mirror the main screen but are disabled, so these values cannot be
                ' edited here.
                Me.panel_modifica_poly.Visible = False
                lbl_title_condizioni_poly.Visible = False

                Me.box_SC.SelectedIndex = .box_SC.SelectedIndex
                Me.box_SC.Visible = True
                Me.box_SC.Enabled = False
                Me.lbl_gasCoolOT.Visible = False
                Me.ud_SC.Value = .ud_SC.Value
                Me.ud_SC.Enabled = False



                Me.box_SC_poly.SelectedIndex = .box_SC.SelectedIndex
                Me.box_SC_poly.Visible = True
                Me.box_SC_poly.Enabled = False
                Me.lbl_gasCoolOT_poly.Visible = False
                Me.ud_SC_poly.Value = .ud_SC.Value
                Me.ud_SC_poly.Enabled = False

                ' Dictionary entry 199 is also the caption AggiornaInterfaccia_Lingua uses for the
                ' fixed ambient temperature labels.
                Me.lbl_Tc.Text = .gbDizionario.Desc2(199) & " [" & .gbUM(5).Unità & "]"
                Me.panel_modifica_poly.Visible = False
            End If

            If Me.box_OH.SelectedIndex = 0 Then
                Me.lbl_OH_UM.Text = .gbUM(6).Unità
            Else
                Me.lbl_OH_UM.Text = .gbUM(5).Unità
            End If

            If Me.box_OH_poly.SelectedIndex = 0 Then
                Me.lbl_OH_UM_poly.Text = .gbUM(6).Unità
            Else
                Me.lbl_OH_UM_poly.Text = .gbUM(5).Unità
            End If

            ' Evaporator superheat mode 0 uses the gbUM(6) unit; any other mode is shown as a
            ' percentage.
            If Me.box_EvOH.SelectedIndex = 0 Then
                Me.lbl_EvOH_UM.Text = .gbUM(6).Unità
            Else
                Me.lbl_EvOH_UM.Text = "%"
            End If

            If Me.box_EvOH_poly.SelectedIndex = 0 Then
                Me.lbl_EvOH_UM_poly.Text = .gbUM(6).Unità
            Else
                Me.lbl_EvOH_UM_poly.Text = "%"
            End If

            Me.lbl_Te.Text = .gbDizionario.Desc2(143) & " [" & .gbUM(5).Unità & "]"

            Me.ud_OH.Value = .ud_OH.Value
            Me.ud_EvOH.Value = .ud_EvOH.Value

            Me.ud_OH_poly.Value = .ud_OH.Value
            Me.ud_EvOH_poly.Value = .ud_EvOH.Value

            ' Fills c with the main screen's selection for compressor number gNumeroCompressore.
            Call AcquisizioneDatiSelezione(.gNumeroCompressore, c, False)

            Dim Comp As Compressor

            ' The Compressor is looked up by c.Compressor in the main screen's compressor list,
            ' or, for air-cooled units, in the compressor list of gbUnitàCondensantiAria. In the
            ' air-cooled case the main screen's selected unit index is also kept in
            ' gbBoxUnitIndex.
            If Not .gbIsAirCondUnit Then
                Comp = .Compressori(c.Compressor, "index")
                cmd_calc_poly.Visible = False
                cmd_calc_poly_poly.Visible = True
            Else
                Comp = .gbUnitàCondensantiAria.Compressori(c.Compressor, "index")
                cmd_calc_poly.Visible = False
                cmd_calc_poly_poly.Visible = False
                Me.gbBoxUnitIndex = .box_Unit.SelectedIndex
            End If

            ' is2stageECO is 0 unless ModelDef is 120 and the compressor name starts with "2". In
            ' that case it is 2 when c.isEco is set and 1 otherwise. Both
            ' AggiornaInterfaccia_Lingua and the drawings option read it.
            If .Compressori.ModelDef = 120 And Comp.CName(0) = "2" Then
                If c.isEco Then
                    is2stageECO = 2
                Else
                    is2stageECO = 1
                End If
            Else
                is2stageECO = 0
            End If


            ' Under RSH with a partial step, the heading adds a count of Math.Round((1 -
            ' StepValue/100) * PistNum). For example, 75 % of 4 pistons gives Round(1.0) = 1,
            ' shown as "75 % RSH (N.1)". Round uses banker's rounding, so 50 % of 5 pistons gives
            ' Round(2.5) = 2.
            If Not .gbIsAirCondUnit Then
                If CALSAZA.frmMainScreen.isRSH And c.StepValue <> 100 Then
                    lbl_CName.Text = .gbDizionario(1) & " > " & c.CName & " / " & .gbDizionario.Desc2(83) & " > " & c.MotorDescription & " / " & .gbDizionario.Desc2(2125) & " > " & c.StepValue & " % RSH (N." & Math.Round((1 - c.StepValue / 100) * Comp.PistNum) & ")"
                Else
                    lbl_CName.Text = .gbDizionario(1) & " > " & c.CName & " / " & .gbDizionario.Desc2(83) & " > " & c.MotorDescription & " / " & .gbDizionario.Desc2(2125) & " > " & c.StepValue & " %"
                End If
            Else
                If CALSAZA.frmMainScreen.isRSH And c.StepValue <> 100 Then
                    lbl_CName.Text = .gbDizionario(1) & " > " & c.CName & " / " & .gbDizionario.Desc2(83) & " > " & c.MotorDescription & " / " & .gbDizionario.Desc2(2125) & " > " & c.StepValue & " % RSH (N." & Math.Round((1 - c.StepValue / 100) * Comp.PistNum) & ")"
                Else
                    lbl_CName.Text = .gbDizionario(1) & " > " & c.CName & " / " & .gbDizionario.Desc2(83) & " > " & c.MotorDescription & " / " & .gbDizionario.Desc2(2125) & " > " & c.StepValue & " %"
                End If
            End If


            If c.isEco = 1 Then lbl_CName.Text &= " / " & .gbDizionario.Desc2(66) & " > ON"

            ' Frequency variation is offered only when the compressor enables frequency or speed
            ' and GestioneInverter is 0 or 2. Otherwise the check boxes are disabled and both
            ' ranges collapse to 0..0.
            If (Comp.FreqEnable Or Comp.SpeedEnable) And (Comp.GestioneInverter = 0 Or Comp.GestioneInverter = 2) Then

                Me.ck_freq.Enabled = True
                Me.ck_freq.Checked = False
                Me.ck_freq_poly.Enabled = True
                Me.ck_freq_poly.Checked = False

                ' The bounds come from the frequency limits when FreqEnable is set, and from the
                ' speed limits otherwise. They are set before Value because a NumericUpDown
                ' rejects a Value outside its current Minimum..Maximum.
                If Comp.FreqEnable = True Then
                    Me.ud_F.Minimum = Comp.MinFrequency
                    Me.ud_F.Maximum = Comp.MaxFrequency

                    Me.ud_F_poly.Minimum = Comp.MinFrequency
                    Me.ud_F_poly.Maximum = Comp.MaxFrequency
                Else
                    Me.ud_F.Minimum = Comp.MinSpeed
                    Me.ud_F.Maximum = Comp.MaxSpeed

                    Me.ud_F_poly.Minimum = Comp.MinSpeed
                    Me.ud_F_poly.Maximum = Comp.MaxSpeed
                End If

                Me.ud_F.Value = c.Frequency
                Me.ud_F_poly.Value = c.Frequency

                ' With GestioneInverter = 2, variable frequency is forced on and the check boxes
                ' are locked.
                If Comp.GestioneInverter = 2 Then
                    Me.ck_freq.Checked = True
                    Me.ck_freq.Enabled = False
                    Me.ck_freq_poly.Checked = True
                    Me.ck_freq_poly.Enabled = False

                Else
                    Me.ck_freq.Checked = False
                    Me.ck_freq.Enabled = True
                    Me.ck_freq_poly.Checked = False
                    Me.ck_freq.Enabled = True

                End If

            Else
                Me.ck_freq.Enabled = False           'Frequenza su off
                Me.ck_freq.Checked = False

                Me.ud_F.Minimum = 0
                Me.ud_F.Maximum = 0

                Me.ck_freq_poly.Enabled = False         'Frequenza su off
                Me.ck_freq_poly.Checked = False

                Me.ud_F_poly.Minimum = 0
                Me.ud_F_poly.Maximum = 0
            End If

            'nasconde eventuale tabpage della documentazione
            HideTabPage(tabInfo, "TabDocumentation")

            ' When the compressor has motors, the coupling tab is hidden, and the frequency unit
            ' is gbUM(9) except for family key 157, which uses gbUM(8). Without motors, gbUM(8) is
            ' used and the coupling tab is added if absent.
            If Comp.MotorCount > 0 Then
                HideTabPage(tabInfo, "tabCoupling")

                If .Famiglie(.gbFamigliaSelezionata, "index").key <> 157 Then
                    Me.lbl_F_UM.Text = .gbUM(9).Unità
                    Me.lbl_F_UM_poly.Text = .gbUM(9).Unità
                Else
                    Me.lbl_F_UM.Text = .gbUM(8).Unità
                    Me.lbl_F_UM_poly.Text = .gbUM(8).Unità
                End If


            Else
                Me.lbl_F_UM.Text = .gbUM(8).Unità
                Me.lbl_F_UM_poly.Text = .gbUM(8).Unità
                If Not tabInfo.TabPages.Contains(tabCoupling) Then ShowTabPage(tabInfo, "tabCoupling", -1)
            End If

            ' The ecodesign tab appears only for air-cooled units whose family is EC, or when
            ' lbl_SEPR is visible and EcoDesignCert exceeds 1. The same test guards
            ' GestisciEcodesign later, so the tab and its content stay in step.
            If Not frmMainScreen.isCina Then

                With frmMainScreen
                    If .gbIsAirCondUnit Then
                        If .gbFamiglieUnità(.box_FamilyUnits.SelectedIndex).isEC Or (frmMainScreen.lbl_SEPR.Visible And frmMainScreen.EcoDesignCert > 1) Then
                            If Not tabInfo.TabPages.Contains(tabEcoDesign) Then ShowTabPage(tabInfo, "tabEcoDesign", -1)
                        Else
                            HideTabPage(tabInfo, "tabEcoDesign")
                        End If
                    Else
                        HideTabPage(tabInfo, "tabEcoDesign")
                    End If
                End With

                ShowTabPage(tabInfo, "TabDocumentation", -1)

            Else
                HideTabPage(tabInfo, "tabEcoDesign")
                HideTabPage(tabInfo, "TabDocumentation")
            End If

            ' Only keys 4100 through 4198 get the dictionary 2200 text; every other key gets a
            ' single space.
            If Comp.Key > 4099 And Comp.Key < 4199 Then
                lbl_coupling.Text = .gbDizionario(2200)
            Else
                lbl_coupling.Text = " "
            End If

            ' The limits are converted with CustomUM before being put into the up/down controls,
            ' so the grid is shown in the user's units.
            Comp.CalcLimEstremi(TeMin, TeMax, TcMin, TcMax)

            Me.ud_TeStart.Value = .gbUM(5).CustomUM(TeMin)
            Me.ud_TeEnd.Value = .gbUM(5).CustomUM(TeMax)

            ' SK compressors use TcMin directly as a temperature. Otherwise, box_SkTk index 1 uses
            ' TcMin in gbUM(7) units. The remaining case passes TcMin, multiplied by 100000, to
            ' T_D for R744, subtracts 273.15 as a kelvin-to-Celsius step, converts with gbUM(5)
            ' and rounds up with Ceiling.
            If Not .gbIsAirCondUnit Then
                If Comp.Type = "SK" Then
                    Me.ud_TcStart.Value = .gbUM(5).CustomUM(TcMin)
                Else
                    If Me.box_SkTk.SelectedIndex = 1 Then
                        Me.ud_TcStart.Value = .gbUM(7).CustomUM(TcMin)
                    Else
                        Me.ud_TcStart.Value = System.Math.Ceiling(.gbUM(5).CustomUM(LibreriaRefrigerante.T_D("R744", .gbUM(7).ReverseCustomUM(.gbUM(7).CustomUM(TcMin)) * 100000) - 273.15))
                        Dim t1 As Integer = .gbUM(7).ReverseCustomUM(TcMin)
                        Dim t2 As Integer = LibreriaRefrigerante.T_D("R744", .gbUM(7).ReverseCustomUM(TcMin) * 100000)
                    End If
                End If

                ' The end of the condensing range follows the same cases as the start, except that
                ' the last case uses a fixed 30 instead of TcMax.
                If Comp.Type = "SK" Then
                    Me.ud_TcEnd.Value = .gbUM(5).CustomUM(TcMax)
                Else
                    If Me.box_SkTk.SelectedIndex = 1 Then
                        Me.ud_TcEnd.Value = .gbUM(7).CustomUM(TcMax)
                    Else
                        Me.ud_TcEnd.Value = .gbUM(5).CustomUM(30)
                    End If
                End If

            Else
                ' Air-cooled units use a fixed range of 27 to 43 instead of the compressor limits,
                ' labelled with Desc2(199) as set for lbl_Tc above.
                Me.ud_TcStart.Value = .gbUM(5).CustomUM(27)
                Me.ud_TcEnd.Value = .gbUM(5).CustomUM(43)
            End If



            ' Evaporating steps are 5 in gbUM(6) units. Condensing steps are also 5, except for
            ' non-SK compressors with box_SkTk at index 1, which use 10 in gbUM(7) units.
            Me.ud_TeInc.Value = .gbUM(6).CustomUM(5)

            If Comp.Type = "SK" Then
                Me.ud_TcInc.Value = .gbUM(6).CustomUM(5)
            Else
                If Me.box_SkTk.SelectedIndex = 1 Then
                    Me.ud_TcInc.Value = .gbUM(7).CustomUM(10)
                Else
                    Me.ud_TcInc.Value = .gbUM(6).CustomUM(5)
                End If
            End If


        End With

        ' The grid columns are cleared here, before RecuperaPolyEN and the other fill routines run
        ' below.
        Me.tabInfo.SelectTab(0)

        Me.tblPerformanceDetails.Columns.Clear()
        Me.tblPoly_Custom.Columns.Clear()

        'tab performance custom
        Me.lbl_title1.Visible = False
        Me.panelPoly1.Visible = False
        Me.tblPoly_EN.Columns.Clear()

        'tab performance EN
        If frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").key <> 157 Then
            Me.lbl_title.Visible = True
            Me.panelPoly.Visible = True
            Me.tblPoly_EN.Visible = True
            Me.lbl_formula_poly.Visible = True
        Else
            Me.lbl_title.Visible = False
            Me.panelPoly.Visible = False
            Me.tblPoly_EN.Visible = False
            Me.lbl_formula_poly.Visible = False
        End If

        ' Must run after is2stageECO has been set above.
        Call AggiornaInterfaccia_Lingua()

        ' Runs after the EN table's columns were cleared and its visibility was decided above.
        Call RecuperaPolyEN(c)

        Call GestisciAppEnvelope(pBox_AppEnvelope, c, Nothing)
        'disegno impianto
        Call GestioneGraficoImpianto(pBox_PI)
        'fine disegno impianto

        Call GestisciMotoreGiuntoCoprigiunto(c)
        Call GestisciDatiTecnici()

        If Not frmMainScreen.isCina Then
            ' Documentation, and for qualifying air-cooled units ecodesign, are filled only when
            ' isCina is False, matching the tab visibility set above.
            Call GestisciDocumentazione()

            With frmMainScreen
                If .gbIsAirCondUnit Then
                    If .gbFamiglieUnità(.box_FamilyUnits.SelectedIndex).isEC Or (frmMainScreen.lbl_SEPR.Visible And frmMainScreen.EcoDesignCert > 1) Then
                        Call GestisciEcodesign()
                    End If
                End If
            End With

        End If

        ' For air-cooled units the drawings option starts at index 1 and is editable only for the
        ' listed KeySeries values. For ModelDef 120 compressors it copies the index of the main
        ' screen's "box_ECO_" combo for this compressor number and is editable only when
        ' is2stageECO > 0. Otherwise it is hidden at index 1.
        If frmMainScreen.gbIsAirCondUnit Then

            box_DrawingsOption.Visible = True
            box_DrawingsOption.SelectedIndex = 1
            lbl_opzioneDisegno.Visible = True
            Select Case frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).KeySeries
                Case 1, 2, 3, 4, 101, 111, 121, 131
                    Me.box_DrawingsOption.Enabled = True
                Case Else
                    Me.box_DrawingsOption.Enabled = False
            End Select

        Else
            If frmMainScreen.Compressori.ModelDef = 120 Then
                box_DrawingsOption.Visible = True
                box_DrawingsOption.Enabled = is2stageECO > 0
                box_DrawingsOption.SelectedIndex = CType(frmMainScreen.Panel2.Controls("box_ECO_" & frmMainScreen.gNumeroCompressore), ComboBox).SelectedIndex
                lbl_opzioneDisegno.Visible = True
            Else
                Me.box_DrawingsOption.Visible = False
                Me.box_DrawingsOption.Enabled = False
                Me.box_DrawingsOption.SelectedIndex = 1
                lbl_opzioneDisegno.Visible = False
            End If
        End If

        ' Set only after every control above has been populated.
        gbConsenso = True

    End Sub


#Region "variazioni di traduzione per tabTecData"

    ''' <summary>
    ''' Applies dictionary captions to labels, buttons, check boxes, combo items and tab headers. It
    ''' reads is2stageECO, so TecData_Load calls it only after that value is set.
    ''' </summary>
    Private Sub AggiornaInterfaccia_Lingua()
        Dim Lingua As GestioneLingua = CALSAZA.frmMainScreen.gbDizionario

        Me.lbl_Start.Text = Lingua.Desc2(178)
        Me.lbl_End.Text = Lingua.Desc2(179)
        Me.lbl_Step.Text = Lingua.Desc2(180)
        Me.lbl_Output.Text = Lingua.Desc2(228)
        Me.lbl_Option.Text = Lingua.Desc2(28)
        Me.lbl_tableType.Text = Lingua.Desc2(57) & ":"
        Me.lbl_SkTk.Text = Lingua.Desc2(84) & ":"

        Me.lbl_legend.Text = Lingua.Desc2(182) & ":"
        Me.lbl_legend1.Text = Lingua.Desc2(182) & ":"

        ' The ambient label shows a fixed 32 for air-cooled units and 35 otherwise, both converted
        ' to the user's temperature unit with gbUM(5).CustomUM.
        If frmMainScreen.gbIsAirCondUnit Then
            'C: 32 °C

            Me.lbl_Tamb.Text = Lingua.Desc2(199) & "= " & frmMainScreen.gbUM(5).CustomUM(32) & " " & frmMainScreen.gbUM(5).Unità
            Me.lbl_Tamb1.Text = Lingua.Desc2(199) & "= " & frmMainScreen.gbUM(5).CustomUM(32) & " " & frmMainScreen.gbUM(5).Unità
        Else
            Me.lbl_Tamb.Text = Lingua.Desc2(199) & "= " & frmMainScreen.gbUM(5).CustomUM(35) & " " & frmMainScreen.gbUM(5).Unità
            Me.lbl_Tamb1.Text = Lingua.Desc2(199) & "= " & frmMainScreen.gbUM(5).CustomUM(35) & " " & frmMainScreen.gbUM(5).Unità
        End If

        Me.lbl_title.Text = Lingua.Desc2(232)
        Me.lbl_title1.Text = Lingua.Desc2(2130)
        ' The frequency caption always ends in a literal " = 50 Hz", whatever the selected unit.
        Me.lbl_Freq.Text = Lingua.Desc2(138) & " = 50 Hz"

        Me.lbl_title_condizioni_poly.Text = Lingua.Desc2(253)
        Me.lbl_Distance.Text = Lingua.Desc2(252) & ":"

        If frmMainScreen.gbIsAirCondUnit Then
            Me.lbl_opzioneDisegno.Text = Lingua.Desc2(502) & ":"
        Else
            Me.lbl_opzioneDisegno.Text = frmMainScreen.lbl_Eco.Text & ":"
        End If


        'pulsanti
        Me.cmd_Export_Perf.Text = Lingua.Desc2(39)
        Me.cmd_calc_poly.Text = Lingua.Desc2(2128)
        Me.cmd_calc_poly_poly.Text = Lingua.Desc2(2128)
        Me.cmd_Calc.Text = Lingua.Desc2(2127)
        Me.cmd_print.Text = Lingua.Desc2(38)
        Me.cmd_Export_poly.Text = Lingua.Desc2(39)
        Me.cmd_Export_polyCustom.Text = Lingua.Desc2(39)
        Me.cmd_Export_Tec.Text = Lingua.Desc2(39)
        Me.cmd_Export_Coupling.Text = Lingua.Desc2(39)

        Me.ck_v1.Text = Lingua.Desc2(72)
        Me.ck_v2.Text = Lingua.Desc2(75)
        Me.ck_v3.Text = Lingua.Desc2(78)
        Me.ck_v4.Text = Lingua.Desc2(77)
        Me.ck_v5.Text = Lingua.Desc2(79)
        Me.ck_v6.Text = Lingua.Desc2(98)
        Me.ck_v7.Text = Lingua.Desc2(76)
        Me.ck_v8.Text = Lingua.Desc2(74)
        Me.ck_v9.Text = Lingua.Desc2(287)
        Me.ck_v10.Text = Lingua.Desc2(288)


        Me.ck_freq.Text = Lingua.Desc2(2129)
        Me.ck_freq_poly.Text = Lingua.Desc2(2129)

        Me.opt_1.Text = Lingua.Desc2(225)
        Me.opt_2.Text = Lingua.Desc2(227)

        'ComboBox
        RemoveHandler box_OH.SelectedIndexChanged, AddressOf box_OH_SelectedIndexChanged
        Me.box_OH.Items.Item(0) = Lingua.Desc2(95)
        Me.box_OH.Items.Item(1) = Lingua.Desc2(96)
        AddHandler box_OH.SelectedIndexChanged, AddressOf box_OH_SelectedIndexChanged

        RemoveHandler box_OH_poly.SelectedIndexChanged, AddressOf box_OH_poly_SelectedIndexChanged
        Me.box_OH_poly.Items.Item(0) = Lingua.Desc2(95)
        Me.box_OH_poly.Items.Item(1) = Lingua.Desc2(96)
        AddHandler box_OH_poly.SelectedIndexChanged, AddressOf box_OH_poly_SelectedIndexChanged

        RemoveHandler box_EvOH.SelectedIndexChanged, AddressOf box_EvOH_SelectedIndexChanged
        Me.box_EvOH.Items.Item(0) = Lingua.Desc2(93)
        Me.box_EvOH.Items.Item(1) = Lingua.Desc2(105)
        AddHandler box_EvOH.SelectedIndexChanged, AddressOf box_EvOH_SelectedIndexChanged

        RemoveHandler box_EvOH_poly.SelectedIndexChanged, AddressOf box_EvOH_poly_SelectedIndexChanged
        Me.box_EvOH_poly.Items.Item(0) = Lingua.Desc2(93)
        Me.box_EvOH_poly.Items.Item(1) = Lingua.Desc2(105)
        AddHandler box_EvOH_poly.SelectedIndexChanged, AddressOf box_EvOH_poly_SelectedIndexChanged

        RemoveHandler box_SC.SelectedIndexChanged, AddressOf box_SC_SelectedIndexChanged
        Me.box_SC.Items.Item(0) = Lingua.Desc2(124)
        Me.box_SC.Items.Item(1) = Lingua.Desc2(125)
        AddHandler box_SC.SelectedIndexChanged, AddressOf box_SC_SelectedIndexChanged

        RemoveHandler box_SC_poly.SelectedIndexChanged, AddressOf box_SC_poly_SelectedIndexChanged
        Me.box_SC_poly.Items.Item(0) = Lingua.Desc2(124)
        Me.box_SC_poly.Items.Item(1) = Lingua.Desc2(125)
        AddHandler box_SC_poly.SelectedIndexChanged, AddressOf box_SC_poly_SelectedIndexChanged

        RemoveHandler box_SkTk.SelectedIndexChanged, AddressOf box_SkTk_SelectedIndexChanged
        Me.box_SkTk.Items.Item(0) = Lingua.Desc2(2099)
        Me.box_SkTk.Items.Item(1) = Lingua.Desc2(2100)
        AddHandler box_SkTk.SelectedIndexChanged, AddressOf box_SkTk_SelectedIndexChanged

        ' With is2stageECO at 0 on a compressor, both entries get item 0 of box_Eco_1, so either
        ' index shows the same text. The two-stage economiser case gets both distinct texts.
        RemoveHandler box_DrawingsOption.SelectedIndexChanged, AddressOf box_DrawingsUnitsOption_SelectedIndexChanged
        If frmMainScreen.gbIsAirCondUnit Then
            Me.box_DrawingsOption.Items.Item(0) = Lingua.Desc2(500)
            Me.box_DrawingsOption.Items.Item(1) = Lingua.Desc2(501)
        Else
            If is2stageECO > 0 Then
                Me.box_DrawingsOption.Items.Item(0) = frmMainScreen.box_Eco_1.Items(0)
                Me.box_DrawingsOption.Items.Item(1) = frmMainScreen.box_Eco_1.Items(1)
            Else
                Me.box_DrawingsOption.Items.Item(0) = frmMainScreen.box_Eco_1.Items(0)
                Me.box_DrawingsOption.Items.Item(1) = frmMainScreen.box_Eco_1.Items(0)
            End If
        End If
        AddHandler box_DrawingsOption.SelectedIndexChanged, AddressOf box_DrawingsUnitsOption_SelectedIndexChanged


        'tab prestazioni di default
        tabInfo.TabPages.Item("tabPerformance").Text = Lingua.Desc2(111)
        tabInfo.TabPages.Item("tabAppEnvelope").Text = Lingua.Desc2(112)
        tabInfo.TabPages.Item("tabPoly").Text = Lingua.Desc2(115)
        tabInfo.TabPages.Item("tabTecData").Text = Lingua.Desc2(110)
        tabInfo.TabPages.Item("tabSound").Text = Lingua.Desc2(2131)
        tabInfo.TabPages.Item("tabDrawing").Text = Lingua.Desc2(113)

        ' Accessing a page by key yields Nothing when it is not in TabPages, for example
        ' tabCoupling after HideTabPage removes it. The empty Catch makes a missing page skip its
        ' caption instead of aborting the load. The earlier tab keys are accessed unguarded, so
        ' those pages must be present.
        Try
            tabInfo.TabPages.Item("Tab_PIdiagram").Text = Lingua.Desc2(504)
        Catch
        End Try

        Try
            ' The caption uses the dictionary's default indexer rather than Desc2, as lbl_CName
            ' and lbl_coupling do in TecData_Load.
            tabInfo.TabPages.Item("tabCoupling").Text = Lingua(1083)
        Catch
        End Try


        ' All tab headers get a fixed 120 × 18 size, whatever the length of the translated text.
        tabInfo.ItemSize = New Size(120, 18)

        ' Only clears this local reference; the shared frmMainScreen.gbDizionario stays in use
        ' elsewhere.
        Lingua = Nothing

    End Sub

#End Region


#Region "tabTecdata: Ottimizzazione dell'impianto"

    'disegno impianto su picturebox    

    'handle del controllo picture box
    '21 novembre 2012
    Private Sub GestioneGraficoImpianto(ByVal pBox_PI As Object)


        'aggiorna la picturebox
        pBox_PI.Refresh()
    End Sub
#End Region

End Class
