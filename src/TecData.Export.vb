' Partial form code that copies the technical-data results to the clipboard as tab-separated text,
' opens the print preview, and throws away computed tables when their inputs change. Each export
' handler clears a LibreriaUtility.Appunti buffer, appends lines ending in vbCr, copies the text
' with Clipboard.SetText, and shows the dictionary message Desc2(2115). The text comes from this
' form's grids, labels and input controls, and from state on frmMainScreen: the dictionary,
' Ciclo.PTotalComp, the compressor lists looked up by gbComp, and the selected family. The
' ValueChanged handlers clear the columns of tblPerformanceDetails or tblPoly_Custom, so results
' computed for earlier inputs are dropped. A later export of that grid then writes only its header
' lines. A Ctrl key chord typed in ud_TeStart shows extra buttons or sets the calcpolystep flag.
Partial Public Class TecData
    Inherits System.Windows.Forms.Form

    'poly
    Dim calcpolystep As Boolean

    ''' <summary>
    ''' panelPoly1 and lbl_title1 are hidden together by every poly-input handler below, while the
    ''' lbl_*1 labels give the condition lines of the polynomial export.
    ''' </summary>
    Friend WithEvents panelPoly1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Eco1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Step1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Freq1 As System.Windows.Forms.Label
    Friend WithEvents lbl_SC1 As System.Windows.Forms.Label
    Friend WithEvents lbl_title1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasp1 As System.Windows.Forms.Label
    Friend WithEvents lbl_legend1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Tamb1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the custom polynomial results. Its columns are cleared whenever a poly input changes,
    ''' and cmd_Export_polyCustom reads its headers and every cell.
    ''' </summary>
    Friend WithEvents tblPoly_Custom As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_EvOH1 As System.Windows.Forms.Label
    Friend WithEvents lbl_F_UM As System.Windows.Forms.Label
    ''' <summary>
    ''' Read by cmd_Export_Tec as a two-column name/value list: column 0 is written, then a tab,
    ''' then column 1.
    ''' </summary>
    Friend WithEvents tblTec As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The print dialog, document and preview dialog share one PrintDocument1, wired together in
    ''' cmd_print_Click.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' These three buttons are made visible by Ctrl+K, Ctrl+M and Ctrl+P in ud_TeStart_KeyDown.
    ''' </summary>
    Friend WithEvents cmd_catalog_excel As System.Windows.Forms.Button
    Friend WithEvents cmd_performance_excel As System.Windows.Forms.Button
    Friend WithEvents cmd_calcAllPoly As System.Windows.Forms.Button

