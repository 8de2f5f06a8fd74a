' Fills the technical-data form for the compressor chosen on the main screen, or for the selected
' air-cooled condensing unit when the main screen is in that mode. GestisciDatiTecnici reads the
' selection from frmMainScreen and builds a TechnicalData object (bs) from the DB folder. It then
' loads the drawing images into ImgHigh and ImgHigh2, works out a fit-to-panel zoom, and fills
' three grids in order: tblLegend with connection sizes and drawing dimensions, tblTec with motor,
' displacement, oil and pressure data, and tblSound with sound levels. Labels come from the main
' screen's dictionary and values pass through its unit converters (gbUM). The form state
' is2stageECO, power_supply, gbNomeComp and gbMotorConnectionID must be set before the call.
Partial Public Class TecData
    Inherits Form

    ''' <summary>
    ''' Runs top to bottom with no early exit. The drawing must be loaded before the zoom is
    ''' computed, because the zoom divides by the image size. The legend, tech and sound grids each
    ''' clear and rebuild their columns before rows are added.
    ''' </summary>
    Private Sub GestisciDatiTecnici()

        ' The combo box is found by a name built from gNumeroCompressore. If no control has that
        ' name, the lookup gives Nothing and reading SelectedIndex on the next line fails.
        Dim CBComp As ComboBox = DirectCast(frmMainScreen.Panel2.Controls("box_Comp_" & frmMainScreen.gNumeroCompressore), ComboBox)
        Dim indexComp As Integer = CBComp.SelectedIndex
        Dim myComp As Compressor

        ' In air-cond mode the same combo index is resolved against the condensing units' own
        ' compressor list instead of the main one. Both lookups use the "index" mode, while later
        ' lookups pass "key".
        If Not frmMainScreen.gbIsAirCondUnit Then
            myComp = frmMainScreen.Compressori(indexComp, "index")
        Else
            myComp = frmMainScreen.gbUnitàCondensantiAria.Compressori(indexComp, "index")
        End If

        ' The record key, not the combo position, identifies the compressor whose data CreateData
        ' loads.
        Dim keyComp As Integer = myComp.Key
        ' bs is a form-level field, so the data built here is still available after this method
        ' returns.
        bs = New TechnicalData

        If Not frmMainScreen.gbIsAirCondUnit Then
            ' The family table comes from the family combo's position in compressor mode, or from
            ' the unit list's ModelDef used as a key in air-cond mode.
            bs.CreateData(My.Application.Info.DirectoryPath & "/DB/", keyComp, frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").table)
        Else
            bs.CreateData(My.Application.Info.DirectoryPath & "/DB/", keyComp, frmMainScreen.Famiglie(frmMainScreen.gbUnitàCondensantiAria.Compressori.ModelDef, "key").table)
        End If

        ' Any failure while loading a drawing, such as a missing file or an empty Drawing2D, goes
        ' to the Catch block. That block puts in placeholder bitmaps so the zoom code below still
        ' has a real image size.
        Try
            If Not frmMainScreen.gbIsAirCondUnit Then
                ' With is2stageECO > 0, ImgHigh is the ECO variant of the drawing, for example
                ' "X.emf" becomes "X_ECO.emf", and ImgHigh2 is the plain one. The options box is
                ' enabled only in this case, when the two images differ.
                If is2stageECO > 0 Then
                    ImgHigh = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", bs.Drawing2D.Replace(".emf", "_ECO.emf")))
                    ImgHigh2 = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", bs.Drawing2D))
                    box_DrawingsOption.Enabled = True
                Else
                    ImgHigh = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", bs.Drawing2D))
                    ImgHigh2 = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", bs.Drawing2D))
                    box_DrawingsOption.Enabled = False
                End If
            Else
                ' The units in the listed series have a second, full drawing. Its name is the text
                ' before the first underscore plus "_full.emf", so "ABC_2.emf" becomes
                ' "ABC_full.emf". In every other series both images are the same file.
                Select Case frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).KeySeries
                    Case 1, 2, 3, 4, 101, 111, 121, 131
                        ImgHigh2 = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).Drawing2D))
                        ImgHigh = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", Split(frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).Drawing2D, "_")(0), "_full.emf"))
                        box_DrawingsOption.Enabled = True

                    Case Else
                        ImgHigh2 = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).Drawing2D))
                        ImgHigh = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/Drawing/", frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).Drawing2D))
                        box_DrawingsOption.Enabled = False

                End Select
            End If
        Catch
            ' A 5×5 bitmap keeps the divisions and the Bitmap sizing below valid when no drawing
            ' could be loaded.
            ImgHigh = New System.Drawing.Bitmap(5, 5)
            ImgHigh2 = New System.Drawing.Bitmap(5, 5)
        End Try

        ' The zoom fits the whole drawing inside the panel with a 10-pixel margin by taking the
        ' smaller of the two ratios. For a 610×410 panel and a 1200×400 image, the horizontal
        ' ratio is 0.5 and the vertical ratio is 1.0, so gbZoom is 0.5.
        Dim zoomOrizzontale As Double = (panel_Drawing.Width - 10) / ImgHigh.Width
        Dim zoomVerticale As Double = (panel_Drawing.Height - 10) / ImgHigh.Height
        If (zoomOrizzontale > zoomVerticale) Then
            gbZoom = zoomVerticale
        Else
            gbZoom = zoomOrizzontale
        End If

        ' When printing, the drawing is kept at its native size and the fit zoom is discarded.
        If frmMainScreen.stampaTecData Then gbZoom = 1.0

        ' The Double products are converted to Integer, which rounds to the nearest whole number.
        ' AutoScroll lets the panel scroll when the scaled canvas is larger than the panel, as it
        ' can be at zoom 1.
        Dim BigX As Integer = ImgHigh.Width * gbZoom
        Dim BigY As Integer = ImgHigh.Height * gbZoom
        panel_Drawing.AutoScroll = True
        pbox_Drawing.Image = New Bitmap(BigX, BigY)

        ' Row indexes the next legend row only for the fixed connection rows. Later sections
        ' address rows through RowCount - 1 or AddRow instead.
        Dim Row As Integer = 0
        tblLegend.Columns.Clear()
        tblLegend.Columns.Add("", "")
        tblLegend.Columns.Add("", "")
        tblLegend.Columns(0).Width = 235

        If Not frmMainScreen.gbIsAirCondUnit Then

            ' The suction row appears if either the inch or the mm size is present. For families
            ' keyed 190 or 200, the label gets the "(UL)" form, and it gets the combined "SV(UL) -
            ' SV" form when an mm size also exists.
            If bs.Val_suc_inch <> "" Then
                tblLegend.Rows.Add()
                tblLegend.Item(0, Row).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                If Not (frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 190 OrElse frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 200) Then
                    tblLegend.Item(0, Row).Value = "SV: " & frmMainScreen.gbDizionario(1004)
                Else
                    If bs.Val_suc_mm <> "" Then
                        tblLegend.Item(0, Row).Value = "SV(UL) - SV: " & frmMainScreen.gbDizionario(1004)
                    Else
                        tblLegend.Item(0, Row).Value = "SV(UL): " & frmMainScreen.gbDizionario(1004)
                    End If
                End If
                ' A size starting with "D" is written as it stands, with no unit. Otherwise " in"
                ' is appended, and the mm size too when present, so "1 1/8" with 28 gives "1 1/8
                ' in - 28 mm".
                If bs.Val_suc_inch.First <> "D" Then
                    tblLegend.Item(1, Row).Value = bs.Val_suc_inch & " in"
                    If bs.Val_suc_mm <> "" Then tblLegend.Item(1, Row).Value = bs.Val_suc_inch & " in - " & bs.Val_suc_mm & " mm"
                Else
                    tblLegend.Item(1, Row).Value = bs.Val_suc_inch
                End If
                Row += 1
            ElseIf bs.Val_suc_mm <> "" Then
                tblLegend.Rows.Add()
                tblLegend.Item(0, Row).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                tblLegend.Item(0, Row).Value = "SV: " & frmMainScreen.gbDizionario(1004)
                tblLegend.Item(1, Row).Value = bs.Val_suc_mm & " mm"
                Row += 1
            End If

            ' The discharge row mirrors the suction row, but Val_dis_mm is compared with 0 rather
            ' than "", so a zero mm value means there is no mm size.
            If bs.Val_dis_inch <> "" Then
                tblLegend.Rows.Add()
                tblLegend.Item(0, Row).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' For family 215 with a liquid-line size, the discharge connection is labelled
                ' SLD, and a second discharge row labelled OGV is added further down.
                If frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 215 AndAlso bs.Val_liq_mm > 0 Then ' Produci doppio SMX
                    tblLegend.Item(0, Row).Value = "DV(SLD): " & frmMainScreen.gbDizionario(1005)
                Else
                    If Not (frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 190 OrElse frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 200) Then
                        tblLegend.Item(0, Row).Value = "DV: " & frmMainScreen.gbDizionario(1005)
                    Else
                        tblLegend.Item(0, Row).Value = "DV(UL): " & frmMainScreen.gbDizionario(1005)
                    End If
                End If
                If bs.Val_dis_inch.First <> "D" Then
                    tblLegend.Item(1, Row).Value = bs.Val_dis_inch & " in"
                    If bs.Val_dis_mm <> 0 Then tblLegend.Item(1, Row).Value = bs.Val_dis_inch & " in - " & bs.Val_dis_mm & " mm"
                Else
                    tblLegend.Item(1, Row).Value = bs.Val_dis_inch
                End If
                Row += 1
            ElseIf bs.Val_dis_mm <> 0 Then
                tblLegend.Rows.Add()
                tblLegend.Item(0, Row).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                If frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 215 AndAlso bs.Val_liq_mm > 0 Then ' Produci doppio SMX
                    tblLegend.Item(0, Row).Value = "DV(SLD): " & frmMainScreen.gbDizionario(1005)
                Else
                    tblLegend.Item(0, Row).Value = "DV: " & frmMainScreen.gbDizionario(1005)
                End If
                tblLegend.Item(1, Row).Value = bs.Val_dis_mm & " mm"
                Row += 1
            End If

            ' This row shows the liquid-line size under a discharge label. Row is not advanced
            ' here, but nothing after this point reads Row.
            If bs.Val_liq_mm > 0 AndAlso frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 215 Then
                tblLegend.Rows.Add()
                tblLegend.Item(0, Row).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                tblLegend.Item(0, Row).Value = "DV(OGV): " & frmMainScreen.gbDizionario(1005)
                If bs.Val_liq_inch.First <> "D" Then
                    tblLegend.Item(1, Row).Value = bs.Val_liq_inch & " in - " & bs.Val_liq_mm & " mm"
                Else
                    tblLegend.Item(1, Row).Value = bs.Val_liq_inch
                End If
            End If

            ' CntAtt walks Drawing_Attacchi and CntPar walks bs's indexed values starting at 14.
            ' Both skip empty or zero entries, so the nth legend entry of each kind takes the nth
            ' non-empty value of its list. The order of legend entries must therefore match the
            ' order of those lists.
            Dim i As Integer
            Dim CntAtt As Integer = 0
            Dim CntPar As Integer = 14
            For i = 0 To bs.LegendCount - 1
                If bs.LegendDesc(i) <> "" Then

                    ' When the previous entry is "18" and is2stageECO > 0, the row just added for
                    ' 18 stays visible only in mode 1, and a "19" row is inserted that is visible
                    ' only in mode 2, so only one of them shows. Math.Max keeps the index valid
                    ' when i is 0.
                    If bs.LegendDesc(Math.Max(0, i - 1)) = "18" And is2stageECO > 0 Then
                        tblLegend.Rows(tblLegend.Rows.Count - 1).Visible = is2stageECO = 1
                        AddRow(tblLegend, "19: " & frmMainScreen.gbDizionario(1090), "-")
                        tblLegend.Rows(tblLegend.Rows.Count - 1).Visible = is2stageECO = 2
                    End If

                    ' The legend code for entry i chooses the dictionary text shown after the
                    ' letter.
                    Dim desc As String = bs.LegendDesc(i) & ": " & frmMainScreen.gbDizionario(bs.LegendCode(i))
                    Dim amount As String
                    ' Parameter
                    If Asc(bs.LegendDesc(i).First) >= 65 And Asc(bs.LegendDesc(i).First) <= 78 And (bs.LegendDesc(i).Length < 3 Or bs.LegendDesc(i).Last = ")") And bs.LegendDesc(i) <> "DL" Then
                        ' Entries starting with A to N (ASCII 65 to 78) are dimensions if they are
                        ' shorter than three characters or end in ")", with "DL" excluded. A
                        ' single letter reads bs at its offset from "A", so "C" reads bs(2); the
                        ' value is divided by 1000 before the length converter, so 450 becomes
                        ' 0.45.
                        If bs.LegendDesc(i).Length = 1 Then
                            amount = frmMainScreen.gbUM(13).CustomUMs(bs(Asc(bs.LegendDesc(i)) - 65) / 1000)
                        Else
                            ' Multi-character dimension entries take the next nonzero value from
                            ' index 14 upward, and each one consumes that value.
                            Do While bs(CntPar) = 0
                                CntPar += 1
                            Loop
                            amount = bs(CntPar)
                            CntPar += 1
                        End If
                    Else
                        ' Attacco
                        Do While bs.Drawing_Attacchi(CntAtt) = ""
                            ' Every entry that is not a dimension is a connection and consumes the
                            ' next non-empty Drawing_Attacchi string.
                            CntAtt += 1
                        Loop
                        amount = bs.Drawing_Attacchi(CntAtt)
                        CntAtt += 1
                    End If
                    ' The two-argument AddRow adds a plain row; other calls pass a third argument,
                    ' such as "0_Bold" or "".
                    AddRow(tblLegend, desc, amount)
                End If
            Next

            ' The three subcooler rows are added in ECO mode but shown only when is2stageECO is 2,
            ' matching the "19" row above.
            If is2stageECO > 0 Then
                tblLegend.Rows.Add()
                tblLegend.Item(0, tblLegend.RowCount - 1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                tblLegend.Item(0, tblLegend.RowCount - 1).Value = "SC: Liquid subcooler"
                tblLegend.Item(1, tblLegend.RowCount - 1).Value = ""
                tblLegend.Rows(tblLegend.Rows.Count - 1).Visible = is2stageECO = 2
                tblLegend.Rows.Add()
                tblLegend.Item(0, tblLegend.RowCount - 1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                tblLegend.Item(0, tblLegend.RowCount - 1).Value = "LI: Subcooled liquid inlet"
                tblLegend.Item(1, tblLegend.RowCount - 1).Value = ""
                tblLegend.Rows(tblLegend.Rows.Count - 1).Visible = is2stageECO = 2
                tblLegend.Rows.Add()
                tblLegend.Item(0, tblLegend.RowCount - 1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                tblLegend.Item(0, tblLegend.RowCount - 1).Value = "LO: Subcooled liquid outlet"
                tblLegend.Item(1, tblLegend.RowCount - 1).Value = ""
                tblLegend.Rows(tblLegend.Rows.Count - 1).Visible = is2stageECO = 2
            End If

            ' The NP row is always the last row of the compressor legend.
            tblLegend.Rows.Add()
            tblLegend.Item(0, tblLegend.RowCount - 1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            tblLegend.Item(0, tblLegend.RowCount - 1).Value = "NP: " & frmMainScreen.gbDizionario(1013)
            tblLegend.Item(1, tblLegend.RowCount - 1).Value = ""
        Else
            ' Air-cond legend: the pipe sizes are shown in mm and then in inches, and each
            ' dimension is divided by 1000 before going to the length converter. The housing
            ' dimensions are listed only when the unit has a housing weight.
            Dim tempUCA As AirCondensingUnit = frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex)
            AddRow(tblLegend, "SV: " & frmMainScreen.gbDizionario(1004), tempUCA.RubAsp & " mm - " & tempUCA.RubAspInch & " in")
            AddRow(tblLegend, "LRV: " & frmMainScreen.gbDizionario.Desc2(164), tempUCA.RubLiq & " mm - " & tempUCA.RubLiqInch & " in")
            AddRow(tblLegend, "A: " & frmMainScreen.gbDizionario(1000), frmMainScreen.gbUM(13).CustomUMs(tempUCA.Lunghezza / 1000))
            AddRow(tblLegend, "B: " & frmMainScreen.gbDizionario(1001), frmMainScreen.gbUM(13).CustomUMs(tempUCA.Larghezza / 1000))
            AddRow(tblLegend, "C: " & frmMainScreen.gbDizionario(1002), frmMainScreen.gbUM(13).CustomUMs(tempUCA.Altezza / 1000))
            If tempUCA.HousingPeso > 0 Then
                AddRow(tblLegend, "A: " & frmMainScreen.gbDizionario(1000) & " (" & frmMainScreen.gbDizionario.Desc2(2149) & ")", frmMainScreen.gbUM(13).CustomUMs(tempUCA.HousingLunghezza / 1000))
                AddRow(tblLegend, "B: " & frmMainScreen.gbDizionario(1001) & " (" & frmMainScreen.gbDizionario.Desc2(2149) & ")", frmMainScreen.gbUM(13).CustomUMs(tempUCA.HousingLarghezza / 1000))
                AddRow(tblLegend, "C: " & frmMainScreen.gbDizionario(1002) & " (" & frmMainScreen.gbDizionario.Desc2(2149) & ")", frmMainScreen.gbUM(13).CustomUMs(tempUCA.HousingAltezza / 1000))
            End If

            ' The drawing-letter rows are added only when the unit has a drawing name. The base
            ' and condenser-height rows are added only when a base length exists.
            If tempUCA.Drawing2D <> "" Then
                If tempUCA.LunghezzaBase > 0 Then
                    AddRow(tblLegend, "D: " & frmMainScreen.gbDizionario(1041), frmMainScreen.gbUM(13).CustomUMs(tempUCA.LunghezzaBase / 1000))
                    AddRow(tblLegend, "E: " & frmMainScreen.gbDizionario(1042), frmMainScreen.gbUM(13).CustomUMs(tempUCA.AltezzaCond / 1000))
                End If
                AddRow(tblLegend, "F: " & frmMainScreen.gbDizionario(1003), frmMainScreen.gbUM(13).CustomUMs(tempUCA.Interasse_F / 1000))
                AddRow(tblLegend, "G: " & frmMainScreen.gbDizionario(1003), frmMainScreen.gbUM(13).CustomUMs(tempUCA.Interasse_G / 1000))
                AddRow(tblLegend, "", "")
                AddRow(tblLegend, "S: " & frmMainScreen.gbDizionario(10030), "")
                AddRow(tblLegend, "AC: " & frmMainScreen.gbDizionario.Desc2(109), "")
                ' The value in the AF row depends on the isEC flag of the selected unit family.
                If frmMainScreen.gbFamiglieUnità(frmMainScreen.box_FamilyUnits.SelectedIndex).isEC Then
                    AddRow(tblLegend, "AF: " & frmMainScreen.gbDizionario.Desc2(2145), frmMainScreen.gbDizionario.Desc2(5000), "")
                Else
                    AddRow(tblLegend, "AF: " & frmMainScreen.gbDizionario.Desc2(2145), frmMainScreen.gbDizionario.Desc2(5001), "")
                End If
                AddRow(tblLegend, "DV: " & frmMainScreen.gbDizionario.Desc2(163), "", "")
                AddRow(tblLegend, "LR: " & frmMainScreen.gbDizionario.Desc2(2146), "", "")
                AddRow(tblLegend, "OS*: " & frmMainScreen.gbDizionario.Desc2(2070), "", "")
                AddRow(tblLegend, "EB*: " & frmMainScreen.gbDizionario.Desc2(2150), "", "")
                AddRow(tblLegend, "HL*: " & frmMainScreen.gbDizionario.Desc2(2151), "", "")
                ' The H* row is added only for unit families whose key is above 4.
                If frmMainScreen.gbFamiglieUnità(frmMainScreen.box_FamilyUnits.SelectedIndex).Key > 4 Then AddRow(tblLegend, "H*: " & frmMainScreen.gbDizionario.Desc2(2152), "", "")
                AddRow(tblLegend, "LL*: " & frmMainScreen.gbDizionario.Desc2(2153), "", "")
                AddRow(tblLegend, "*" & frmMainScreen.gbDizionario.Desc2(501), "", "")
            End If
            ' This clears only the local reference; the object in the unit list is not affected.
            tempUCA = Nothing
        End If

        tblTec.Columns.Clear()
        tblTec.Columns.Add("", "")
        tblTec.Columns.Add("", "")

        ' zoomMotor stays 1 unless the motor check below passes. It also decides later whether the
        ' fan section shows 50 Hz data (zoomMotor = 1) or 60 Hz data.
        Dim zoomMotor As Double = 1

        If frmMainScreen.gbIsAirCondUnit Then
            ' In air-cond mode a bold unit header and a compressor header come before the
            ' compressor name; the third argument sets the row style.
            AddRow(tblTec, frmMainScreen.gbDizionario(2), frmMainScreen.box_Unit.SelectedItem, "0_Bold")
            AddRow(tblTec, "", "")
            AddRow(tblTec, frmMainScreen.gbDizionario(1), "", "0_Bold")
            AddRow(tblTec, frmMainScreen.gbDizionario(1), bs.Name)
        Else
            AddRow(tblTec, frmMainScreen.gbDizionario(1), gbNomeComp)
        End If

        ' When the motor check passes for power_supply, displacement, RPM and the 50 Hz frequency
        ' are scaled by MotorFactor. A factor of 1.2, for example, would show a frequency of 60.
        If myComp.MotorCk(power_supply) Then ' Motore trifase a 400V
            zoomMotor = myComp.MotorFactor
            ' For family 157, displacement is given at maximum and minimum speed, scaled by the
            ' speed ratio and rounded. Displacement 100 at RPM 2900 with MaxSpeed 5800 gives 200.
            If Not frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 157 Then ' No X-Line
                ' A zero second displacement means a single value. Otherwise the two values are
                ' shown as the range "a-b".
                If bs.Displacement(1) = 0 Then
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(80), frmMainScreen.gbUM(3).CustomUMs(bs.Displacement(0) * zoomMotor))
                Else
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(80), frmMainScreen.gbUM(3).CustomUMs(bs.Displacement(0) * zoomMotor) & "-" & frmMainScreen.gbUM(3).CustomUMs(bs.Displacement(1) * zoomMotor))
                End If
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(202), frmMainScreen.gbUM(8).CustomUMs(bs.RPM * zoomMotor))
            Else
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(310), frmMainScreen.gbUM(3).CustomUMs(Math.Round(bs.Displacement(0) * myComp.MaxSpeed / bs.RPM)))
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(311), frmMainScreen.gbUM(3).CustomUMs(Math.Round(bs.Displacement(0) * myComp.MinSpeed / bs.RPM)))
            End If
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(2124), myComp.MotorVoltage & " V")
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(203), frmMainScreen.gbUM(9).CustomUMs(50 * zoomMotor))
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(237), frmMainScreen.gbUM(10).CustomUMs(myComp.MRA))
            If Not frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 157 Then ' No X-Line
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(236), frmMainScreen.gbUM(10).CustomUMs(myComp.LRA(0)))
            Else
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(312), "< MRA")
            End If
            ' A second locked-rotor current is listed, with a DOL label, only when it is positive.
            If myComp.LRA(1) > 0 Then AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(236) & ", DOL", frmMainScreen.gbUM(10).CustomUMs(myComp.LRA(1)))
            ' gbConn keeps the connection diagram as a form field, while the picture box gets its
            ' own Bitmap of the same file. If either load fails, the picture box shows a blank
            ' bitmap instead.
            Try
                gbConn = System.Drawing.Image.FromFile(String.Concat(My.Application.Info.DirectoryPath, "/figures/elcon/", myComp.ConnectionDraw))
                pbox_Connect.BackgroundImage = New Bitmap(String.Concat(My.Application.Info.DirectoryPath, "/figures/elcon/", myComp.ConnectionDraw))
                pbox_Connect.BackgroundImageLayout = ImageLayout.Zoom
            Catch
                pbox_Connect.BackgroundImage = New Bitmap(5, 5)
            End Try
        Else
            ' Without the motor check, the speed combo chooses between the base RPM (index 0) and
            ' the 60 Hz RPM. Displacement is shown unscaled, and the connection picture is left
            ' blank.
            If frmMainScreen.box_speedDisp.SelectedIndex = 0 Then
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(202), frmMainScreen.gbUM(8).CustomUMs(bs.RPM))
            Else
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(202), frmMainScreen.gbUM(8).CustomUMs(bs.RPM_60Hz))
            End If

            If bs.Displacement(1) = 0 Then
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(80), frmMainScreen.gbUM(3).CustomUMs(bs.Displacement(0)))
            Else
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(80), frmMainScreen.gbUM(3).CustomUMs(bs.Displacement(0)) & "-" & frmMainScreen.gbUM(3).CustomUMs(bs.Displacement(1)))
            End If
            pbox_Connect.BackgroundImage = New Bitmap(5, 5)
        End If

        ' The piston row is shown only when the first value is positive, and as "a/b" when there
        ' is a second value.
        If bs.Piston(0) > 0 Then
            If bs.Piston(1) = 0 Then
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(204), bs.Piston(0))
            Else
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(204), bs.Piston(0) & "/" & bs.Piston(1))
            End If
        End If
        If bs.Weight > 0 Then AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(205), frmMainScreen.gbUM(11).CustomUMs(bs.Weight))
        AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(206), bs.OilName)
        If bs.OilCharge > 0 Then AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(190), frmMainScreen.gbUM(12).CustomUMs(bs.OilCharge))

        ' The UL pressure pair is used whenever a motor connection ID is set, and the standard
        ' pair otherwise.
        Dim PSS1 As Double
        Dim PSS2 As Double
        If gbMotorConnectionID = "" Then
            PSS1 = bs.PSS(0)
            PSS2 = bs.PSS(1)
        Else
            PSS1 = bs.PSS_UL(0)
            PSS2 = bs.PSS_UL(1)
        End If

        ' Both pressure rows appear only when the second value is positive. Family 210 uses a
        ' different label for the second row.
        If PSS2 > 0 Then
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(3017), frmMainScreen.gbUM(7).CustomUMs(PSS1))
            If frmMainScreen.Famiglie(frmMainScreen.box_Family.SelectedIndex, "index").key = 210 Then
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(3020), frmMainScreen.gbUM(7).CustomUMs(PSS2))
            Else
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(3018), frmMainScreen.gbUM(7).CustomUMs(PSS2))
            End If
        End If

        tblSound.Columns.Clear()
        tblSound.Columns.Add("", "")
        tblSound.Columns.Add("", "")

        ' The distance control is enabled only if one of the first two sound values is positive.
        If bs.SPL(0) > 0 Or bs.SPL(1) > 0 Then
            ud_Distance.Enabled = True
        Else
            ud_Distance.Enabled = False
        End If

        ' For cm or mm length units the distance is shown in metres and set to 1. For any other
        ' unit, the label takes that unit and the value is 1 passed through its converter.
        If frmMainScreen.gbUM(13).Unità = "cm" Or frmMainScreen.gbUM(13).Unità = "mm" Then
            lbl_Distance_UM.Text = "m"
            ud_Distance.Value = 1
        Else
            lbl_Distance_UM.Text = frmMainScreen.gbUM(13).Unità
            ud_Distance.Value = frmMainScreen.gbUM(13).CustomUM(1)
        End If

        If Not frmMainScreen.gbIsAirCondUnit Then
            ' Each positive sound level gives two rows: the stored level, and the pressure level
            ' computed by SoundPressureLevel at the chosen distance.
            For i As Integer = 0 To bs.SPLCount - 1
                If bs.SPL(i) > 0 Then
                    AddRow(tblSound, frmMainScreen.gbDizionario.Desc2(bs.SPLDesc(i)), bs.SPL(i) & " dB(A)")
                    AddRow(tblSound, frmMainScreen.gbDizionario.Desc2(251) & " (*) - " & frmMainScreen.gbDizionario.Desc2(252) & ": " & ud_Distance.Value & " " & lbl_Distance_UM.Text, bs.SoundPressureLevel(i, ud_Distance.Value))
                End If
            Next
        Else
            ' Condensing units use their stored noise power level and compute the pressure level
            ' from it at the same distance.
            If frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).NoisePowerLevel > 0 Then
                AddRow(tblSound, frmMainScreen.gbDizionario.Desc2(2148), frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).NoisePowerLevel & " dB(A)")
                AddRow(tblSound, frmMainScreen.gbDizionario.Desc2(251) & " (*) - " & frmMainScreen.gbDizionario.Desc2(252) & ": " & ud_Distance.Value & " " & lbl_Distance_UM.Text, bs.CalcSoundPressureLEvel(frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).NoisePowerLevel, ud_Distance.Value))
            End If
        End If

        ' This note depends on ModelDef of the main compressor list rather than on the family
        ' combo.
        If bs.SPL(0) > 0 And (frmMainScreen.Compressori.ModelDef = 190 Or frmMainScreen.Compressori.ModelDef = 200) Then ' Booster
            AddRow(tblSound, "", frmMainScreen.gbDizionario.Desc2(3500))
        End If
        AddRow(tblSound, "", "")
        ' This footnote explains the "(*)" marker on the pressure-level rows, so it appears only
        ' when those rows can exist.
        If bs.SPL(0) > 0 Or bs.SPL(1) > 0 Then AddRow(tblSound, "*" & frmMainScreen.gbDizionario.Desc2(2102), "")


        ' Air-cond mode appends condenser, fan, receiver and weight sections to the tech table,
        ' each with a blank spacer and a bold header.
        If frmMainScreen.gbIsAirCondUnit Then
            AddRow(tblTec, "", "")
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(109), "", "0_Bold")

            Dim indexUnit As Integer = frmMainScreen.box_Unit.SelectedIndex
            ' Condenser and fan records for each fan speed sit at consecutive keys after KeyCond_1
            ' or KeyVent_1, so KeyCond_1 = 40 with speed index 2 reads key 42.
            Dim keyRecord As Integer = frmMainScreen.gbUnitàCondensantiAria(indexUnit).KeyCond_1 + frmMainScreen.box_fanSpeed.SelectedIndex
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(141), frmMainScreen.gbUM(12).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Condensatori(keyRecord, "key").Volume))
            keyRecord = frmMainScreen.gbUnitàCondensantiAria(indexUnit).KeyVent_1 + frmMainScreen.box_fanSpeed.SelectedIndex
            AddRow(tblTec, "", "")
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(2145), "", "0_Bold")
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(218), frmMainScreen.gbUnitàCondensantiAria(indexUnit).nVent)
            ' The volume-flow row is skipped for EC fan families and scaled by zoomMotor
            ' otherwise.
            If Not frmMainScreen.gbFamiglieUnità(frmMainScreen.box_FamilyUnits.SelectedIndex).isEC Then AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(2080), frmMainScreen.gbUM(3).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").Volume_flow * zoomMotor))
            ' The phase count is the second "/"-separated field of the supply text; "400/3/50"
            ' would give 3.
            Dim phases As Double = CDbl(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").PowerSupply.Split("/"c)(1))
            If zoomMotor = 1 Then
                If phases = 3 Then
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(83), "230 - " & frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").PowerSupply)
                    ' Nominal power is divided by 1000 before its converter, so 750 is passed as
                    ' 0.75.
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4005) & " (x1)", frmMainScreen.gbUM(1).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomPower_50Hz / 1000))
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4006) & " (x1) @400V", frmMainScreen.gbUM(10).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomCurrent_50Hz))
                    ' The 230 V current is the 400 V current multiplied by √3, so 1.0 A becomes
                    ' about 1.73 A.
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4006) & " (x1) @230V", frmMainScreen.gbUM(10).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomCurrent_50Hz * Math.Sqrt(3)))
                Else
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(83), frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").PowerSupply)
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4005) & " (x1)", frmMainScreen.gbUM(1).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomPower_50Hz / 1000))
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4006) & " (x1)", frmMainScreen.gbUM(10).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomCurrent_50Hz))
                End If
            Else
                If phases = 3 Then
                    ' The 60 Hz branch replaces every "50" in the supply text with "60" and uses
                    ' the 60 Hz power and current fields.
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(83), "230 - " & frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").PowerSupply.Replace("50", "60"))
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4005) & " (x1)", frmMainScreen.gbUM(1).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomPower_60Hz / 1000))
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4006) & " (x1) @400V", frmMainScreen.gbUM(10).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomCurrent_60Hz))
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4006) & " (x1) @230V", frmMainScreen.gbUM(10).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomCurrent_60Hz * Math.Sqrt(3)))
                Else
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(83), frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").PowerSupply.Replace("50", "60"))
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4005) & " (x1)", frmMainScreen.gbUM(1).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomPower_60Hz / 1000))
                    AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4006) & " (x1)", frmMainScreen.gbUM(10).CustomUMs(frmMainScreen.gbUnitàCondensantiAria.Ventilatori(keyRecord, "key").NomCurrent_60Hz))
                End If
            End If

            AddRow(tblTec, "", "")
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(2146), "", "0_Bold")
            ' The receiver section shows its name and volume from the selected unit.
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(4004), frmMainScreen.gbUnitàCondensantiAria(indexUnit).RicName)
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(141), frmMainScreen.gbUM(12).CustomUMs(frmMainScreen.gbUnitàCondensantiAria(indexUnit).RicVolume))
            AddRow(tblTec, "", "")
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(205), "", "0_Bold")
            AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(2084), frmMainScreen.gbUM(11).CustomUMs(frmMainScreen.gbUnitàCondensantiAria(indexUnit).Peso))
            ' The housing weight row shows the total of unit weight and housing weight, so 120
            ' plus 30 gives 150.
            If frmMainScreen.gbUnitàCondensantiAria(indexUnit).HousingPeso > 0 Then
                AddRow(tblTec, frmMainScreen.gbDizionario.Desc2(2149), frmMainScreen.gbUM(11).CustomUMs(frmMainScreen.gbUnitàCondensantiAria(indexUnit).Peso + frmMainScreen.gbUnitàCondensantiAria(indexUnit).HousingPeso))
            End If
        End If

    End Sub

End Class
