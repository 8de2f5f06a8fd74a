' Fills the motor fields of a compressor Performance record from the selections on frmMainScreen,
' then derives a model suffix from them and appends it to the compressor name.
' AcquisizioneDatiMotore joins the selected supply with a connection, taken either from the
' per-compressor connection combo or from the compressor's stored MotorConnessione, and copies the
' result into MotorDescription, MotorAlimentazione and MotorConnessione. ULconnection matches
' MotorDescription, together with ModelDef, the name and the gbUM(16) frequency setting, against
' fixed tables to choose a suffix. It then publishes the suffix and the final name in
' gbMotorConnectionID and gbNomeComp.
Partial Public Class TecData
    Inherits Form

    Friend WithEvents Panel2 As Panel
    Friend WithEvents box_DrawingsOption As ComboBox
    Friend WithEvents lbl_opzioneDisegno As Label
    Friend WithEvents panel_modifica_poly As Panel
    Friend WithEvents lbl_F_UM_poly As Label
    Friend WithEvents lbl_EvOH_UM_poly As Label
    Friend WithEvents lbl_OH_UM_poly As Label
    Friend WithEvents lbl_SC_UM_poly As Label
    Friend WithEvents ud_F_poly As NumericUpDown
    Friend WithEvents ck_freq_poly As CheckBox
    Friend WithEvents lbl_gasCoolOT_poly As Label
    Friend WithEvents box_EvOH_poly As ComboBox
    Friend WithEvents ud_EvOH_poly As NumericUpDown
    Friend WithEvents ud_OH_poly As NumericUpDown
    Friend WithEvents box_OH_poly As ComboBox
    Friend WithEvents ud_SC_poly As NumericUpDown
    Friend WithEvents box_SC_poly As ComboBox
    Friend WithEvents cmd_calc_poly_poly As Button
    Friend WithEvents lbl_formula_poly As Label
    Friend WithEvents lbl_legendSD As Label
    Friend WithEvents lbl_title_condizioni_poly As Label
    Friend WithEvents Tab_PIdiagram As TabPage
    Friend WithEvents pBox_PI As PictureBox
    Friend WithEvents tabLegendPI As DataGridView

    ''' <summary>
    ''' Holds the CName left by the latest ULconnection call, suffix included; it is set even when
    ''' no suffix applies.
    ''' </summary>
    Public gbNomeComp As String

    ''' <summary>
    ''' Suffix chosen by the latest ULconnection call; it is an empty string when the compressor was
    ''' skipped or no case matched.
    ''' </summary>
    Public gbMotorConnectionID As String

    ''' <summary>
    ''' Supply text built by AcquisizioneDatiMotore as the selected supply, a slash, then the
    ''' connection; it is written on every call, even when the record itself is left untouched.
    ''' </summary>
    Private power_supply As String

    ''' <summary>
    ''' n picks the combo named "box_Conn_" &amp; n on frmMainScreen.Panel2; it must exist, since
    ''' DirectCast of Nothing yields Nothing and reading .Items then throws.
    ''' </summary>
    Private Sub AcquisizioneDatiMotore(n As Integer, ByRef SingleComp As Performance)
        Dim tmp_box_motorConnection As ComboBox
        With frmMainScreen
            tmp_box_motorConnection = DirectCast(.Panel2.Controls("box_Conn_" & n), ComboBox) 'verifica se ci sono due tensioni di alimentazione
            ' With more than one item the selected connection is used; with one item or none, the
            ' compressor's stored MotorConnessione is used instead.
            If tmp_box_motorConnection.Items.Count > 1 Then
                power_supply = .box_pSupDisp.SelectedItem & "/" & tmp_box_motorConnection.SelectedItem
                ' The record changes only when box_powerSup has items, although the text itself is
                ' read from box_pSupDisp; otherwise only power_supply changes.
                If .box_powerSup.Items.Count > 0 Then
                    SingleComp.MotorDescription = power_supply
                    SingleComp.MotorAlimentazione = .box_pSupDisp.SelectedItem.ToString
                    SingleComp.MotorConnessione = tmp_box_motorConnection.SelectedItem.ToString
                End If
            Else
                ' When gbIsAirCondUnit is set, the connection comes from
                ' gbUnitàCondensantiAria.Compressori rather than Compressori, looked up the same
                ' way by SingleComp.Compressor with key "index".
                If Not .gbIsAirCondUnit Then
                    power_supply = .box_pSupDisp.SelectedItem & "/" & .Compressori(SingleComp.Compressor, "index").MotorConnessione
                Else
                    power_supply = .box_pSupDisp.SelectedItem & "/" & .gbUnitàCondensantiAria.Compressori(SingleComp.Compressor, "index").MotorConnessione
                End If

                If .box_powerSup.Items.Count > 0 Then
                    SingleComp.MotorDescription = power_supply
                    SingleComp.MotorAlimentazione = .box_pSupDisp.SelectedItem.ToString
                    If Not .gbIsAirCondUnit Then
                        SingleComp.MotorConnessione = .Compressori(SingleComp.Compressor, "index").MotorConnessione
                    Else
                        SingleComp.MotorConnessione = .gbUnitàCondensantiAria.Compressori(SingleComp.Compressor, "index").MotorConnessione
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Codifica la connessione motore nella definizione dei modelli dei compressori, per UL
    ''' </summary>
    ''' <param name="SingleComp">Questa è la singola combinazione di compressori a cui applicare il codice UL</param>
    Private Sub ULconnection(ByRef SingleComp As Performance)
        ' Cleared first so that a skipped or unmatched compressor ends with an empty suffix.
        SingleComp.UL_ID = "" 'reset dell'identificativo per UL
        ' ErrorCode "10" or ModelDef 166 skips all suffix logic; the two public fields below are
        ' still set.
        If SingleComp.ErrorCode <> "10" And frmMainScreen.Compressori.ModelDef <> 166 Then 'se il compressore è nei limiti di impiego
            ' And binds tighter than Or, so ModelDef 210 or 215 takes this branch even for the two
            ' excluded names. Or and And evaluate every operand here.
            ' ModelDef 120 takes this branch only for a UL motor; its other motors get theirs below.
            If frmMainScreen.Compressori.ModelDef > 99 And frmMainScreen.Compressori.ModelDef < 151 _
                                    And (frmMainScreen.Compressori.ModelDef <> 120 OrElse SingleComp.MotorDescription Like "* UL") _
                                    And SingleComp.CName <> "2V15-56.32Y" And SingleComp.CName <> "2V20-62.35Y" Or _
                                    frmMainScreen.Compressori.ModelDef = 210 Or frmMainScreen.Compressori.ModelDef = 215 Then 'vecchia serie di compressori
                ' These suffixes carry a leading dash and match only descriptions ending in " UL";
                ' CName(0) throws if CName is empty.
                Select Case SingleComp.MotorDescription
                    Case "575/3/60/DOL UL"
                        ' Example: "460/3/60/DOL UL" gives "-4SU" for a name starting with "B" and
                        ' "-4PU" for one starting with "C".
                        Select Case SingleComp.CName(0)
                            Case "A"c, "B"c, "D"c, "F"c, "Q"c
                                SingleComp.UL_ID = "-5SU"
                            Case Else
                                SingleComp.UL_ID = "-5PU"
                        End Select
                    Case "575/3/60/PWS UL"
                        SingleComp.UL_ID = "-5PU"
                    Case "460/3/60/PWS UL"
                        SingleComp.UL_ID = "-4PU"
                    Case "208-230/3/60/DOL UL"
                        Select Case SingleComp.CName(0)
                            Case "A"c, "B"c, "D"c, "F"c, "Q"c
                                SingleComp.UL_ID = "-2DU"
                            Case Else
                                SingleComp.UL_ID = "-2NU"
                        End Select
                    Case "208-230/3/60/PWS UL"
                        SingleComp.UL_ID = "-2NU"
                    Case "460/3/60/DOL UL"
                        Select Case SingleComp.CName(0)
                            Case "A"c, "B"c, "D"c, "F"c, "Q"c
                                SingleComp.UL_ID = "-4SU"
                            Case Else
                                SingleComp.UL_ID = "-4PU"
                        End Select
                End Select
            ElseIf ((frmMainScreen.Compressori.ModelDef > 158 AndAlso frmMainScreen.Compressori.ModelDef < 201) _
                    AndAlso SingleComp.CName <> "CXW51-100-428Y" AndAlso SingleComp.CName <> "CXW91-140-620Y" _
                    AndAlso SingleComp.CName <> "CXWI51-100-428Y" AndAlso SingleComp.CName <> "CXWI91-140-620Y" _
                    AndAlso SingleComp.CName <> "CXWP51-100-428Y" AndAlso SingleComp.CName <> "CXWP91-140-620Y") _
                    And frmMainScreen.gbUM(16).Unità = "60 Hz" AndAlso Not SingleComp.CName.Contains("AX") Then 'nuova serie di compressori

                ' Example: "460/3/60/SDS" gives "SF", so CName gains "SF" directly.
                Select Case SingleComp.MotorDescription
                    Case "575/3/60/SDS"
                        SingleComp.UL_ID = "SG"
                    Case "575/3/60/PWS"
                        SingleComp.UL_ID = "PG"
                    Case "460/3/60/SDS"
                        SingleComp.UL_ID = "SF"
                    Case "460/3/60/PWS"
                        SingleComp.UL_ID = "PF"
                End Select
            ElseIf frmMainScreen.Compressori.ModelDef = 120 And SingleComp.CName <> "2V15-56.32Y" And SingleComp.CName <> "2V20-62.35Y" And frmMainScreen.gbUM(16).Unità = "60 Hz" Then 'serie T5t
                Select Case SingleComp.MotorDescription
                    Case "208-230/3/60/DOL-DELTA"
                        SingleComp.UL_ID = "-2NU"
                    Case "460/3/60/PWS"
                        SingleComp.UL_ID = "-4PU"
                    ' Both 575 descriptions share "-5PU".
                    Case "575/3/60/PWS", "575/3/60/DOL"
                        SingleComp.UL_ID = "-5PU"
                End Select
            End If
            ' An unmatched description appends "", leaving CName unchanged; because the suffix is
            ' appended to the current CName, a second call on the same record appends it again.
            SingleComp.CName &= SingleComp.UL_ID
        End If

        ' Runs on every call, so a skipped compressor publishes an empty suffix and its unchanged
        ' name.
        gbMotorConnectionID = SingleComp.UL_ID
        gbNomeComp = SingleComp.CName
    End Sub


End Class
