Imports CALSAZA

''' <summary>
''' Technical data opened from the main screen as a user opens it: the tabs that show data,
''' for compressors and condensing units.
''' </summary>
Public Class TecDataTests

    ''' <summary>Runs azione while a timer closes every message box it shows; gives how many.</summary>
    Private Function ChiudendoMsgBox(ByVal azione As Action) As Integer
        ' Counts the boxes closed over all ticks. The lambda below captures this variable, so the
        ' count survives each tick.
        Dim n As Integer = 0
        ' A Tick handler runs through the message loop, so it also fires while a modal message box
        ' raised by azione pumps messages. Using stops and disposes the timer once azione returns.
        Using tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    ' Message boxes are found by type name. The matches are copied
                                    ' with ToList before any is closed, because closing a form
                                    ' removes it from OpenForms.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name.Contains("MessageBox")).ToList
                                        box.Close()
                                        n += 1
                                    Next
                                End Sub
            tm.Start()
            azione()
        End Using
        ' Callers assert an exact count, so a box that is missing or an extra box fails the test.
        Return n
    End Function

    ''' <summary>What an export puts on the clipboard (its confirmation closed).</summary>
    Private Function Esporta(ByVal b As Button) As String
        ' The button's tab is brought up first, or PerformClick would do nothing.
        Scheda(b)
        ' Clearing first keeps an earlier export's text from passing for this one.
        Clipboard.Clear()
        ' Exactly one message box, the export's confirmation, must appear and be closed.
        Assert.Equal(1, ChiudendoMsgBox(AddressOf b.PerformClick))
        Return Clipboard.GetText
    End Function

    ''' <summary>Brings up the tab holding c: a button on a hidden tab ignores PerformClick.</summary>
    Private Sub Scheda(ByVal c As Control)
        Dim p As Control = c
        ' c must sit inside a TabPage. The loop climbs the parents until it reaches the nearest
        ' one.
        While Not TypeOf p Is TabPage
            p = p.Parent
        End While
        ' Only the innermost TabControl is switched. DoEvents lets the tab change be processed
        ' before the caller clicks.
        DirectCast(p.Parent, TabControl).SelectedTab = DirectCast(p, TabPage)
        Application.DoEvents()
    End Sub

    Private Function Pixel(ByVal b As Bitmap, ByVal colore As Color, ByVal r As Rectangle) As Integer
        Dim n As Integer = 0
        ' The rectangle is clipped to the bitmap: on a 200-wide image a rectangle with Right 250
        ' counts x only up to 199. Colours are matched by their exact ARGB value.
        For x As Integer = Math.Max(0, r.Left) To Math.Min(b.Width, r.Right) - 1
            For y As Integer = Math.Max(0, r.Top) To Math.Min(b.Height, r.Bottom) - 1
                If b.GetPixel(x, y).ToArgb = colore.ToArgb Then n += 1
            Next
        Next
        Return n
    End Function

    Private Function Righe(ByVal g As DataGridView) As String()
        Dim l As New List(Of String)
        For Each r As DataGridViewRow In g.Rows
            ' Only visible rows are kept, each as "first cell|second cell", so indices into the
            ' result skip hidden rows.
            If r.Visible Then l.Add(CStr(r.Cells(0).Value) & "|" & CStr(r.Cells(1).Value))
        Next
        Return l.ToArray
    End Function

    <Fact>
    Public Sub OpensWithTitleTabsConditionsAndTheEnvelopeRanges()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            Dim f As frmMainScreen = CALSAZA.My.MyProject.Forms.frmMainScreen
            Assert.True(t.Visible)
            Assert.StartsWith("Compressor > B4-15.2Y / ", t.lbl_CName.Text)
            Assert.Contains("400/3/50/DOL-STAR", t.lbl_CName.Text)
            Dim nomi = t.tabInfo.TabPages.Cast(Of TabPage).Select(Function(p) p.Name).ToArray
            ' The tabs in the order this compressor opens them. tabCoupling and tabEcoDesign are
            ' not among them.
            Assert.Equal({"tabPerformance", "tabAppEnvelope", "tabPoly", "tabTecData", "tabSound", "tabDrawing", "Tab_PIdiagram", "TabDocumentation"}, nomi)
            ' The superheat set on the main screen is carried into both the table panel and the
            ' poly panel.
            Assert.Equal(f.ud_OH.Value, t.ud_OH.Value)
            Assert.Equal(f.ud_OH.Value, t.ud_OH_poly.Value)
            Dim TeMin, TeMax, TcMin, TcMax As Double
            ' CalcLimEstremi fills the four limits by reference. The table range must start at
            ' TeMin and end at TcMax.
            f.Compressori(0, "index").CalcLimEstremi(TeMin, TeMax, TcMin, TcMax)
            Assert.Equal(CDec(TeMin), t.ud_TeStart.Value)
            Assert.Equal(CDec(TcMax), t.ud_TcEnd.Value)
            ' The selected point of a subcritical compressor is drawn on the Te/Tc envelope.
            t.tabInfo.SelectedTab = t.tabAppEnvelope
            ' DrawToBitmap renders what the control paints, so the pixel count measures the drawn
            ' envelope. More than 20 red pixels stands for the selected point.
            Dim b As Bitmap = Dipinto(t.pBox_AppEnvelope)
            Assert.True(Pixel(b, Color.Red, New Rectangle(0, 0, b.Width, b.Height)) > 20)
        Finally
            ' Chiudi runs in Finally, so the default forms are dropped even when an assertion
            ' fails and the next test gets new ones.
            Chiudi()
        End Try
    End Sub

    ''' <summary>R744 transcritical: Y is the gas-cooler pressure and the selected point is drawn.</summary>
    <Fact>
    Public Sub TranscriticalEnvelopeAndPolynomials()
        Try
            ' The lambda runs on the main screen after the family is chosen and before row 1 is
            ' calculated.
            Dim t As TecData = DatiTecnici("Transcritical CO2 TK", Sub(f) f.box_SkTk.SelectedIndex = 1)
            t.tabInfo.SelectedTab = t.tabAppEnvelope
            Dim b As Bitmap = Dipinto(t.pBox_AppEnvelope)
            Dim tutto As New Rectangle(0, 0, b.Width, b.Height)
            ' Each colour needs enough pixels that a stray edge alone could not pass.
            Assert.True(Pixel(b, Color.LightGray, tutto) > 1000)
            Assert.True(Pixel(b, Color.LightSteelBlue, tutto) > 100)
            Assert.True(Pixel(b, Color.Red, tutto) > 20)

            ' C1…C10 and one column per quantity, D being the gas-cooler pressure.
            Dim k As Compressor = CALSAZA.My.MyProject.Forms.frmMainScreen.Compressori(0, "index")
            Assert.Equal(5, t.tblPoly_EN.ColumnCount)
            Assert.Equal("Current [A]", t.tblPoly_EN.Columns(3).HeaderText)
            ' Row 9 of the first column holds C10, so the coefficients take rows 0 to 9.
            Assert.Equal("C10", t.tblPoly_EN(0, 9).Value)
            ' The cell must equal the stored coefficient of quantity 1 at row 4, formatted to six
            ' significant digits.
            Assert.Equal(k.Coefficienti("R744", 1)(4).ToString("G6"), t.tblPoly_EN(2, 4).Value)
            Assert.Contains("p Cond", t.lbl_legendSD.Text)
            ' For this transcritical compressor the subcooling label is left empty.
            Assert.Equal("", t.lbl_SC.Text)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub PolynomialExportCopiesReferenceAndCoefficients()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            Assert.Equal("Suction superheat = 10.0 K", t.lbl_Tasp.Text)
            Assert.Equal("Subcooling = 0.0 K", t.lbl_SC.Text)
            Dim testo As String = Esporta(t.cmd_Export_poly)
            ' In the export, lines end with vbCr alone and cells are separated by vbTab.
            Assert.Contains("Suction superheat = 10.0 K" & vbCr & "Subcooling = 0.0 K" & vbCr, testo)
            Assert.Contains(vbTab & "Refrigerating capacity [W]" & vbTab, testo)
            ' The C10 row must carry the same text that the grid shows in its first value column.
            Assert.Contains(vbCr & "C10" & vbTab & t.tblPoly_EN(1, 9).Value & vbTab, testo)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub TechnicalDataAndItsExport()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            Assert.Equal("Compressor|B4-15.2Y", Righe(t.tblTec)(0))
            Assert.Contains("Motor voltage|380-420 V", Righe(t.tblTec))
            ' Cells in the first column are left-aligned.
            Assert.Equal(DataGridViewContentAlignment.MiddleLeft, t.tblTec(0, 1).Style.Alignment)
            Dim testo As String = Esporta(t.cmd_Export_Tec)
            Assert.Contains(vbCr & "Displacement" & vbTab & t.tblTec(1, 1).Value & vbCr, testo)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub DistanceRecomputesTheSoundPressure()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            Dim a1 As Double = CDbl(t.tblSound(1, 1).Value)
            ' Changing the distance rebuilds the sound table at once, with no button pressed.
            t.ud_Distance.Value = 2
            Assert.EndsWith("Distance: 2 m", CStr(t.tblSound(0, 1).Value))
            ' Free field: twice the distance, 6 dB less.
            Assert.Equal(a1 - 6, CDbl(t.tblSound(1, 1).Value), 0)
            ' The sound power level stays the same when the distance changes.
            Assert.Contains(vbCr & "Sound power level, 50 Hz" & vbTab & "72 dB(A)" & vbCr, Esporta(t.cmd_Export_Sound))
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>Two-stage with ECO: zoom, and the drawing option switching the ECO legend.</summary>
    <Fact>
    Public Sub ZoomAndTheEcoDrawingOption()
        Try
            Dim t As TecData = DatiTecnici("Two-stage reciprocating TS", Sub(f) f.box_Eco_1.SelectedIndex = 1)
            Scheda(t.pbox_Drawing)
            Dim w As Integer = t.pbox_Drawing.Image.Width
            t.cmd_Zoom_più.PerformClick()
            ' Zoom + scales the width by 1.25, compared to zero decimals because widths are
            ' integers: 800 becomes 1000. Standard zoom restores the exact width.
            Assert.Equal(w * 1.25, t.pbox_Drawing.Image.Width, 0)
            t.cmd_Zoom_std.PerformClick()
            Assert.Equal(w, t.pbox_Drawing.Image.Width)

            Assert.True(t.box_DrawingsOption.Enabled)
            Assert.Equal(1, t.box_DrawingsOption.SelectedIndex)
            Assert.Contains("LI: Subcooled liquid inlet|", Righe(t.tblLegend))
            ' Option 0 drops the ECO inlet from the legend, along with every entry numbered 19.
            t.box_DrawingsOption.SelectedIndex = 0
            Assert.DoesNotContain("LI: Subcooled liquid inlet|", Righe(t.tblLegend))
            Assert.DoesNotContain(Righe(t.tblLegend), Function(r) r.StartsWith("19:"))
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub CouplingOfAnOpenCompressorAndItsExport()
        Try
            Dim t As TecData = DatiTecnici("Open reciprocating OX (X-line)")
            Assert.True(t.tabInfo.TabPages.Contains(t.tabCoupling))
            ' The motor sizes listed for the default compressor, in this order.
            Assert.Equal({"11 kW", "15 kW", "18.5 kW"}, t.boxMotoreGiuntoCoprigiunto.Items.Cast(Of String).ToArray)
            t.boxMotoreGiuntoCoprigiunto.SelectedIndex = 2
            ' Row 2 of the coupling table holds the compressor shaft and row 3 the coupling, both
            ' for the third motor chosen.
            Assert.Equal("Compressor shaft|35 mm", Righe(t.tblMotoreGiuntoCoprigiunto)(2))
            Assert.Equal("Coupling|GJ 35/48", Righe(t.tblMotoreGiuntoCoprigiunto)(3))
            Assert.Contains(vbCr & "Motor power" & vbTab & "18.5 kW" & vbCr, Esporta(t.cmd_Export_Coupling))
            ' For this open compressor, the poly panel's frequency unit is rpm.
            Assert.Equal("rpm", t.lbl_F_UM_poly.Text)
        Finally
            Chiudi()
        End Try
    End Sub

    <Fact>
    Public Sub DocumentsOfTheCompressorAreLinks()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            Assert.Equal("Technical brochure: SH_Brochure.pdf" & vbCrLf & "Operating instructions: SH_Manual.pdf" & vbCrLf, t.LinkLabel1.Text)
            ' Each link carries its file name as LinkData.
            Assert.Equal({"SH_Brochure.pdf", "SH_Manual.pdf"}, t.LinkLabel1.Links.Cast(Of LinkLabel.Link).Select(Function(l) CStr(l.LinkData)).ToArray)
            Dim l2 As LinkLabel.Link = t.LinkLabel1.Links(1)
            ' The link's Start and Length must cover exactly its file name in the label text.
            Assert.Equal("SH_Manual.pdf", t.LinkLabel1.Text.Substring(l2.Start, l2.Length))
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>The condensing temperature sits where print group 3 puts it: 185, 6 scaled.</summary>
    <Fact>
    Public Sub PIDiagramCarriesTheOperatingValues()
        Try
            Dim t As TecData = DatiTecnici("Semi-hermetic reciprocating SH")
            t.tabInfo.SelectedTab = t.Tab_PIdiagram
            Dim img As Image = CALSAZA.My.MyProject.Forms.frmMainScreen.ImgSystem
            ' The image is fitted to the box keeping its aspect: s is the smaller ratio and x the
            ' margin when centred. A 600×400 box with a 400×400 image gives s = 1 and x = 100.
            Dim s As Double = Math.Min(t.pBox_PI.Width / img.Width, t.pBox_PI.Height / img.Height)
            Dim b As Bitmap = Dipinto(t.pBox_PI)
            Dim x As Integer = (t.pBox_PI.Width - img.Width * s) / 2
            Assert.True(Pixel(b, Color.Black, New Rectangle(x + 185 * s, 6 * s, 40, 14)) > 10)
            ' The same 40×14 area lower down, at y 40, must hold no black, so the text has to sit
            ' at the expected height and not just anywhere.
            Assert.Equal(0, Pixel(b, Color.Black, New Rectangle(x + 185 * s, 40 * s, 40, 14)))
        Finally
            Chiudi()
        End Try
    End Sub

    ''' <summary>AC-fan units: no coupling, no EcoDesign; unit rows first, in bold.</summary>
    <Fact>
    Public Sub UnitWithoutErPHidesEcoDesign()
        Try
            Dim f As frmMainScreen = Schermata()
            f.opt_Units.Checked = True
            ' The first unit family is picked by index, not by name, so the test depends on the
            ' order of the list.
            f.box_FamilyUnits.SelectedIndex = 0
            Dim t As TecData = DatiTecnici(f)
            Assert.False(t.tabInfo.TabPages.Contains(t.tabEcoDesign))
            Assert.False(t.tabInfo.TabPages.Contains(t.tabCoupling))
            Assert.Equal("Unit|MWA 15-4", Righe(t.tblTec)(0))
            Assert.True(t.tblTec.Rows(0).DefaultCellStyle.Font.Bold)
            Assert.True(t.box_DrawingsOption.Enabled)
            Assert.Equal({"Installation and operating manual: UCA_Manual.pdf" & vbCrLf}, {t.LinkLabel1.Text})
            ' Neither section is printed for this unit.
            Dim p As frm_printTech = CALSAZA.My.MyProject.Forms.frm_printTech
            ' The print form's checkboxes are read after Show, in the state a user would see.
            p.Show()
            ' Or joins the three flags, so any one enabled or checked fails the test.
            Assert.False(p.ck_EcoD.Enabled Or p.ck_EcoD.Checked Or p.ck_coup.Checked)
            Assert.True(p.ck_tech.Checked)

            ' A unit compressor with couplings shows the chosen one from the unit's own list.
            f.gbUnitàCondensantiAria.Compressori(t.gbComp, "index").Giunti.Add(New MotoreGiuntoCoprigiunto With {.kWMotore = 7.5, .AlberoMotore = 38, .AlberoComp = 30, .Giunto = "GJ 30/38"})
            t.GestisciMotoreGiuntoCoprigiunto(New Performance With {.Compressor = t.gbComp})
            ' Row 0 holds the motor power and row 3 the coupling of the added entry.
            Assert.Equal({"Motor power|7.5 kW", "Coupling|GJ 30/38"}, {Righe(t.tblMotoreGiuntoCoprigiunto)(0), Righe(t.tblMotoreGiuntoCoprigiunto)(3)})
        Finally
            Chiudi()
        End Try
    End Sub
End Class
