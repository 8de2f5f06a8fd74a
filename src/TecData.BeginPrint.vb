Partial Public Class TecData
    Inherits System.Windows.Forms.Form

    Private gbIndexPage As Integer
    Private gbTotPage As Integer
    Private gbIndexGroup As Integer
    Private gbP1_r As Integer
    Private gbP1_c As Integer
    Private gbP2_r As Integer
    Private gbP2_c As Integer
    Private gbP3_r As Integer
    Private gbP3_c As Integer
    Private gbP4_r As Integer
    Private gbP4_c As Integer
    Private gbMax_r As Integer
    Private gbMax_c As Integer
    Private gbRigheParametro As Integer
    Private gbStampaPerformance As Boolean

    Friend WithEvents ud_TcInc As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_TcEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_TcStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents opt_1 As System.Windows.Forms.RadioButton

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' The performance table is printed only with at least 2 rows and 3 columns; smaller tables
        ' drop the performance page from the count.
        If tblPerformanceDetails.Rows.Count < 2 Or tblPerformanceDetails.Columns.Count < 3 Then
            gbStampaPerformance = False
        Else
            gbStampaPerformance = True
        End If
        ' For non air-conditioning units, coupling and limits share the technical page;
        ' air-conditioning units put limits with the characteristic page and may add an EcoD page.
        If frmMainScreen.gbIsAirCondUnit = False Then
            gbTotPage = 0
            With frm_printTech
                'page1: technical
                If .ck_tech.Checked = True Or .ck_sound.Checked = True Or .ck_coup.Checked = True Or .ck_lim.Checked = True Then gbTotPage += 1
                'page2 dimens
                If .ck_dim.Checked = True Then gbTotPage += 1
                'page3 performance index
                If .ck_PI.Checked = True Then gbTotPage += 1
                'page5 Performance
                If .ck_char.Checked = True Then gbTotPage += 1
                ' A checked performance box adds no page when the table is too small to print.
                If .ck_perf.Checked = True And gbStampaPerformance = True Then gbTotPage += 1
            End With
        Else
            gbTotPage = 0
            With frm_printTech
                'page1: technical
                If .ck_tech.Checked = True Or .ck_sound.Checked = True Then gbTotPage += 1
                'page2 dimens
                If .ck_dim.Checked = True Then gbTotPage += 1
                'page3 performance index
                If .ck_PI.Checked = True Then gbTotPage += 1
                'page5 Performance
                If .ck_char.Checked = True Or .ck_lim.Checked = True Then gbTotPage += 1
                If .ck_perf.Checked = True And gbStampaPerformance = True Then gbTotPage += 1
                If .ck_EcoD.Checked Then gbTotPage += 1
            End With
        End If
        'find the largest area of placement for all measurement outpu types 

        'IF TABULAR
        If opt_1.Checked = True Then
            ' Tabular layout shows up to 46 rows and 8 data columns, starting at column 2.
            gbMax_r = 46
            gbMax_c = 8
            gbP1_r = 0
            gbP1_c = 2
            gbP2_r = Math.Min(gbMax_r, tblPerformanceDetails.Rows.Count - 1)
            gbP2_c = Math.Min(gbMax_c + 2 - 1, tblPerformanceDetails.Columns.Count - 1)
        Else 'IF MATRIX OR SCATTER 
            gbMax_r = 40
            'set first data point to 1 (not zero) AS THIS HOLDS COLUMN VALUES
            Dim ir As Integer = 1
            'set first data column (columns 0 and 1 hold the labels)
            Dim ic As Integer = 2
            'loop counter for tc values
            Dim im As Integer = 0
            'dummy cell value to be passed as string 
            Dim strCellValue As String = "-"
            'max column width if there is tc data
            gbMax_c = 11
            'loop through cells until last row
            While ir < tblPerformanceDetails.RowCount - 1
                'inner loop thru cells until last cellin row
                strCellValue = "-"
                While strCellValue = "-" And ir < (im + 1) * (Math.Ceiling((ud_TcEnd.Value - ud_TcStart.Value) / ud_TcInc.Value) + 2)
                    While strCellValue = "-" And ic < tblPerformanceDetails.ColumnCount - 1
                        strCellValue = tblPerformanceDetails.Item(ic, ir).Value.ToString
                        ic = ic + 1
                    End While
                    ir = ir + 1
                    'gotta reset the column counter 
                    ic = 2
                End While
                Dim blockMaxCols As Integer
                ' Longer cell text leaves room for fewer columns: 8 to 10 characters allow 8, over
                ' 10 allow 6, otherwise 11.
                If strCellValue.Length > 7 And strCellValue.Length < 11 Then
                    blockMaxCols = 8
                ElseIf strCellValue.Length > 10 Then
                    blockMaxCols = 6
                Else
                    blockMaxCols = 11
                End If
                ' Keeps the narrowest width found over all blocks.
                gbMax_c = Math.Min(blockMaxCols, gbMax_c)
                im = im + 1
                ' Each block spans the steps plus 2 rows; start 30, end 50, step 5 gives 4 steps,
                ' so block 1 starts at row 7.
                ir = 1 + (im) * (Math.Ceiling((ud_TcEnd.Value - ud_TcStart.Value) / ud_TcInc.Value) + 2)
            End While

            Dim ii As Integer = 0
            'find largene matrix by finding rows with parameter and columns
            If tblPerformanceDetails.Columns.Count > 2 Then
                For ii = 1 To tblPerformanceDetails.Rows.Count - 1
                    ' The first empty cell in column 2 ends the rows of one parameter group.
                    If tblPerformanceDetails.Item(2, ii).Value = Nothing Then
                        Exit For
                    End If
                Next
                gbRigheParametro = ii
                gbP3_r = 1
                gbP3_c = 2
                ' Rounds down to whole groups: 7 rows per group and 40 rows per page gives 35.
                gbP4_r = Math.Min(tblPerformanceDetails.Rows.Count - 1, (gbRigheParametro * (Math.Floor((gbMax_r) / (gbRigheParametro)))))
                gbP4_c = tblPerformanceDetails.Columns.Count - 1

                gbP1_r = gbP3_r
                gbP1_c = gbP3_c
                gbP2_r = Math.Min(gbMax_r, gbP4_r)
                gbP2_c = Math.Min(gbMax_c + 3 - 1, gbP4_c)
            End If
        End If
        If gbTotPage = 0 Then
            MsgBox(frmMainScreen.gbDizionario.Desc2(3003), MsgBoxStyle.Information)
        End If
        ' Each print run starts again from the first page and group.
        gbIndexPage = 0
        gbIndexGroup = 1
    End Sub

End Class
