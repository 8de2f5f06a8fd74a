Imports CALSAZA
Imports System.Drawing.Printing

''' <summary>
''' The sections ticked in frm_printTech, printed by TecData's PrintDocument1 through a
''' preview controller (as PrintPreviewDialog renders it), for a compressor and a condensing unit.
''' </summary>
Public Class PrintTests

    ''' <summary>
    ''' Ticks the given sections in frm_printTech after its Load (which leaves coupling and
    ''' EcoDesign off where TecData has no such tab) and prints into preview pages; a page
    ''' counter ends a run that would not stop by itself at 20 pages.
    ''' </summary>
    Private Function Pagine(ByVal t As TecData, ByVal ParamArray sezioni() As CheckBox) As Bitmap()
        Dim pt As frm_printTech = CALSAZA.My.MyProject.Forms.frm_printTech
        pt.Show()
        pt.Hide()
        For Each ck As CheckBox In {pt.ck_tech, pt.ck_sound, pt.ck_coup, pt.ck_lim, pt.ck_dim, pt.ck_PI, pt.ck_char, pt.ck_perf, pt.ck_EcoD}
            ck.Checked = ck.Enabled AndAlso sezioni.Contains(ck)
        Next
        Dim n As Integer = 0
        Dim limite As PrintPageEventHandler = Sub(s, e)
                                                  n += 1
                                                  If n >= 20 Then e.HasMorePages = False
                                              End Sub
        AddHandler t.PrintDocument1.PrintPage, limite
        Dim pc As New PreviewPrintController
        t.PrintDocument1.PrintController = pc
        Try
            t.PrintDocument1.Print()
        Finally
            RemoveHandler t.PrintDocument1.PrintPage, limite
        End Try
        Return pc.GetPreviewPageInfo.Select(Function(p) New Bitmap(p.Image)).ToArray
    End Function

    ''' <summary>True when black text is drawn inside r of the page (the blue bars are lighter).</summary>
    Private Function Scritto(ByVal pagina As Bitmap, ByVal r As Rectangle) As Boolean
        For y As Integer = r.Top To r.Bottom - 1 Step 2
            For x As Integer = r.Left To r.Right - 1 Step 2
                If pagina.GetPixel(x, y).GetBrightness < 0.3 Then Return True
            Next
        Next
        Return False
    End Function

    ' The model line of the page heading, under the version line.
    Private ReadOnly Intestazione As New Rectangle(70, 150, 200, 20)

    <Fact>
    Public Sub CompressorPrintsOnePagePerChosenGroup()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            With CALSAZA.My.MyProject.Forms.frm_printTech
                ' Technical data, sound and envelope share page 1; then dimensions, P&I and the
                ' characteristics with the EN 12900 coefficients.
                Assert.Equal(4, Pagine(t, .ck_tech, .ck_sound, .ck_lim, .ck_dim, .ck_PI, .ck_char).Length)
                Assert.Equal(2, Pagine(t, .ck_PI, .ck_char).Length)
            End With
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>
    ''' The default Calc Table (12 Te × 9 Tc = 108 rows, as columns) runs over three pages of at
    ''' most 47 rows after the characteristics page; every page carries the model heading, also
    ''' the first performance page, which starts where the (skipped) EcoDesign group would.
    ''' </summary>
    <Fact>
    Public Sub LongPerformanceTableContinuesOnFurtherPages()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            t.cmd_Calc.PerformClick()
            Assert.Equal(108, t.tblPerformanceDetails.RowCount)
            Dim pt As frm_printTech = CALSAZA.My.MyProject.Forms.frm_printTech
            Dim p() As Bitmap = Pagine(t, pt.ck_char, pt.ck_perf)
            Assert.Equal(4, p.Length)
            Assert.All(p, Sub(pagina) Assert.True(Scritto(pagina, Intestazione)))
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>
    ''' A condensing unit prints its envelope with the characteristics below it on one page,
    ''' then the EcoDesign page.
    ''' </summary>
    <Fact>
    Public Sub CondensingUnitPrintsCharacteristicsUnderItsEnvelope()
        Try
            Dim t As TecData = DatiTecnici(Schermata("Condensing units EWA (EC fans)", "EWA 15-4E"))
            Dim pt As frm_printTech = CALSAZA.My.MyProject.Forms.frm_printTech
            Dim p() As Bitmap = Pagine(t, pt.ck_lim, pt.ck_char, pt.ck_EcoD)
            Assert.Equal(2, p.Length)
            ' The coefficient table, between the envelope and the footer.
            Assert.True(Scritto(p(0), New Rectangle(70, 800, 680, 200)))
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>
    ''' A drawing taller than wide gets a page of its own and its legend goes on the next page;
    ''' then the print ends.
    ''' </summary>
    <Fact>
    Public Sub TallDrawingPutsItsLegendOnTheNextPage()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            t.ImgHigh = New Bitmap(100, 200)
            Dim p() As Bitmap = Pagine(t, CALSAZA.My.MyProject.Forms.frm_printTech.ck_dim)
            Assert.Equal(2, p.Length)
            Assert.True(Scritto(p(1), New Rectangle(70, 240, 680, 60)))
            Chiudi()

            ' With ECO chosen, the two-stage drawing on its own page is the ECO one, as on screen.
            t = DatiTecnici("Two-stage reciprocating TS", Sub(f) f.box_Eco_1.SelectedIndex = 1)
            t.ImgHigh = New Bitmap(100, 200)
            Graphics.FromImage(t.ImgHigh).Clear(Color.Black)
            t.ImgHigh2 = New Bitmap(100, 200)
            p = Pagine(t, CALSAZA.My.MyProject.Forms.frm_printTech.ck_dim)
            Assert.True(Scritto(p(0), New Rectangle(p(0).Width \ 2, p(0).Height \ 2, 4, 4)))
        Finally
            Chiudi()
        End Try
    End Sub
    ''' <summary>
    ''' Print as the user goes through it: frm_printTech (P&amp;I and characteristics ticked), the
    ''' print dialog, then the preview, which shows the two pages.
    ''' </summary>
    <Fact>
    Public Sub PrintButtonPreviewsTheChosenSections()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            Dim pagine As Integer = 0
            Dim anteprima As Bitmap = Nothing
            Dim giri As Integer = 0
            AddHandler t.PrintDocument1.PrintPage, Sub(s, e) pagine += 1
            ' Each dialog is confirmed as it opens; the preview is captured and closed.
            Dim timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick, Sub()
                                       giri += 1
                                       Dim pt As frm_printTech = Application.OpenForms.OfType(Of frm_printTech).FirstOrDefault
                                       Dim dialogo As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                       If pt IsNot Nothing AndAlso pt.Visible Then
                                           For Each ck As CheckBox In {pt.ck_tech, pt.ck_sound, pt.ck_coup, pt.ck_lim, pt.ck_dim, pt.ck_perf, pt.ck_EcoD}
                                               ck.Checked = False
                                           Next
                                           pt.cmd_OK.PerformClick()
                                       ElseIf t.PrintPreviewDialog1.Visible Then
                                           anteprima = Dipinto(t.PrintPreviewDialog1.PrintPreviewControl)
                                           t.PrintPreviewDialog1.Close()
                                       ElseIf dialogo IsNot Nothing AndAlso giri < 50 Then
                                           dialogo.AcceptButton.PerformClick()
                                       ElseIf dialogo IsNot Nothing Then
                                           dialogo.Close()
                                       End If
                                   End Sub
            timer.Start()
            t.cmd_print.PerformClick()
            timer.Stop()
            Assert.Equal(2, pagine)
            Assert.NotNull(anteprima)
            ' The pages are white on the preview's grey background.
            Assert.Contains(Enumerable.Range(0, anteprima.Height \ 2), Function(y) anteprima.GetPixel(anteprima.Width \ 2, 2 * y).GetBrightness > 0.95)
        Finally
            Chiudi()
        End Try
    End Sub
End Class
