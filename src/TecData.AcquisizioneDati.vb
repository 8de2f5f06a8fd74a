' Fills a Performance record, passed ByRef, from user input taken either from the main screen's
' controls (frmMainScreen) or from this form's own boundary-condition controls.
' AcquisizioneDatiSelezione reads the shared operating conditions and the per-row controls whose
' names end in n (box_Comp_n, ud_FS_n, ...) from frmMainScreen.Panel2. In poly-iteration mode it
' skips those reads and only settles the motor connection for a record whose Compressor is already
' set. AcquisizioneDatiAlContorno and AcquisizioneDatiAlContornoPoly read the same kind of
' conditions from two separate control sets on this form and choose between fixed-speed and
' variable-frequency operation. The fields gbComp, gbInv and gbStep keep whatever the most recent
' call left in them.
Imports MathNet.Numerics.RootFinding
Imports System.Math
Imports MathNet.Numerics
Imports System.IO

Partial Public Class TecData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set at the end of AcquisizioneDatiSelezione to the Compressor index of the record just
    ''' filled, in both modes.
    ''' </summary>
    Public gbComp As Integer
    ''' <summary>
    ''' True after the last AcquisizioneDatiAlContorno or AcquisizioneDatiAlContornoPoly call left
    ''' VS = 1, that is when its frequency checkbox was ticked.
    ''' </summary>
    Dim gbInv As Boolean
    ''' <summary>
    ''' Copied from StepValue only when a boundary-condition method leaves FS = 1, so a
    ''' variable-frequency call keeps the previous step.
    ''' </summary>
    Dim gbStep As Double

    ''' <summary>
    ''' Controls for the non-poly boundary conditions; the poly method reads *_poly counterparts
    ''' instead, but both read box_SkTk.
    ''' </summary>
    Friend WithEvents ud_SC As System.Windows.Forms.NumericUpDown
    Friend WithEvents box_SC As System.Windows.Forms.ComboBox
    Friend WithEvents box_EvOH As System.Windows.Forms.ComboBox
    Friend WithEvents ud_EvOH As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_OH As System.Windows.Forms.NumericUpDown
    Friend WithEvents box_OH As System.Windows.Forms.ComboBox
    Friend WithEvents box_SkTk As System.Windows.Forms.ComboBox
    Friend WithEvents ud_F As System.Windows.Forms.NumericUpDown
    Friend WithEvents ck_freq As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' When iscalcallpolyiter is True, SingleComp must already hold Compressor (and the other
    ''' conditions), because the connection rules below index Compressori with it before anything is
    ''' read from the form.
    ''' </summary>
    Friend Sub AcquisizioneDatiSelezione(n As Integer, ByRef SingleComp As Performance, Optional iscalcallpolyiter As Boolean = False)
        Dim cbox As ComboBox
        Dim ud As NumericUpDown
        Dim frmMS As frmMainScreen = My.Forms.frmMainScreen
        If iscalcallpolyiter = False Then
            SingleComp.Mode = frmMS.box_Mode.SelectedIndex
            SingleComp.Refrigerant = frmMS.box_Refrigerant.SelectedItem
            SingleComp.ReferanceT = frmMS.box_ReferenceT.SelectedIndex 'Il flag della Reference T è utilizzato solo nella funzione polivariabili, ma è assegnato alle singole macchine per memorizzarlo nel file .ctmc
            SingleComp.Flag_OH = frmMS.box_OH.SelectedIndex
            ' ud_OH feeds a single field: index 0 stores OH through gbUM(6), any other index
            ' stores Tasp through gbUM(5).
            If SingleComp.Flag_OH = 0 Then
                SingleComp.OH = frmMS.gbUM(6).ReverseCustomUM(frmMS.ud_OH.Value)
            Else
                SingleComp.Tasp = frmMS.gbUM(5).ReverseCustomUM(frmMS.ud_OH.Value)
            End If
            ' Index 0 of box_SkTk reads ud_Tc into Tc and ud_SC into SC or Tliq; any other index
            ' reuses the same two controls for TgcOut and Pgc, so the meaning of each control
            ' depends on this selection.
            If frmMS.box_SkTk.SelectedIndex = 0 Then
                SingleComp.Tc = frmMS.gbUM(5).ReverseCustomUM(frmMS.ud_Tc.Value)
                SingleComp.Flag_SC = frmMS.box_SC.SelectedIndex
                If SingleComp.Flag_SC = 0 Then
                    SingleComp.SC = frmMS.gbUM(6).ReverseCustomUM(frmMS.ud_SC.Value)
                Else
                    SingleComp.Tliq = frmMS.gbUM(5).ReverseCustomUM(frmMS.ud_SC.Value)
                End If
                SingleComp.TransMode = frmMS.box_SkTk.SelectedIndex
            Else
                SingleComp.TgcOut = frmMS.gbUM(5).ReverseCustomUM(frmMS.ud_Tc.Value)
                SingleComp.Pgc = frmMS.gbUM(7).ReverseCustomUM(frmMS.ud_SC.Value)
                SingleComp.TransMode = frmMS.box_SkTk.SelectedIndex
            End If
            SingleComp.Flag_EvOH = frmMS.box_EvOH.SelectedIndex
            If SingleComp.Flag_EvOH = 0 Then
                SingleComp.EvOH = frmMS.gbUM(6).ReverseCustomUM(frmMS.ud_EvOH.Value)
            Else
                ' The percentage is stored as the raw control value, without any gbUM conversion.
                SingleComp.EvOH_Perc = CDbl(frmMS.ud_EvOH.Value)
            End If
        End If
        ' The whole motor block is skipped for families without a motor, leaving the motor fields
        ' of SingleComp untouched.
        If My.Forms.frmMainScreen.Famiglie(My.Forms.frmMainScreen.gbFamigliaSelezionata, "index").WithMotor = True Then
            cbox = CType(frmMS.Panel2.Controls("box_Conn_" & n), ComboBox)
            If iscalcallpolyiter = False Then
                ' The description joins supply and connection with a slash, for example "460/3/60"
                ' and "PWS" give "460/3/60/PWS".
                power_supply = frmMS.box_pSupDisp.SelectedItem & "/" & cbox.SelectedItem
                ' The guard tests box_powerSup, while the values come from box_pSupDisp and the
                ' row's connection box.
                If frmMS.box_powerSup.Items.Count > 0 Then
                    SingleComp.MotorDescription = power_supply
                    SingleComp.MotorAlimentazione = frmMS.box_pSupDisp.SelectedItem.ToString
                    SingleComp.MotorConnessione = cbox.SelectedItem.ToString
                End If

            Else
                ' In poly mode the motor data come from AcquisizioneDatiMotore; the automatic
                ' rules below may then overwrite MotorConnessione.
                AcquisizioneDatiMotore(n, SingleComp)
            End If
            If iscalcallpolyiter = True Then
                If frmMS.automaticConn = True Then
                    ' Automatic choice runs only when the row offers more than one connection;
                    ' with one option the value set earlier stays.
                    If cbox.Items.Count > 1 Then
                        If frmMS.gbIsAirCondUnit = False Then
                            ' The connection is chosen from the first character of the compressor
                            ' name; with "60 Hz" selected the UL variants apply, otherwise the
                            ' plain ones.
                            Select Case frmMS.Compressori(SingleComp.Compressor, "index").CName.ToString.First
                                Case "A"c, "B"c, "C"c, "D"c, "Q"c
                                    ' A model with ModelDef 120 falls to DOL-STAR even at 60 Hz.
                                    If frmMS.gbUM(16).Unità = "60 Hz" AndAlso frmMS.Compressori.ModelDef <> 120 Then
                                        SingleComp.MotorConnessione = "DOL UL"
                                    Else
                                        SingleComp.MotorConnessione = "DOL-STAR"
                                    End If
                                Case "S"c, "V"c, "W"c, "Z"c
                                    If frmMS.gbUM(16).Unità = "60 Hz" Then
                                        If (frmMS.box_pSupDisp.SelectedItem = "575/3/60" OrElse frmMS.box_pSupDisp.SelectedItem = "208-230/3/60") OrElse (frmMS.Compressori.ModelDef = 215 AndAlso frmMS.box_pSupDisp.SelectedItem = "460/3/60") Then
                                            SingleComp.MotorConnessione = "PWS UL"
                                        Else
                                            SingleComp.MotorConnessione = "DOL UL" 'Inserita bool per forzare la PWS per i modelli ZF215 che hanno solo i motori a 460V
                                        End If
                                    Else
                                        SingleComp.MotorConnessione = "PWS"
                                    End If
                                Case "2"c
                                    If frmMS.gbUM(16).Unità = "60 Hz" Then
                                        If frmMS.box_pSupDisp.SelectedItem = "575/3/60" OrElse frmMS.box_pSupDisp.SelectedItem = "208-230/3/60" Then
                                            SingleComp.MotorConnessione = "PWS UL"
                                        Else
                                            SingleComp.MotorConnessione = "DOL UL"
                                        End If
                                    Else
                                        SingleComp.MotorConnessione = "PWS"
                                    End If
                                ' Names starting with "(" are classified by their second
                                ' character; the cases E, R, T and U set nothing, so
                                ' MotorConnessione keeps its earlier value.
                                Case "("c
                                    Select Case frmMS.Compressori(SingleComp.Compressor, "index").CName.ToString.Chars(1)
                                        Case "A"c, "B"c, "C"c, "D"c, "F"c, "Q"c
                                            If frmMS.gbUM(16).Unità = "60 Hz" AndAlso frmMS.Compressori.ModelDef <> 120 Then
                                                SingleComp.MotorConnessione = "DOL UL"
                                            Else
                                                SingleComp.MotorConnessione = "DOL-STAR"
                                            End If
                                        Case "S"c, "V"c, "W"c, "Z"c
                                            If frmMS.gbUM(16).Unità = "60 Hz" Then
                                                If frmMS.box_pSupDisp.SelectedItem = "575/3/60" OrElse frmMS.box_pSupDisp.SelectedItem = "208-230/3/60" Then
                                                    SingleComp.MotorConnessione = "PWS UL"
                                                Else
                                                    SingleComp.MotorConnessione = "DOL UL"
                                                End If
                                            Else
                                                SingleComp.MotorConnessione = "PWS"
                                            End If
                                        Case "E"c
                                        Case "R"c
                                        Case "T"c
                                        Case "U"c
                                    End Select
                                ' Names starting with "T" are classified by their second
                                ' space-separated word, for example "T A..." gives DOL-STAR; a
                                ' name without a space would fail on the index (1).
                                Case "T"c
                                    Select Case frmMS.Compressori(SingleComp.Compressor, "index").CName.Split(" "c)(1)
                                        Case "A", "B", "C", "D", "F", "Q"
                                            SingleComp.MotorConnessione = "DOL-STAR"
                                        Case "S", "V", "Z", "W"
                                            SingleComp.MotorConnessione = "PWS"
                                    End Select
                            End Select
                        Else
                            ' Air-conditioning units read the name from gbUnitàCondensantiAria's
                            ' list and ignore the 60 Hz rules, always choosing a non-UL
                            ' connection.
                            Select Case frmMS.gbUnitàCondensantiAria.Compressori(SingleComp.Compressor, "index").CName.ToString.First
                                Case "A"c, "B"c, "C"c, "D"c, "Q"c
                                    SingleComp.MotorConnessione = "DOL-STAR"
                                Case "S"c, "V"c, "W"c, "Z"c
                                    SingleComp.MotorConnessione = "PWS"
                                Case "2"c
                                    SingleComp.MotorConnessione = "PWS"
                                Case "("c
                                    Select Case frmMS.gbUnitàCondensantiAria.Compressori(SingleComp.Compressor, "index").CName.ToString.Chars(1)
                                        Case "A"c, "B"c, "C"c, "D"c, "F"c, "Q"c
                                            SingleComp.MotorConnessione = "DOL-STAR"
                                        Case "S"c, "V"c, "W"c, "Z"c
                                            SingleComp.MotorConnessione = "PWS"
                                        Case "E"c
                                        Case "R"c
                                        Case "T"c
                                        Case "U"c
                                    End Select
                            End Select
                        End If

                    End If
                    ' Rebuilt here so the description matches the connection chosen automatically.
                    power_supply = frmMS.box_pSupDisp.SelectedItem & "/" & SingleComp.MotorConnessione
                    If frmMS.box_powerSup.Items.Count > 0 Then
                        SingleComp.MotorDescription = power_supply
                    End If
                End If
            End If
        End If

        If iscalcallpolyiter = False Then
            cbox = CType(frmMS.Panel2.Controls("box_Comp_" & n), ComboBox)
            ' Outside poly mode cbox now points at the compressor box, which the CName read below
            ' depends on.
            SingleComp.Compressor = cbox.SelectedIndex
        End If
        If frmMS.gbIsAirCondUnit = False Then
            If iscalcallpolyiter = False Then
                SingleComp.CName = cbox.SelectedItem
                ' Valorizzazione del Codice di Errore per l'esaurimento dell'inviluppo di funzionamento del compressore
                With frmMainScreen
                    ' The first cycle entry with the same name gives its ErrorCode; with no match
                    ' ErrorCode keeps its incoming value.
                    For j As Integer = 1 To .Ciclo.CountSingleComp
                        If SingleComp.CName = .Ciclo(j).CName Then
                            SingleComp.ErrorCode = .Ciclo(j).ErrorCode
                            Exit For
                        End If
                    Next
                End With
            End If

            ' Runs in both modes for non-air-conditioning units, after CName and the connection
            ' have been settled.
            ULconnection(SingleComp)

        Else

            ' Air-conditioning units take their name from box_Unit and get no ErrorCode lookup or
            ' ULconnection call.
            If iscalcallpolyiter = False Then SingleComp.CName = frmMS.box_Unit.SelectedItem

        End If
        If iscalcallpolyiter = False Then
            ud = CType(frmMS.Panel2.Controls("ud_FS_" & n), NumericUpDown)
            SingleComp.FS = ud.Value
            ' FS and VS are capped at 1; for example a control value of 3 stores 1, while values
            ' up to 1 are stored unchanged.
            If ud.Value > 1 Then SingleComp.FS = 1
            ud = CType(frmMS.Panel2.Controls("ud_VS_" & n), NumericUpDown)
            SingleComp.VS = ud.Value
            If ud.Value > 1 Then SingleComp.VS = 1
            ud = CType(frmMS.Panel2.Controls("ud_F_" & n), NumericUpDown)
            SingleComp.Frequency = ud.Value
            cbox = CType(frmMS.Panel2.Controls("box_Step_" & n), ComboBox)
            ' StepValue is the first space-separated token of the selected item, for example an
            ' item "50 %" gives 50; an item whose token isn't numeric makes CDbl throw.
            SingleComp.StepValue = CDbl(Split(CStr(cbox.SelectedItem), " ")(0))
            cbox = CType(frmMS.Panel2.Controls("box_Eco_" & n), ComboBox)
            SingleComp.isEco = cbox.SelectedIndex
        End If
        gbComp = SingleComp.Compressor
        ' Clears only the local reference; the main form itself stays open.
        frmMS = Nothing
    End Sub


    ''' <summary>
    ''' Unlike AcquisizioneDatiSelezione, the transcritical branch here sets TgcOut only, and Tc and
    ''' Pgc are not touched.
    ''' </summary>
    Private Sub AcquisizioneDatiAlContorno(ByRef SingleComp As Performance)
        Dim frmMS As frmMainScreen = My.Forms.frmMainScreen

        SingleComp.Flag_OH = box_OH.SelectedIndex
        If SingleComp.Flag_OH = 0 Then
            SingleComp.OH = frmMS.gbUM(6).ReverseCustomUM(ud_OH.Value)
        Else
            SingleComp.Tasp = frmMS.gbUM(5).ReverseCustomUM(ud_OH.Value)
        End If
        If box_SkTk.SelectedIndex = 0 Then
            SingleComp.Flag_SC = box_SC.SelectedIndex
            If SingleComp.Flag_SC = 0 Then
                SingleComp.SC = frmMS.gbUM(6).ReverseCustomUM(ud_SC.Value)
            Else
                SingleComp.Tliq = frmMS.gbUM(5).ReverseCustomUM(ud_SC.Value)
            End If
            SingleComp.TransMode = box_SkTk.SelectedIndex
        Else
            SingleComp.TgcOut = frmMS.gbUM(5).ReverseCustomUM(ud_SC.Value)
            SingleComp.TransMode = box_SkTk.SelectedIndex
        End If
        SingleComp.Flag_EvOH = box_EvOH.SelectedIndex
        If SingleComp.Flag_EvOH = 0 Then
            SingleComp.EvOH = frmMS.gbUM(6).ReverseCustomUM(ud_EvOH.Value)
        Else
            SingleComp.EvOH_Perc = CDbl(ud_EvOH.Value)
        End If
        ' Oil-cooler flag and maximum discharge limit always come from the main screen, whatever
        ' control set supplies the rest.
        SingleComp.Flag_OilCooler = My.Forms.frmMainScreen.box_AdditionalOilCooler.SelectedIndex
        SingleComp.OilMaxTemp = My.Forms.frmMainScreen.gbUM(5).ReverseCustomUM(CDbl(My.Forms.frmMainScreen.ud_maxTdis.Value))
        ' Exactly one of FS and VS ends as 1; when unticked, Frequency keeps its incoming value.
        If ck_freq.Checked = True Then
            SingleComp.Frequency = ud_F.Value
            SingleComp.FS = 0
            SingleComp.VS = 1
        Else
            SingleComp.FS = 1
            SingleComp.VS = 0
        End If
        If SingleComp.VS = 1 Then
            gbInv = True
        Else
            gbInv = False
        End If
        ' StepValue is not read here; it holds whatever SingleComp carried on entry, such as the
        ' value AcquisizioneDatiSelezione took from box_Step_n.
        If SingleComp.FS = 1 Then gbStep = SingleComp.StepValue
        ' LimitCkOFF is only ever raised here, never reset to False.
        If My.Forms.frmMainScreen.gbSbloccaCampo = True Then SingleComp.LimitCkOFF = True
        SingleComp.ReferanceT = My.Forms.frmMainScreen.box_ReferenceT.SelectedIndex
        frmMS = Nothing
    End Sub
    ''' <summary>
    ''' Mirrors AcquisizioneDatiAlContorno over the *_poly controls but still reads the shared
    ''' box_SkTk, and leaves ReferanceT unset.
    ''' </summary>
    Private Sub AcquisizioneDatiAlContornoPoly(ByRef SingleComp As Performance)
        Dim frmMS As frmMainScreen = My.Forms.frmMainScreen

        SingleComp.Flag_OH = box_OH_poly.SelectedIndex
        If SingleComp.Flag_OH = 0 Then
            SingleComp.OH = frmMS.gbUM(6).ReverseCustomUM(ud_OH_poly.Value)
        Else
            SingleComp.Tasp = frmMS.gbUM(5).ReverseCustomUM(ud_OH_poly.Value)
        End If
        If box_SkTk.SelectedIndex = 0 Then
            SingleComp.Flag_SC = box_SC_poly.SelectedIndex
            If SingleComp.Flag_SC = 0 Then
                SingleComp.SC = frmMS.gbUM(6).ReverseCustomUM(ud_SC_poly.Value)
            Else
                SingleComp.Tliq = frmMS.gbUM(5).ReverseCustomUM(ud_SC_poly.Value)
            End If
            SingleComp.TransMode = box_SkTk.SelectedIndex
        Else
            SingleComp.TgcOut = frmMS.gbUM(5).ReverseCustomUM(ud_SC_poly.Value)
            SingleComp.TransMode = box_SkTk.SelectedIndex
        End If
        SingleComp.Flag_EvOH = box_EvOH_poly.SelectedIndex
        If SingleComp.Flag_EvOH = 0 Then
            SingleComp.EvOH = frmMS.gbUM(6).ReverseCustomUM(ud_EvOH_poly.Value)
        Else
            SingleComp.EvOH_Perc = CDbl(ud_EvOH_poly.Value)
        End If
        SingleComp.Flag_OilCooler = My.Forms.frmMainScreen.box_AdditionalOilCooler.SelectedIndex
        SingleComp.OilMaxTemp = My.Forms.frmMainScreen.gbUM(5).ReverseCustomUM(CDbl(My.Forms.frmMainScreen.ud_maxTdis.Value))
        If ck_freq_poly.Checked = True Then
            ' CInt rounds to the nearest whole number with ties to even, so 50.5 gives 50 and 51.5
            ' gives 52.
            SingleComp.Frequency = CInt(ud_F_poly.Value)
            SingleComp.FS = 0
            SingleComp.VS = 1
        Else
            SingleComp.FS = 1
            SingleComp.VS = 0
        End If
        If SingleComp.VS = 1 Then
            gbInv = True
        Else
            gbInv = False
        End If
        ' As in the non-poly method, gbStep takes the StepValue the record already held on entry.
        If SingleComp.FS = 1 Then gbStep = SingleComp.StepValue
        If My.Forms.frmMainScreen.gbSbloccaCampo = True Then SingleComp.LimitCkOFF = True
        frmMS = Nothing
    End Sub
End Class