#Region "Exports"

    ''' <summary>
    ''' Builds the polynomial report: a ruled header with version and time, the condition labels,
    ''' the formula, the compressor name, the grid (a header row, then one line per row), and a
    ''' ruled footer text from the dictionary.
    ''' </summary>
    Private Sub cmd_Export_polyCustom_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Export_polyCustom.Click
        Dim appunti As New LibreriaUtility.Appunti
        With appunti
            .Clear()
            .AddText("______________________________________________________________________________________________________________" & vbCr)
            .AddText("Welrevio Selection Software 3 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & "          ")
            ' In a .NET custom format the "/" is replaced by the current culture's date separator,
            ' so the slashes can differ by locale.
            .AddText(Date.Now.ToString("dd/MM/yyyy") & " ")
            .AddText(Date.Now.ToString("HH:mm") & vbCr)
            .AddText("______________________________________________________________________________________________________________" & vbCr)
            .AddText(vbCr)
            .AddText(lbl_title1.Text & vbCr)
            .AddText(lbl_legend1.Text & vbCr)
            ' The refrigerant is read from the main screen's cycle and not from a label on this
            ' form.
            .AddText(frmMainScreen.gbDizionario.Desc2(44) & ": " & frmMainScreen.Ciclo.PTotalComp.Refrigerant & vbCr)
            .AddText(lbl_Tamb1.Text & vbCr)
            .AddText(lbl_Tasp1.Text & vbCr)
            .AddText(lbl_SC1.Text & vbCr)
            .AddText(lbl_Freq1.Text & vbCr)
            .AddText(lbl_Step1.Text & vbCr)
            .AddText(lbl_EvOH1.Text & vbCr)
            .AddText(lbl_Eco1.Text & vbCr)
            .AddText(vbCr)
            .AddText(lbl_formula_poly.Text & vbCr)
            .AddText(vbCr)

            .AddText(frmMainScreen.gbDizionario.Item(1) & ":" & vbTab & gbNomeComp & vbCr)
            .AddText(vbCr)

            ' Each header is followed by a tab, so the header line ends with a trailing tab before
            ' vbCr.
            For i As Integer = 0 To tblPoly_Custom.Columns.Count - 1
                .AddText(tblPoly_Custom.Columns(i).HeaderCell.Value & vbTab)
            Next
            .AddText(vbCr)
            'parts
            For i As Integer = 0 To tblPoly_Custom.RowCount - 1
                ' The DataGridView indexer takes (column, row). With 3 columns and 2 rows this
                ' writes two lines of three tab-ended cells each. In VB's & concatenation an empty
                ' (Nothing) cell becomes an empty string.
                For j As Integer = 0 To tblPoly_Custom.ColumnCount - 1
                    .AddText(tblPoly_Custom(j, i).Value & vbTab)
                Next
                .AddText(vbCr)
            Next

            .AddText(vbCr)
            .AddText(vbCr)
            .AddText("______________________________________________________________________________________________________________" & vbCr)
            ' Closing dictionary text, framed by the same rules as the header.
            .AddText(frmMainScreen.gbDizionario.Item(721) & vbCr)
            .AddText("______________________________________________________________________________________________________________" & vbCr)
        End With
        ' Replaces whatever the clipboard held with the whole report built above.
        My.Computer.Clipboard.SetText(appunti.GetText)
        MsgBox(frmMainScreen.gbDizionario.Desc2(2115), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Builds the performance report: identification lines, the operating conditions taken from the
    ''' input controls, then tblPerformanceDetails with both its column headers and its row headers.
    ''' </summary>
    Private Sub cmd_Export_Perf_Click(sender As Object, e As EventArgs) Handles cmd_Export_Perf.Click
        Dim appunti As New LibreriaUtility.Appunti
        Dim c As Compressor
        Dim cboEco As ComboBox
        With frmMainScreen
            If Not .gbIsAirCondUnit Then
                ' The compressor comes from the main list, or, when gbIsAirCondUnit is set, from
                ' the list of gbUnitàCondensantiAria. In both cases the lookup is by gbComp with
                ' the "index" key.
                c = .Compressori(gbComp, "index")
            Else
                c = .gbUnitàCondensantiAria.Compressori(gbComp, "index")
            End If

            ' The economizer combo is found by name in Panel2. For example, gNumeroCompressore = 2
            ' looks up "box_Eco_2".
            cboEco = .Panel2.Controls("box_Eco_" & .gNumeroCompressore)
        End With
        With appunti
            .Clear()
            .AddText("Welrevio Selection Software 3 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & vbTab & Date.Today & vbCr)

            ' The second line names the compressor (gbNomeComp), or the item selected in box_Unit
            ' when gbIsAirCondUnit is set.
            If Not frmMainScreen.gbIsAirCondUnit Then
                .AddText(frmMainScreen.gbDizionario.Item(1) & ":" & vbTab & gbNomeComp & vbCr)
            Else
                .AddText(frmMainScreen.gbDizionario.Item(2) & ":" & vbTab & frmMainScreen.box_Unit.SelectedItem & vbCr)
            End If
            .AddText(frmMainScreen.gbDizionario.Desc2(44) & ":" & vbTab & frmMainScreen.Ciclo.PTotalComp.Refrigerant & vbCr)
            .AddText(frmMainScreen.gbDizionario.Desc2(117) & ":" & vbTab & power_supply & vbCr)
            .AddText(vbCr)
            .AddText(frmMainScreen.gbDizionario.Desc2(111) & vbCr & vbCr)
            .AddText(frmMainScreen.gbDizionario.Desc2(42) & ":" & vbCr)
            ' strInverter is a suffix for the conditions line. With gbInv it is the inverter text.
            ' Otherwise it is the step value plus Desc2(2117). When isRSH is set and gbStep is not
            ' 100, Desc2(2200) is added as well. For example, gbStep = 50 gives ", 50 " followed
            ' by Desc2(2117).
            Dim strInverter As String
            If gbInv Then
                strInverter = ", " & frmMainScreen.gbDizionario.Desc2(2082)
            Else
                If frmMainScreen.isRSH And gbStep <> 100 Then
                    strInverter = ", " & gbStep & " " & frmMainScreen.gbDizionario.Desc2(2117) & " " & frmMainScreen.gbDizionario.Desc2(2200)
                Else
                    strInverter = ", " & gbStep & " " & frmMainScreen.gbDizionario.Desc2(2117)
                End If
            End If
            ' SelectedIndex 0 writes the plain conditions line. Any other index appends ", with
            ' ECO".
            If cboEco.SelectedIndex = 0 Then
                .AddText(frmMainScreen.gbDizionario.Desc2(84) & ":" & vbTab & box_SkTk.SelectedItem & strInverter & vbCr)
            Else
                .AddText(frmMainScreen.gbDizionario.Desc2(84) & ":" & vbTab & box_SkTk.SelectedItem & strInverter & ", with ECO" & vbCr)
            End If
            ' With the economizer (index not 0), the subcooling line shows the Desc2(66) text in
            ' place of a value. Without it, the label is Desc2(102) or Desc2(103) by box_SC's
            ' index, or Desc2(2091) when box_SC is hidden.
            If cboEco.SelectedIndex = 0 Then
                If box_SC.Visible Then
                    If box_SC.SelectedIndex = 0 Then
                        .AddText(frmMainScreen.gbDizionario.Desc2(102) & ":" & vbTab & ud_SC.Value & vbTab & lbl_SC_UM.Text & vbCr)
                    Else
                        .AddText(frmMainScreen.gbDizionario.Desc2(103) & ":" & vbTab & ud_SC.Value & vbTab & lbl_SC_UM.Text & vbCr)
                    End If
                Else
                    .AddText(frmMainScreen.gbDizionario.Desc2(2091) & ":" & vbTab & ud_SC.Value & vbTab & lbl_SC_UM.Text & vbCr)
                End If
            Else
                .AddText(frmMainScreen.gbDizionario.Desc2(102) & ":" & vbTab & frmMainScreen.gbDizionario.Desc2(66) & vbCr)
            End If

            ' The label is chosen by the selector's index. The value and unit always come from
            ' ud_OH and lbl_OH_UM.
            If box_OH.SelectedIndex = 0 Then
                .AddText(frmMainScreen.gbDizionario.Desc2(95) & ":" & vbTab & ud_OH.Value & vbTab & lbl_OH_UM.Text & vbCr)
            Else
                .AddText(frmMainScreen.gbDizionario.Desc2(96) & ":" & vbTab & ud_OH.Value & vbTab & lbl_OH_UM.Text & vbCr)
            End If

            ' Same pattern for EvOH: Desc2(93) for index 0, Desc2(105) otherwise.
            If box_EvOH.SelectedIndex = 0 Then
                .AddText(frmMainScreen.gbDizionario.Desc2(93) & ":" & vbTab & ud_EvOH.Value & vbTab & lbl_EvOH_UM.Text & vbCr)
            Else
                .AddText(frmMainScreen.gbDizionario.Desc2(105) & ":" & vbTab & ud_EvOH.Value & vbTab & lbl_EvOH_UM.Text & vbCr)
            End If

            ' Runs with the current power_supply before the frequency branch below reads
            ' c.MotorFactor().
            c.MotorCk(power_supply)

            ' Four cases. With a motor and no custom frequency, it writes 50 × MotorFactor (for
            ' example, a factor of 1.2 gives 60). With no motor and no custom frequency, it writes
            ' NomSpeed or Speed60Hz by box_speedDisp's index. With a motor and a custom frequency,
            ' it writes ud_F under Desc2(138), or under Desc2(81) for the family whose Key is 157.
            ' Otherwise it writes ud_F under Desc2(81).
            If frmMainScreen.Ciclo.PTotalComp.WithMotor = True And Not ck_freq.Checked Then
                .AddText(frmMainScreen.gbDizionario.Desc2(138) & ":" & vbTab & 50 * c.MotorFactor() & vbTab & lbl_F_UM.Text & vbCr)
            ElseIf frmMainScreen.Ciclo.PTotalComp.WithMotor = False And Not ck_freq.Checked Then
                If frmMainScreen.box_speedDisp.SelectedIndex = 0 Then
                    .AddText(frmMainScreen.gbDizionario.Desc2(81) & ":" & vbTab & c.NomSpeed & vbTab & lbl_F_UM.Text & vbCr)
                Else
                    .AddText(frmMainScreen.gbDizionario.Desc2(81) & ":" & vbTab & c.Speed60Hz & vbTab & lbl_F_UM.Text & vbCr)
                End If
            ElseIf frmMainScreen.Ciclo.PTotalComp.WithMotor And ck_freq.Checked Then
                If frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").Key <> 157 Then
                    .AddText(frmMainScreen.gbDizionario.Desc2(138) & ":" & vbTab & ud_F.Value & vbTab & lbl_F_UM.Text & vbCr)
                Else
                    .AddText(frmMainScreen.gbDizionario.Desc2(81) & ":" & vbTab & ud_F.Value & vbTab & lbl_F_UM.Text & vbCr)
                End If
            Else
                .AddText(frmMainScreen.gbDizionario.Desc2(81) & ":" & vbTab & ud_F.Value & vbTab & lbl_F_UM.Text & vbCr)
            End If

            .AddText(vbCr)
            ' The leading tab leaves an empty cell above the row-header column, so the column
            ' headers line up over the data.
            .AddText(vbTab)
            For i As Integer = 0 To tblPerformanceDetails.ColumnCount - 1
                .AddText(tblPerformanceDetails.Columns(i).HeaderCell.Value & vbTab)
            Next
            .AddText(vbCr)
            For i As Integer = 0 To tblPerformanceDetails.RowCount - 1
                ' Each line starts with the row's header cell, then that row's cells, each ending
                ' in a tab.
                .AddText(tblPerformanceDetails.Rows(i).HeaderCell.Value & vbTab)
                For j As Integer = 0 To tblPerformanceDetails.ColumnCount - 1
                    .AddText(tblPerformanceDetails(j, i).Value & vbTab)
                Next
                .AddText(vbCr)
            Next
        End With
        My.Computer.Clipboard.SetText(appunti.GetText)
        MsgBox(frmMainScreen.gbDizionario.Desc2(2115), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The coupling export names the compressor through ListaCompressori()(gbComp, "index").CName,
    ''' not gbNomeComp. It then writes columns 0 and 1 of each tblMotoreGiuntoCoprigiunto row.
    ''' </summary>
    Private Sub cmd_Export_Coupling_Click(sender As Object, e As EventArgs) Handles cmd_Export_Coupling.Click
        Dim appunti As New LibreriaUtility.Appunti
        With appunti
            .Clear()
            .AddText("Welrevio Selection Software 3 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & " - " & Date.Today & vbCr)
            .AddText(frmMainScreen.gbDizionario.Item(1083) & ":" & vbCr)
            .AddText(frmMainScreen.gbDizionario.Item(1) & ":" & vbTab & frmMainScreen.ListaCompressori()(gbComp, "index").CName & vbCr)
            For i As Integer = 0 To tblMotoreGiuntoCoprigiunto.RowCount - 1
                .AddText(tblMotoreGiuntoCoprigiunto(0, i).Value & vbTab & tblMotoreGiuntoCoprigiunto(1, i).Value & vbCr)
            Next
        End With
        My.Computer.Clipboard.SetText(appunti.GetText)
        MsgBox(frmMainScreen.gbDizionario.Desc2(2115), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The sound export writes a title, the compressor or unit line as in the performance export,
    ''' then columns 0 and 1 of each tblSound row.
    ''' </summary>
    Private Sub cmd_Export_Sound_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Export_Sound.Click
        Dim appunti As New LibreriaUtility.Appunti
        Dim c As Compressor
        With frmMainScreen
            If Not .gbIsAirCondUnit Then
                c = .Compressori(gbComp, "index")
            Else
                c = .gbUnitàCondensantiAria.Compressori(gbComp, "index")
            End If
        End With
        With appunti
            .Clear()
            ' Date.Today has a midnight time, so VB's string conversion prints only the date in
            ' the culture's short format.
            .AddText("Welrevio Selection Software 3 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & " - " & Date.Today & vbCr)
            .AddText(frmMainScreen.gbDizionario.Desc2(2131) & ":" & vbCr)
            If Not frmMainScreen.gbIsAirCondUnit Then
                .AddText(frmMainScreen.gbDizionario.Item(1) & ":" & vbTab & gbNomeComp & vbCr)
            Else
                .AddText(frmMainScreen.gbDizionario.Item(2) & ":" & vbTab & frmMainScreen.box_Unit.SelectedItem & vbCr)
            End If
            For i As Integer = 0 To tblSound.RowCount - 1
                .AddText(tblSound(0, i).Value & vbTab & tblSound(1, i).Value & vbCr)
            Next
        End With
        My.Computer.Clipboard.SetText(appunti.GetText)
        MsgBox(frmMainScreen.gbDizionario.Desc2(2115), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The technical-data export has no compressor line. It is just the title and the name/value
    ''' pairs of tblTec.
    ''' </summary>
    Private Sub cmd_Export_Tec_Click(sender As Object, e As EventArgs) Handles cmd_Export_Tec.Click
        Dim appunti As New LibreriaUtility.Appunti
        With appunti
            .Clear()
            .AddText("Welrevio Selection Software 3 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & " - " & Date.Today & vbCr)
            .AddText(frmMainScreen.gbDizionario.Desc2(110) & ":" & vbCr)
            For i As Integer = 0 To tblTec.RowCount - 1
                .AddText(tblTec(0, i).Value & vbTab & tblTec(1, i).Value & vbCr)
            Next
        End With
        My.Computer.Clipboard.SetText(appunti.GetText)
        MsgBox(frmMainScreen.gbDizionario.Desc2(2115), MsgBoxStyle.Information)
    End Sub

#End Region

    ''' <summary>
    ''' The print flow runs in this order: frm_printTech's option dialog, then the printer dialog,
    ''' then the preview. Cancelling either dialog skips the rest. frm_printTech is disposed in
    ''' every case.
    ''' </summary>
    Private Sub cmd_print_Click(sender As Object, e As EventArgs) Handles cmd_print.Click
        On Error Resume Next

        'mostro il dialogo per le scelte
        If frm_printTech.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Binding the document before ShowDialog makes the chosen printer settings land on
            ' PrintDocument1's PrinterSettings.
            Me.PrintDialog1.Document = Me.PrintDocument1
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Mono's PrintDialog leaves its status-dialog controller on the document, and the
                ' preview then shows no pages.
                Me.PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
                ' The preview renders the same PrintDocument1, so printing from the preview uses
                ' the settings chosen above.
                Me.PrintPreviewDialog1.Document = Me.PrintDocument1
                Me.PrintPreviewDialog1.ShowDialog()
            End If
        End If
        frm_printTech.Dispose()
    End Sub

