''' <summary>
''' Holds one Performance result per compressor entry and combines them into a single total
''' Performance. Callers add entries with AddSingleComp, fill them through the one-based default
''' property, and then call DefineTotal. DefineTotal appends model suffixes to entry names, checks
''' that fixed- and variable-speed frequencies agree, and copies shared operating conditions from
''' the first entry. It then sums capacities, flows and currents, weighting each entry by its FS and
''' VS unit counts, and writes each entry's share back into its Ratio_FS and Ratio_VS.
''' CalcSingleTarget splits a target across entries by their Ratio. Model, unit, dictionary text and
''' up-down control values are read from frmMainScreen, so results depend on that form's current
''' state.
''' </summary>
Public Class PerformanceTOT

    ''' <summary>
    ''' Per-compressor results in the order they were added; entry 0 is the source of every shared
    ''' condition DefineTotal copies.
    ''' </summary>
    Private xPSingleComp As New System.Collections.Generic.List(Of Performance)
    ''' <summary>
    ''' Combined result filled by DefineTotal and returned as the same instance by PTotalComp.
    ''' </summary>
    Private xPTotalComp As New Performance

    ''' <summary>
    ''' One-based: i = 1 returns the first entry, so i = 0 or i greater than CountSingleComp falls
    ''' outside the list and throws.
    ''' </summary>
    Default Public ReadOnly Property PSingleComp(ByVal i As Integer) As Performance
        Get
            Return xPSingleComp(i - 1)
        End Get
    End Property

    Public ReadOnly Property PTotalComp() As Performance
        Get
            Return xPTotalComp
        End Get
    End Property

    Public ReadOnly Property CountSingleComp() As Integer
        Get
            CountSingleComp = xPSingleComp.Count
        End Get
    End Property

    Public ReadOnly Property CountEcoPerformance() As Integer
        Get
            ' Adds up each entry's isEco value as it stands, so the result is only as much a count
            ' as isEco's values make it.
            Dim i As Integer = 0
            For j As Integer = 0 To xPSingleComp.Count - 1
                i += xPSingleComp(j).isEco
            Next
            CountEcoPerformance = i
        End Get
    End Property

    Sub AddSingleComp()
        ' The new entry is reached afterwards as PSingleComp(CountSingleComp).
        xPSingleComp.Add(New Performance)
    End Sub

    Sub Clear()
        ' Only the list is emptied; xPTotalComp keeps its values, and DefineTotal's sums add onto
        ' them.
        xPSingleComp.Clear()
    End Sub

    ''' <summary>
    ''' Shares Target in proportion to each entry's Ratio, e.g. ratios 1 and 3 with Target 100 give
    ''' Q_Target 25 and 75. With a zero ratio total the Double division yields NaN or infinity
    ''' instead of throwing.
    ''' </summary>
    Sub CalcSingleTarget(ByVal Target As Double)
        Dim i As Integer
        Dim TotRatio As Double = 0
        For i = 0 To xPSingleComp.Count - 1
            TotRatio += xPSingleComp(i).Ratio
        Next
        For i = 0 To xPSingleComp.Count - 1
            xPSingleComp(i).Q_Target = Target / TotRatio * xPSingleComp(i).Ratio
        Next
    End Sub

    ''' <summary>
    ''' Needs at least one entry, since entry 0 is read unconditionally further down. Steps run in
    ''' this order: name suffixes, frequency check, names and frequency, shared conditions, error
    ''' text, weighted sums, motor data, temperature flags.
    ''' </summary>
    Public Sub DefineTotal()
        Dim i As Integer

        ' Suffixes are appended to CName in place, so they are also seen through PSingleComp, and
        ' the entry's name changes on every call.
        For i = 0 To xPSingleComp.Count - 1
            ' Entries with ErrorCode "10", and every entry when ModelDef is 166, keep their name
            ' unchanged.
            If xPSingleComp(i).ErrorCode <> "10" And frmMainScreen.Compressori.ModelDef <> 166 Then
                ' And binds tighter than Or, so ModelDef 210 or 215 enters this branch even for
                ' the two names listed, which are excluded only within the 100 to 150 range.
                ' ModelDef 120 enters only with a UL motor, its other motors take the ModelDef 120 branch.
                If frmMainScreen.Compressori.ModelDef > 99 And frmMainScreen.Compressori.ModelDef < 151 And (frmMainScreen.Compressori.ModelDef <> 120 OrElse xPSingleComp(i).MotorDescription Like "* UL") And xPSingleComp(i).CName <> "2V15-56.32Y" And xPSingleComp(i).CName <> "2V20-62.35Y" Or frmMainScreen.Compressori.ModelDef = 210 Or frmMainScreen.Compressori.ModelDef = 215 Then
                    Select Case xPSingleComp(i).MotorDescription
                        Case "575/3/60/DOL UL"
                            ' CName(0) is the first character of the name; names starting with A,
                            ' B, D, F or Q take the S form of the suffix, e.g. "B..." with
                            ' 575/3/60/DOL UL becomes "B...-5SU", while "C..." becomes "C...-5PU".
                            Select Case xPSingleComp(i).CName(0)
                                Case "A", "B", "D", "F", "Q"
                                    xPSingleComp(i).CName = xPSingleComp(i).CName & "-5SU"
                                Case Else
                                    xPSingleComp(i).CName = xPSingleComp(i).CName & "-5PU"
                            End Select
                        Case "575/3/60/PWS UL"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "-5PU"
                        Case "208-230/3/60/DOL UL"
                            Select Case xPSingleComp(i).CName(0)
                                Case "A", "B", "D", "F", "Q"
                                    xPSingleComp(i).CName = xPSingleComp(i).CName & "-2DU"
                                Case Else
                                    xPSingleComp(i).CName = xPSingleComp(i).CName & "-2NU"
                            End Select
                        Case "208-230/3/60/PWS UL"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "-2NU"
                        Case "460/3/60/PWS UL"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "-4PU"
                        Case "460/3/60/DOL UL"
                            Select Case xPSingleComp(i).CName(0)
                                Case "A", "B", "D", "F", "Q"
                                    xPSingleComp(i).CName = xPSingleComp(i).CName & "-4SU"
                                Case Else
                                    xPSingleComp(i).CName = xPSingleComp(i).CName & "-4PU"
                            End Select
                    End Select
                ElseIf frmMainScreen.Compressori.ModelDef > 158 AndAlso frmMainScreen.Compressori.ModelDef < 201 AndAlso xPSingleComp(i).CName <> "CXW51-100-428Y" AndAlso xPSingleComp(i).CName <> "CXW91-140-620Y" AndAlso xPSingleComp(i).CName <> "CXWI51-100-428Y" AndAlso xPSingleComp(i).CName <> "CXWI91-140-620Y" AndAlso xPSingleComp(i).CName <> "CXWP51-100-428Y" AndAlso xPSingleComp(i).CName <> "CXWP91-140-620Y" AndAlso frmMainScreen.gbUM(16).Unità = "60 Hz" AndAlso Not xPSingleComp(i).CName.Contains("AX") Then
                    Select Case xPSingleComp(i).MotorDescription
                        Case "575/3/60/SDS"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "SG"
                        Case "575/3/60/PWS"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "PG"
                        Case "460/3/60/SDS"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "SF"
                        Case "460/3/60/PWS"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "PF"
                    End Select
                ElseIf frmMainScreen.Compressori.ModelDef = 120 And xPSingleComp(i).CName <> "2V15-56.32Y" And xPSingleComp(i).CName <> "2V20-62.35Y" And frmMainScreen.gbUM(16).Unità = "60 Hz" Then
                    Select Case xPSingleComp(i).MotorDescription
                        Case "208-230/3/60/DOL-DELTA"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "-2NU"
                        Case "460/3/60/PWS"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "-4PU"
                        Case "575/3/60/PWS", "575/3/60/DOL"
                            xPSingleComp(i).CName = xPSingleComp(i).CName & "-5PU"
                    End Select
                End If
            End If
        Next

        ' FrequenzaVS holds the first variable-speed frequency, with -1 meaning none seen yet.
        ' ComponentiTot counts variable-speed entries checked and ComponentiFS counts fixed-speed
        ' checks. Sostituzione marks a second variable-speed entry that matched, and StessaFreq a
        ' fixed-speed frequency that matched. Any mismatch clears both flags and stops the scan.
        Dim Sostituzione As Boolean = False
        Dim StessaFreq As Boolean = False
        Dim FrequenzaFS As Integer = -1
        Dim FrequenzaVS As Integer = -1
        Dim FrequenzaVS2 As Integer = -1
        Dim ComponentiFS As Integer = 0
        Dim ComponentiTot As Integer = 0

        ' A single entry is checked later against its own FS and VS frequencies instead.
        If xPSingleComp.Count > 1 Then
            For i = 0 To xPSingleComp.Count - 1
                If xPSingleComp(i).VS > 0 Then
                    ' The first variable-speed entry sets the reference frequency, and its own
                    ' fixed-speed frequency, if it has units, is compared to it.
                    If FrequenzaVS = -1 Then
                        FrequenzaVS = xPSingleComp(i).FrequencyDescription_VS
                        ComponentiTot += 1
                        If xPSingleComp(i).FS > 0 Then
                            If xPSingleComp(i).FrequencyDescription_FS = FrequenzaVS Then
                                StessaFreq = True
                                ComponentiFS += 1
                            Else
                                ComponentiFS += 1
                                StessaFreq = False
                                Sostituzione = False
                                Exit For
                            End If
                        End If
                    Else
                        ' Every later variable-speed entry must equal the reference; a differing
                        ' one counts itself and stops the scan with both flags cleared.
                        FrequenzaVS2 = xPSingleComp(i).FrequencyDescription_VS
                        If FrequenzaVS2 = FrequenzaVS Then
                            Sostituzione = True
                            ComponentiTot += 1
                            If xPSingleComp(i).FS > 0 Then
                                If xPSingleComp(i).FrequencyDescription_VS = xPSingleComp(i).FrequencyDescription_FS Then
                                    StessaFreq = True
                                    ComponentiFS += 1
                                Else
                                    ComponentiFS += 1
                                    StessaFreq = False
                                    Sostituzione = False
                                    Exit For
                                End If
                            End If
                        Else
                            ComponentiTot += 1
                            StessaFreq = False
                            Sostituzione = False
                            Exit For
                        End If

                    End If
                ElseIf xPSingleComp(i).FS > 0 Then
                    ' A fixed-speed-only entry after the reference is compared straight to it.
                    If Not FrequenzaVS = -1 Then
                        If xPSingleComp(i).FrequencyDescription_FS = FrequenzaVS Then
                            StessaFreq = True
                            ComponentiFS += 1
                        Else
                            ComponentiFS += 1
                            StessaFreq = False
                            Sostituzione = False
                            Exit For
                        End If
                    Else
                        ' A fixed-speed-only entry seen before any variable-speed entry scans
                        ' forward and compares with each variable-speed entry found. Exit For here
                        ' leaves only this inner loop, so the outer loop carries on. Example:
                        ' entry 0 is fixed-only at 50 and entry 1 is variable at 50. i = 0 matches
                        ' at j = 1 and adds entry 0's FS. i = 1 sets FrequenzaVS to 50 with
                        ' ComponentiTot 1, and the total frequency becomes 50.
                        For j As Integer = i To xPSingleComp.Count - 1
                            If xPSingleComp(j).VS > 0 Then
                                If xPSingleComp(i).FrequencyDescription_FS = xPSingleComp(j).FrequencyDescription_VS Then
                                    StessaFreq = True
                                    ComponentiFS += xPSingleComp(i).FS
                                Else
                                    ComponentiFS += 1
                                    StessaFreq = False
                                    Sostituzione = False
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If

            Next
        End If


        ' The total is presented as one fixed-speed unit, so FS and, further down, Ratio_FS are
        ' set to 1.
        xPTotalComp.FS = 1
        If xPSingleComp.Count > 1 Then
            ' Several entries take the dictionary entry 274 text as their name, and entry 2116
            ' text fills every field that has no single value across them.
            xPTotalComp.CName = frmMainScreen.gbDizionario.Desc2(274)
            ' The reference frequency is kept for these four outcomes of the scan. With no
            ' variable-speed entry at all, entry 0's fixed-speed frequency is used without
            ' checking the others; anything else gets the entry 2116 text.
            If ComponentiFS = 0 And ComponentiTot > 1 And Sostituzione = True Then
                xPTotalComp.FrequencyDescription_FS = FrequenzaVS
            ElseIf ComponentiFS > 0 And ComponentiTot = 1 And StessaFreq = True Then
                xPTotalComp.FrequencyDescription_FS = FrequenzaVS
            ElseIf ComponentiFS = 0 And ComponentiTot = 1 Then
                xPTotalComp.FrequencyDescription_FS = FrequenzaVS
            ElseIf ComponentiFS > 0 And ComponentiTot > 1 And StessaFreq = True And Sostituzione = True Then
                xPTotalComp.FrequencyDescription_FS = FrequenzaVS
            ElseIf ComponentiTot = 0 Then
                xPTotalComp.FrequencyDescription_FS = xPSingleComp(0).FrequencyDescription_FS
            Else
                xPTotalComp.FrequencyDescription_FS = frmMainScreen.gbDizionario.Desc2(2116)
            End If
            xPTotalComp.OperatingModeDescription_FS = frmMainScreen.gbDizionario.Desc2(2116)
            xPTotalComp.SuggestedMotor_FS = frmMainScreen.gbDizionario.Desc2(2116)
            xPTotalComp.OilCoolerOutletTemp_FS = 0
            xPTotalComp.Certified_FS = frmMainScreen.gbDizionario.Desc2(2116)
            xPTotalComp.MotorDescription_VPFS = xPSingleComp(0).MotorAlimentazione
        ElseIf xPSingleComp(0).FS > 1 And xPSingleComp(0).VS = 0 Then
            ' One entry with several fixed-speed units only; e.g. CName "X" with FS 3 becomes "X
            ' (x3)", and its fixed-speed fields are copied.
            xPTotalComp.CName = xPSingleComp(0).CName & " (x" & xPSingleComp(0).FS & ")"
            xPTotalComp.FrequencyDescription_FS = xPSingleComp(0).FrequencyDescription_FS
            xPTotalComp.OperatingModeDescription_FS = xPSingleComp(0).OperatingModeDescription_FS
            xPTotalComp.SuggestedMotor_FS = xPSingleComp(0).SuggestedMotor_FS
            xPTotalComp.OilCoolerOutletTemp_FS = xPSingleComp(0).OilCoolerOutletTemp_FS
            xPTotalComp.Certified_FS = xPSingleComp(0).Certified_FS
            xPTotalComp.MotorDescription_VPFS = xPSingleComp(0).MotorDescription_VPFS
        ElseIf xPSingleComp(0).VS > 1 And xPSingleComp(0).FS = 0 Then
            ' Same as above for variable-speed units only; VS fields go into the total's FS-named
            ' fields.
            xPTotalComp.CName = xPSingleComp(0).CName & " (x" & xPSingleComp(0).VS & ")"
            xPTotalComp.FrequencyDescription_FS = xPSingleComp(0).FrequencyDescription_VS
            xPTotalComp.OperatingModeDescription_FS = xPSingleComp(0).OperatingModeDescription_VS
            xPTotalComp.SuggestedMotor_FS = xPSingleComp(0).SuggestedMotor_VS
            xPTotalComp.OilCoolerOutletTemp_FS = xPSingleComp(0).OilCoolerOutletTemp_VS
            xPTotalComp.Certified_FS = xPSingleComp(0).Certified_VS
            xPTotalComp.MotorDescription_VPFS = xPSingleComp(0).MotorDescription_VPFS
        ElseIf xPSingleComp(0).FS + xPSingleComp(0).VS > 1 Then
            xPTotalComp.CName = frmMainScreen.gbDizionario.Desc2(274)
            If xPSingleComp(0).FrequencyDescription_VS = xPSingleComp(0).FrequencyDescription_FS Then
                xPTotalComp.FrequencyDescription_FS = xPSingleComp(0).FrequencyDescription_FS
            Else
                xPTotalComp.FrequencyDescription_FS = frmMainScreen.gbDizionario.Desc2(2116)
            End If
            xPTotalComp.OperatingModeDescription_FS = frmMainScreen.gbDizionario.Desc2(2116)
            xPTotalComp.SuggestedMotor_FS = frmMainScreen.gbDizionario.Desc2(2116)
            xPTotalComp.OilCoolerOutletTemp_FS = 0
            xPTotalComp.Certified_FS = frmMainScreen.gbDizionario.Desc2(2116)
            xPTotalComp.MotorDescription_VPFS = xPSingleComp(0).MotorDescription
        Else
            ' Exactly one unit: its name is kept and whichever speed it has fills the FS-named
            ' fields.
            xPTotalComp.CName = xPSingleComp(0).CName
            xPTotalComp.MotorDescription_VPFS = xPSingleComp(0).MotorDescription_VPFS
            If xPSingleComp(0).FS = 1 Then
                xPTotalComp.FrequencyDescription_FS = xPSingleComp(0).FrequencyDescription_FS
                xPTotalComp.OperatingModeDescription_FS = xPSingleComp(0).OperatingModeDescription_FS
                xPTotalComp.SuggestedMotor_FS = xPSingleComp(0).SuggestedMotor_FS
                xPTotalComp.OilCoolerOutletTemp_FS = xPSingleComp(0).OilCoolerOutletTemp_FS
                xPTotalComp.Certified_FS = xPSingleComp(0).Certified_FS
            Else
                xPTotalComp.FrequencyDescription_FS = xPSingleComp(0).FrequencyDescription_VS
                xPTotalComp.OperatingModeDescription_FS = xPSingleComp(0).OperatingModeDescription_VS
                xPTotalComp.SuggestedMotor_FS = xPSingleComp(0).SuggestedMotor_VS
                xPTotalComp.OilCoolerOutletTemp_FS = xPSingleComp(0).OilCoolerOutletTemp_VS
                xPTotalComp.Certified_FS = xPSingleComp(0).Certified_VS
            End If
        End If
        ' Operating conditions are taken from entry 0 alone and are not compared with the other
        ' entries.
        xPTotalComp.Mode = xPSingleComp(0).Mode
        xPTotalComp.Refrigerant = xPSingleComp(0).Refrigerant
        xPTotalComp.ReferanceT = xPSingleComp(0).ReferanceT
        xPTotalComp.Te = xPSingleComp(0).Te
        xPTotalComp.Flag_OH = xPSingleComp(0).Flag_OH
        xPTotalComp.OH = xPSingleComp(0).OH
        xPTotalComp.Tasp = xPSingleComp(0).Tasp
        xPTotalComp.Tc = xPSingleComp(0).Tc
        xPTotalComp.Flag_SC = xPSingleComp(0).Flag_SC
        xPTotalComp.SC = xPSingleComp(0).SC
        xPTotalComp.Tliq = xPSingleComp(0).Tliq
        xPTotalComp.TransMode = xPSingleComp(0).TransMode
        xPTotalComp.TgcOut = xPSingleComp(0).TgcOut
        xPTotalComp.Pgc = xPSingleComp(0).Pgc
        xPTotalComp.Flag_EvOH = xPSingleComp(0).Flag_EvOH
        xPTotalComp.EvOH = xPSingleComp(0).EvOH
        xPTotalComp.EvOH_Perc = xPSingleComp(0).EvOH_Perc
        xPTotalComp.pCond = xPSingleComp(0).pCond
        xPTotalComp.pEvap = xPSingleComp(0).pEvap
        xPTotalComp.TEco_Sat = xPSingleComp(0).TEco_Sat
        xPTotalComp.pEco_Sat = xPSingleComp(0).pEco_Sat
        xPTotalComp.Ratio_FS = 1
        xPTotalComp.RefrigerantDensity = xPSingleComp(0).RefrigerantDensity


        ' With several entries, each entry with any ErrorCode sets entry 2154 text and each with
        ' an Error_I of 2 sets entry 2155 text. Later hits overwrite earlier ones, so the last
        ' match in list order decides.
        Dim sumHfs_Hvs As Double = 0
        If xPSingleComp.Count > 1 Then
            For i = 0 To xPSingleComp.Count - 1
                If xPSingleComp(i).ErrorCode <> "" Then
                    xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2154)
                End If
                If xPSingleComp(i).Error_I_FS = 2 Or xPSingleComp(i).Error_I_VS = 2 Then
                    xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2155)
                End If
            Next
        Else
            ' Fixed-speed only: the entry's code is copied, and Error_I_FS 2 adds entry 2156 text
            ' only when that code is empty.
            If xPSingleComp(0).FS > 0 And xPSingleComp(0).VS = 0 Then
                xPTotalComp.ErrorCode = xPSingleComp(0).ErrorCode
                If xPSingleComp(0).Error_I_FS = 2 And xPTotalComp.ErrorCode = "" Then
                    xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2156)
                End If
                xPTotalComp.Error_I_FS = 1
            ElseIf xPSingleComp(0).VS > 0 And xPSingleComp(0).FS = 0 Then
                xPTotalComp.ErrorCode = xPSingleComp(0).ErrorCode
                xPTotalComp.Error_I_FS = 1
                If xPSingleComp(0).Error_I_VS = 2 And xPTotalComp.ErrorCode = "" Then
                    xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2156)
                ElseIf xPSingleComp(0).Error_I_VS = 5 Then
                    xPTotalComp.Error_I_FS = 5
                ElseIf xPSingleComp(0).Error_I_VS = 6 Then
                    xPTotalComp.Error_I_FS = 6
                ElseIf xPSingleComp(0).Error_I_VS = 7 Then
                    xPTotalComp.Error_I_FS = 7
                ElseIf xPSingleComp(0).Error_I_VS = 8 Then
                    xPTotalComp.Error_I_FS = 8
                End If
            ElseIf xPSingleComp(0).VS > 0 And xPSingleComp(0).FS > 0 Then
                If xPSingleComp(0).ErrorCode <> "" Then
                    xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2154)
                ElseIf xPSingleComp(0).Error_I_FS = 2 Or xPSingleComp(0).Error_I_VS = 2 Then
                    xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2155)
                End If
            Else
                ' An entry with neither speed tests the total's existing code, not the entry's.
                If xPTotalComp.ErrorCode <> "" Then
                    xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2154)
                End If
            End If

        End If


        ' Totals are summed only with no error or the 2155 or 2156 text, so any other error leaves
        ' the sums untouched.
        If xPTotalComp.ErrorCode = "" Or xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2155) Or xPTotalComp.ErrorCode = frmMainScreen.gbDizionario.Desc2(2156) Then

            For i = 0 To xPSingleComp.Count - 1
                ' Each value adds per-unit FS figure times FS count plus VS figure times VS count,
                ' e.g. 10 with FS 2 and 8 with VS 1 adds 28.
                xPTotalComp.CoolingCapacity_FS = xPTotalComp.CoolingCapacity_FS + (xPSingleComp(i).CoolingCapacity_FS * xPSingleComp(i).FS) + (xPSingleComp(i).CoolingCapacity_VS * xPSingleComp(i).VS)
                xPTotalComp.PowerInput_FS = xPTotalComp.PowerInput_FS + xPSingleComp(i).PowerInput_FS * xPSingleComp(i).FS + xPSingleComp(i).PowerInput_VS * xPSingleComp(i).VS

                ' Reads the ud_FS_n and ud_VS_n controls on Panel2, n being the one-based entry
                ' number; these counts are separate from the entry's FS and VS fields.
                Dim FS As Integer = CInt(CType(frmMainScreen.Panel2.Controls("ud_FS_" & i + 1), NumericUpDown).Value)
                Dim VS As Integer = CInt(CType(frmMainScreen.Panel2.Controls("ud_VS_" & i + 1), NumericUpDown).Value)
                ' The reference capacity is summed only when contaCompName is 1 and this entry's
                ' controls set one of the two counts to zero; otherwise it is set to -1.
                If frmMainScreen.contaCompName = 1 And (FS = 0 Or VS = 0) Then
                    xPTotalComp.CoolingCapacity_Ref_FS = xPTotalComp.CoolingCapacity_Ref_FS + (xPSingleComp(i).CoolingCapacity_Ref_FS * xPSingleComp(i).FS) + (xPSingleComp(i).CoolingCapacity_Ref_VS * xPSingleComp(i).VS)
                Else
                    xPTotalComp.CoolingCapacity_Ref_FS = -1
                End If


                xPTotalComp.CondenserCapacity_FS = xPTotalComp.CondenserCapacity_FS + (xPSingleComp(i).CondenserCapacity_FS * xPSingleComp(i).FS) + (xPSingleComp(i).CondenserCapacity_VS * xPSingleComp(i).VS)
                xPTotalComp.EvaporatorCapacity_FS = xPTotalComp.EvaporatorCapacity_FS + (xPSingleComp(i).EvaporatorCapacity_FS * xPSingleComp(i).FS) + (xPSingleComp(i).EvaporatorCapacity_VS * xPSingleComp(i).VS)
                xPTotalComp.MassFlow_Asp_FS = xPTotalComp.MassFlow_Asp_FS + (xPSingleComp(i).MassFlow_Asp_FS * xPSingleComp(i).FS) + (xPSingleComp(i).MassFlow_Asp_VS * xPSingleComp(i).VS)
                xPTotalComp.MassFlow_Mand_FS = xPTotalComp.MassFlow_Mand_FS + (xPSingleComp(i).MassFlow_Mand_FS * xPSingleComp(i).FS) + (xPSingleComp(i).MassFlow_Mand_VS * xPSingleComp(i).VS)
                xPTotalComp.Current_FS = xPTotalComp.Current_FS + xPSingleComp(i).Current_FS * xPSingleComp(i).FS + xPSingleComp(i).Current_VS * xPSingleComp(i).VS
                xPTotalComp.CoolingCapacity_Eco_FS = xPTotalComp.CoolingCapacity_Eco_FS + (xPSingleComp(i).CoolingCapacity_Eco_FS * xPSingleComp(i).FS) + (xPSingleComp(i).CoolingCapacity_Eco_VS * xPSingleComp(i).VS)
                xPTotalComp.MassFlow_Inj_FS = xPTotalComp.MassFlow_Inj_FS + (xPSingleComp(i).MassFlow_Inj_FS * xPSingleComp(i).FS) + (xPSingleComp(i).MassFlow_Inj_VS * xPSingleComp(i).VS)

                ' Collects discharge enthalpy weighted by discharge mass flow, read from the
                ' entry's "2FS" and "2VS" points, so that dividing by total flow gives the mixed
                ' value.
                sumHfs_Hvs = sumHfs_Hvs + (xPSingleComp(i).MassFlow_Mand_FS * xPSingleComp(i)("2FS").H * xPSingleComp(i).FS) + (xPSingleComp(i).MassFlow_Mand_VS * xPSingleComp(i)("2VS").H * xPSingleComp(i).VS)

                ' Oil flow uses one per-unit value for both speeds, weighted by FS plus VS.
                xPTotalComp.OilMassFlow += xPSingleComp(i).OilMassFlow * (xPSingleComp(i).FS + xPSingleComp(i).VS)
                xPTotalComp.OilCoolingCapacity_FS = xPTotalComp.OilCoolingCapacity_FS + (xPSingleComp(i).OilCoolingCapacity_FS * xPSingleComp(i).FS) + (xPSingleComp(i).OilCoolingCapacity_VS * xPSingleComp(i).VS)
            Next

            ' Mixed discharge enthalpy is converted to a temperature by CalcTdis; a zero total
            ' flow makes the Double division NaN or infinity.
            sumHfs_Hvs = sumHfs_Hvs / xPTotalComp.MassFlow_Mand_FS
            xPTotalComp.Tdis_FS = xPTotalComp.CalcTdis(sumHfs_Hvs)
            ' Only R407F gets a fixed 3 added to the discharge temperature.
            If xPTotalComp.Refrigerant = "R407F" Then xPTotalComp.Tdis_FS += 3

            xPTotalComp.HeatingCapacity_FS = xPTotalComp.CondenserCapacity_FS
            ' Cooling COP uses evaporator capacity over power input, heating COP uses heating
            ' capacity (set equal to condenser capacity) over power input. Each entry's share is
            ' written back, e.g. 30 and 70 of a 100 total give 0.3 and 0.7.
            If xPTotalComp.Mode = enuMode.Cooling Then
                xPTotalComp.COP_FS = xPTotalComp.EvaporatorCapacity_FS / xPTotalComp.PowerInput_FS
                For i = 0 To xPSingleComp.Count - 1
                    xPSingleComp(i).Ratio_FS = (xPSingleComp(i).CoolingCapacity_FS * xPSingleComp(i).FS) / xPTotalComp.CoolingCapacity_FS
                    xPSingleComp(i).Ratio_VS = (xPSingleComp(i).CoolingCapacity_VS * xPSingleComp(i).VS) / xPTotalComp.CoolingCapacity_FS
                Next
            Else
                xPTotalComp.COP_FS = xPTotalComp.HeatingCapacity_FS / xPTotalComp.PowerInput_FS
                For i = 0 To xPSingleComp.Count - 1
                    xPSingleComp(i).Ratio_FS = (xPSingleComp(i).HeatingCapacity_FS * xPSingleComp(i).FS) / xPTotalComp.HeatingCapacity_FS
                    xPSingleComp(i).Ratio_VS = (xPSingleComp(i).HeatingCapacity_VS * xPSingleComp(i).VS) / xPTotalComp.HeatingCapacity_FS
                Next
            End If
        End If

        ' Motor fields start from entry 0; any entry with a differing connection replaces both
        ' connection and description with entry 2116 text.
        xPTotalComp.WithMotor = xPSingleComp(0).WithMotor
        xPTotalComp.OilMaxTemp = xPSingleComp(0).OilMaxTemp

        xPTotalComp.MotorDescription = xPSingleComp(0).MotorDescription
        xPTotalComp.MotorConnessione = xPSingleComp(0).MotorConnessione
        For i = 0 To xPSingleComp.Count - 1
            If xPTotalComp.MotorConnessione <> xPSingleComp(i).MotorConnessione Then
                xPTotalComp.MotorConnessione = frmMainScreen.gbDizionario.Desc2(2116)
                xPTotalComp.MotorDescription = frmMainScreen.gbDizionario.Desc2(2116)
                Exit For
            End If
        Next i

        ' And binds tighter than Or, so a flag counts only for a speed the entry runs. Once a high
        ' discharge or oil temperature is found, Tdis_Eval stays True, so low discharge flags are
        ' taken only from entries before the first high one.
        Dim Tdis_Eval As Boolean = False
        For i = 0 To xPSingleComp.Count - 1
            If xPSingleComp(i).FS > 0 And xPSingleComp(i).Tdis_isHigh_FS Or _
                xPSingleComp(i).VS > 0 And xPSingleComp(i).Tdis_isHigh_VS Then
                xPTotalComp.Tdis_isHigh_FS = True
                Tdis_Eval = True
            End If
            If xPSingleComp(i).FS > 0 And xPSingleComp(i).TOil_isHigh_FS Or _
                xPSingleComp(i).VS > 0 And xPSingleComp(i).TOil_isHigh_VS Then
                xPTotalComp.TOil_isHigh_FS = True
                Tdis_Eval = True
            End If
            If Not Tdis_Eval Then
                If xPSingleComp(i).FS > 0 And xPSingleComp(i).Tdis_isLow_FS Or _
                    xPSingleComp(i).VS > 0 And xPSingleComp(i).Tdis_isLow_VS Then
                    xPTotalComp.Tdis_isLow_FS = True
                End If
            End If
        Next


    End Sub

End Class