#Region "Eventi"


    ''' <summary>
    ''' Ctrl+K shows the catalog Excel button, Ctrl+M the performance Excel button, and Ctrl+P the
    ''' calc-all-poly button. Ctrl+S sets calcpolystep, and nothing in this file sets it back to
    ''' False.
    ''' </summary>
    Private Sub ud_TeStart_KeyDown(sender As Object, e As KeyEventArgs) Handles ud_TeStart.KeyDown
        If e.KeyCode = Keys.K And e.Control Then
            cmd_catalog_excel.Visible = True
        ElseIf e.KeyCode = Keys.M And e.Control Then
            cmd_performance_excel.Visible = True
        ElseIf e.KeyCode = Keys.P And e.Control Then
            cmd_calcAllPoly.Visible = True
        ElseIf e.KeyCode = Keys.S And e.Control Then
            calcpolystep = True
        End If
    End Sub

    Private Sub ud_TeStart_ValueChanged(sender As Object, e As EventArgs) Handles ud_TeStart.ValueChanged
        ' Clearing all columns of a DataGridView also removes its rows, so ColumnCount and
        ' RowCount become 0. The grid must be recomputed before it holds results again.
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_TeEnd_ValueChanged(sender As Object, e As EventArgs) Handles ud_TeEnd.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_TeInc_ValueChanged(sender As Object, e As EventArgs) Handles ud_TeInc.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' The condensing-range inputs invalidate the table the same way as the evaporating-range
    ''' inputs above.
    ''' </summary>
    Private Sub ud_TcStart_ValueChanged(sender As Object, e As EventArgs) Handles ud_TcStart.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_TcEnd_ValueChanged(sender As Object, e As EventArgs) Handles ud_TcEnd.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_TcInc_ValueChanged(sender As Object, e As EventArgs) Handles ud_TcInc.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_SC_ValueChanged(sender As Object, e As EventArgs) Handles ud_SC.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' The poly inputs clear tblPoly_Custom and hide its panel and title. The labels keep their
    ''' Text, which cmd_Export_polyCustom still reads.
    ''' </summary>
    Private Sub ud_SC_poly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ud_SC_poly.ValueChanged
        tblPoly_Custom.Columns.Clear()
        panelPoly1.Visible = False
        lbl_title1.Visible = False
    End Sub

    Private Sub ud_OH_ValueChanged(sender As Object, e As EventArgs) Handles ud_OH.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_OH_poly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ud_OH_poly.ValueChanged
        tblPoly_Custom.Columns.Clear()
        panelPoly1.Visible = False
        lbl_title1.Visible = False
    End Sub

    Private Sub ud_EvOH_ValueChanged(sender As Object, e As EventArgs) Handles ud_EvOH.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_EvOH_poly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ud_EvOH_poly.ValueChanged
        tblPoly_Custom.Columns.Clear()
        panelPoly1.Visible = False
        lbl_title1.Visible = False
    End Sub

    Private Sub ud_F_ValueChanged(sender As Object, e As EventArgs) Handles ud_F.ValueChanged
        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub ud_F_poly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ud_F_poly.ValueChanged
        tblPoly_Custom.Columns.Clear()
        panelPoly1.Visible = False
        lbl_title1.Visible = False
    End Sub

    ''' <summary>
    ''' ud_F can be edited only while ck_freq is checked. This matches the export, which writes
    ''' ud_F.Value only in the branches where ck_freq.Checked is true.
    ''' </summary>
    Private Sub ck_freq_CheckedChanged(sender As Object, e As EventArgs) Handles ck_freq.CheckedChanged
        If ck_freq.Checked Then
            ud_F.Enabled = True
        Else
            ud_F.Enabled = False
        End If
        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Same coupling for the poly inputs. It also hides the poly panel and title because the
    ''' frequency mode changed.
    ''' </summary>
    Private Sub ck_freq_poly_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ck_freq_poly.CheckedChanged
        If ck_freq_poly.Checked Then
            ud_F_poly.Enabled = True
        Else
            ud_F_poly.Enabled = False
        End If
        tblPoly_Custom.Columns.Clear()
        panelPoly1.Visible = False
        lbl_title1.Visible = False
    End Sub

    ''' <summary>
    ''' A change of box_SkTk discards the performance table in the same way as the numeric inputs.
    ''' </summary>
    Private Sub box_SkTk_SelectedIndexChanged(sender As Object, e As EventArgs)
        tblPerformanceDetails.Columns.Clear()
    End Sub

#End Region

End Class
