' Event handlers for the form that draws the operating-zone chart, shows the motor/joint/cover
' table, switches unit labels, zooms a drawing, rebuilds the sound table and copies the polynomial
' table to the clipboard. The chart paint only reads GraphicsPath lists (gbCampo, gbGriglia,
' gbLineeParzializzazione and the legend lists) that must be built before the box repaints; a list
' left as Nothing is skipped. GestisciMotoreGiuntoCoprigiunto fills the combo and sets its
' selection, and that selection fires the handler that fills tblMotoreGiuntoCoprigiunto. The zoom
' buttons and pbox_Drawing_Paint share gbZoom: the buttons set a blank bitmap of the scaled size,
' and the paint handler draws the real image at that size.
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports LibreriaUtility


Partial Public Class TecData
    Inherits System.Windows.Forms.Form

    Friend WithEvents tblPerformanceDetails As System.Windows.Forms.DataGridView
    Friend WithEvents tblPoly_EN As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_Freq As System.Windows.Forms.Label
    Friend WithEvents lbl_SC As System.Windows.Forms.Label
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasp As System.Windows.Forms.Label
    Friend WithEvents lbl_legend As System.Windows.Forms.Label
    Friend WithEvents lbl_Tamb As System.Windows.Forms.Label
    Friend WithEvents pBox_AppEnvelope As System.Windows.Forms.PictureBox
    Friend WithEvents boxMotoreGiuntoCoprigiunto As System.Windows.Forms.ComboBox
    Friend WithEvents tblMotoreGiuntoCoprigiunto As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_EvOH_UM As System.Windows.Forms.Label
    Friend WithEvents lbl_OH_UM As System.Windows.Forms.Label
    Friend WithEvents lbl_SC_UM As System.Windows.Forms.Label
    Friend WithEvents panel_Drawing As System.Windows.Forms.Panel
    Friend WithEvents pbox_Drawing As System.Windows.Forms.PictureBox
    Friend WithEvents ud_Distance As System.Windows.Forms.NumericUpDown
    Friend WithEvents tblSound As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_Distance_UM As System.Windows.Forms.Label

    ''' <summary>
    ''' Gate for ud_Distance_ValueChanged: the sound table is rebuilt only while this is True, so
    ''' changing the distance before the flag is set does nothing.
    ''' </summary>
    Dim gbConsenso As Boolean

    Public bs As TechnicalData

    ''' <summary>
    ''' Source images for pbox_Drawing; ImgHigh's width and height set the drawn size for both,
    ''' scaled by gbZoom.
    ''' </summary>
    Public ImgHigh As Image
    Public ImgHigh2 As Image
    ''' <summary>
    ''' Scale factor shared by the three zoom buttons and pbox_Drawing_Paint; 1 means the image's
    ''' own pixel size.
    ''' </summary>
    Dim gbZoom As Double

    Private Sub pBox_AppEnvelope_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pBox_AppEnvelope.Paint

        ' One pen is reused by every section below, so each section resets only the properties it
        ' needs; colour and dash pattern left by an earlier section carry into later ones.
        Dim p As Pen = New Pen(Color.Black)
        Dim ir As Integer
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality


        'x i punti che delimitano la zona di funzionamento con scorrimento/parzializzazione
        p.DashStyle = Drawing2D.DashStyle.Solid
        p.Width = 2


        ' All filled areas and borders hang on gbCampo: when it is Nothing, neither the cooling
        ' areas nor the border paths are drawn, but grid, strings and the selected point still
        ' are.
        If (Not IsNothing(gbCampo)) Then
            ' ogni gbCampo Rappresenta un preciso limite di funzionamento per il compressore che
            ' parzializza. Quindi la zona attiva è contenuta nell'intersezione dei limiti forniti in gbCampo
            e.Graphics.SetClip(gbCampo(0))
            ' Clip starts as the first region and is narrowed by each further one, so with three
            ' paths only points inside all three get the gray fill.
            For i = 1 To gbCampo.Count - 1
                Dim rr As Region
                rr = New Region(gbCampo(i))
                e.Graphics.IntersectClip(rr)
                rr.Dispose()
            Next
            ' Filling the whole client rectangle under the clip paints exactly the intersection;
            ' ResetClip is needed so later drawing is not confined to it.
            e.Graphics.FillRectangle(Brushes.LightGray, Me.pBox_AppEnvelope.ClientRectangle)
            e.Graphics.ResetClip()


            ' The cooling areas are painted over the gray intersection and are skipped entirely
            ' for an air-conditioning unit.
            If (Not IsNothing(gbCampoCooling) And Not My.Forms.frmMainScreen.gbIsAirCondUnit) Then
                ' ciclica x le aree di cooling
                ' ogni gbCampoCooling Rappresenta un preciso limite di funzionamento 
                ' quindi la zona attiva è contenuta nell'intersezione dei limiti forniti in gbCampo
                For i = 0 To gbCampoCooling.Count - 1
                    e.Graphics.FillPath(Brushes.LightSteelBlue, gbCampoCooling(i))
                Next
            End If
            If (Not IsNothing(gbCampoOnlyCooling) And Not My.Forms.frmMainScreen.gbIsAirCondUnit) Then
                ' ciclica x le aree di cooling
                ' ogni gbCampoOnlyCooling Rappresenta un preciso limite di funzionamento 
                ' quindi la zona attiva è contenuta nell'intersezione dei limiti forniti in gbCampo
                For i = 0 To gbCampoOnlyCooling.Count - 1
                    ' For this model the area is filled WhiteSmoke and outlined in black instead
                    ' of the solid SteelBlue fill.
                    If My.Forms.frmMainScreen.Compressori.ModelDef = 158 Then
                        e.Graphics.FillPath(Brushes.WhiteSmoke, gbCampoOnlyCooling(i))
                        With p
                            .Width = 2
                            .Color = Color.Black
                        End With
                        e.Graphics.DrawPath(p, gbCampoOnlyCooling(i))
                    Else
                        e.Graphics.FillPath(Brushes.SteelBlue, gbCampoOnlyCooling(i))
                    End If
                Next
            End If

            ' Pen is reset here because the ModelDef branch above may have changed it, so the
            ' borders are always black, solid and width 2; they are drawn last so they stay
            ' visible over the fills.
            With p
                .Color = Color.Black
                .Width = 2
                .DashStyle = Drawing2D.DashStyle.Solid
            End With
            For i = 0 To gbCampo.Count - 1
                e.Graphics.DrawPath(p, gbCampo(i))
            Next
        End If

        'x le linee della griglia
        p.Width = 0.5
        ' Grid lines inherit whatever colour the pen has at this point: black from the constructor
        ' or from the border section.
        p.DashStyle = Drawing2D.DashStyle.Dash
        If (Not IsNothing(gbGriglia)) Then
            ' ciclica x le linee di griglia
            For i = 0 To gbGriglia.Count - 1
                e.Graphics.DrawPath(p, gbGriglia(i))
            Next
        End If

        'x le linee della parzializzazione
        p.Width = 2
        p.DashStyle = Drawing2D.DashStyle.Dash
        If (Not IsNothing(gbLineeParzializzazione)) Then
            ' ciclica x le linee di griglia PORRE ATTENZIONE SUL CICLO
            For i = 0 To gbLineeParzializzazione.Count - 1
                If (i = 0) Then
                    p.Color = Color.Purple
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    p.DashPattern = New Single() {5, 3, 1, 3}
                End If
                If (i = 1) Then
                    p.Color = Color.Green
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    p.DashPattern = New Single() {5, 3}
                End If
                If (i = 2) Then
                    p.Color = Color.Brown
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    p.DashPattern = New Single() {5, 3, 1, 3, 1, 3}
                End If
                e.Graphics.DrawPath(p, gbLineeParzializzazione(i))
            Next
        End If
        With pBox_AppEnvelope
            If (Not IsNothing(gbStringhe)) Then
                p.Width = 1
                ' All string paths except the last are filled as they are; the last one is drawn
                ' separately in a rotated frame.
                For ir = 0 To gbStringhe.Count - 2
                    e.Graphics.FillPath(Brushes.Black, gbStringhe(ir))
                Next
                ' With the 270° rotation in place, the following translation is applied in the
                ' rotated frame, so the last string path is drawn turned a quarter-turn and
                ' shifted by half the box height; ResetTransform keeps later paths unrotated.
                e.Graphics.RotateTransform(270.0)
                e.Graphics.TranslateTransform(-CDbl(.Bounds.Height) / 2, 8)
                e.Graphics.FillPath(Brushes.Black, gbStringhe.Last)
                e.Graphics.ResetTransform()
            End If
        End With

        ' Clears the dash set for the partialization lines, since DashStyle.Solid makes the pen
        ' ignore the dash pattern.
        p.DashStyle = Drawing2D.DashStyle.Solid

        ' Legend text is drawn only for a single-compressor chart and only when partialization
        ' lines exist.
        If (Not IsNothing(gbStringheLegenda) And Not IsNothing(gbLineeParzializzazione) And LibreriaGrafica.gbIsSingleComp) Then
            ' ciclica x le varie stringhe di griglia
            p.Width = 1
            ' The last legend string is held back and drawn only when a cooling area exists.
            For ir = 0 To gbStringheLegenda.Count - 2
                If (gbLineeParzializzazione.Count > 0) Then
                    e.Graphics.FillPath(Brushes.Black, gbStringheLegenda(ir))
                End If
            Next
            ' After the loop ir equals Count - 1, so both branches draw the last legend string:
            ' with 4 strings, indices 0-2 are drawn in the loop and index 3 here.
            If (gbCampoCooling.Count > 0 And Not My.Forms.frmMainScreen.gbIsAirCondUnit) Then
                e.Graphics.FillPath(Brushes.Black, gbStringheLegenda(ir))
            ElseIf (gbCampoOnlyCooling.Count > 0 And Not My.Forms.frmMainScreen.gbIsAirCondUnit) Then
                e.Graphics.FillPath(Brushes.Black, gbStringheLegenda.Last)
            End If
        End If

        'x le linee della parzializzazione
        p.Width = 2
        p.DashStyle = Drawing2D.DashStyle.Dash
        If (Not IsNothing(gbLineeLegenda) And Not IsNothing(gbLineeParzializzazione) And LibreriaGrafica.gbIsSingleComp) Then
            ' ciclica x le linee di griglia PORRE ATTENZIONE SUL CICLO
            For i = 0 To gbLineeLegenda.Count - 1
                If (i = 0) Then
                    p.Color = Color.Purple
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    p.DashPattern = New Single() {5, 3, 1, 3}
                End If
                If (i = 1) Then
                    p.Color = Color.Green
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    p.DashPattern = New Single() {5, 3}
                End If
                If (i = 2) Then
                    p.Color = Color.Brown
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    p.DashPattern = New Single() {5, 3, 1, 3, 1, 3}
                End If
                If (gbLineeParzializzazione.Count > 0) Then
                    e.Graphics.DrawPath(p, gbLineeLegenda(i))
                End If
            Next
        End If

        If Not My.Forms.frmMainScreen.gbIsAirCondUnit Then
            p.DashStyle = Drawing2D.DashStyle.Solid
            p.Width = 1
            If (Not IsNothing(gbRettangoliLegenda) And LibreriaGrafica.gbIsSingleComp) Then
                ' ciclica x le linee di griglia
                For i = 0 To gbRettangoliLegenda.Count - 1
                    ' Legend rectangles take the LightSteelBlue of the cooling areas and are drawn
                    ' only when at least one cooling area exists.
                    If (gbCampoCooling.Count > 0) Then
                        e.Graphics.FillPath(Brushes.LightSteelBlue, gbRettangoliLegenda(i))
                    End If
                Next i
            End If
        End If

        ' Selected point is drawn last, outlined and filled in red, so it sits on top of every
        ' other layer.
        If (Not IsNothing(gbPuntoSelezionato)) Then
            p.Color = Color.Red
            e.Graphics.DrawPath(p, gbPuntoSelezionato)
            e.Graphics.FillPath(Brushes.Red, gbPuntoSelezionato)
        End If
        ' Pen is created per paint and disposed here; the Brushes used above are shared system
        ' objects and are not disposed.
        p.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds the motor choice list for the compressor in SingleComp, taken from the
    ''' air-conditioning unit's compressor list when gbIsAirCondUnit is set.
    ''' </summary>
    Public Sub GestisciMotoreGiuntoCoprigiunto(ByRef SingleComp As Performance)
        Dim ComprSelected As Compressor
        With My.Forms.frmMainScreen
            If Not .gbIsAirCondUnit Then
                ComprSelected = .Compressori(SingleComp.Compressor, "index")
            Else
                ComprSelected = .gbUnitàCondensantiAria.Compressori(SingleComp.Compressor, "index")
            End If
        End With
        With ComprSelected
            'REINSERISCO GLI ITEMS
            boxMotoreGiuntoCoprigiunto.Items.Clear()
            ' Detail table is emptied so it stays blank if no entry ends up selected.
            tblMotoreGiuntoCoprigiunto.Columns.Clear()


            For i = 0 To .MotoreGiuntoCoprigiuntoCount - 1

                'BOX COMPONENTI SELEZIONATI
                boxMotoreGiuntoCoprigiunto.Items.Add(.MotoreGiuntoCoprigiuntoItem(i).kWMotore.ToString & " kW")
                ' Selection follows the stored motor power; if several entries share that kW the
                ' last match wins, and if none matches the box stays unselected.
                If .MotoreGiuntoCoprigiuntoItem(i).kWMotore = My.Forms.frmMainScreen.gbMotoreSelezionato Then
                    boxMotoreGiuntoCoprigiunto.SelectedIndex = i
                End If
            Next
            ' A stored motor value of 0 selects the first entry, which in turn fills the detail
            ' table through SelectedIndexChanged.
            If CDbl(My.Forms.frmMainScreen.gbMotoreSelezionato) = 0 Then
                If boxMotoreGiuntoCoprigiunto.Items.Count > 0 Then
                    boxMotoreGiuntoCoprigiunto.SelectedIndex = 0
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds a two-column label/value table for the motor entry chosen in the combo, using
    ''' SelectedIndex as the index into the compressor's motor list.
    ''' </summary>
    Private Sub boxMotoreGiuntoCoprigiunto_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxMotoreGiuntoCoprigiunto.SelectedIndexChanged
        'RIEMPIRE LA TABELLA CON: KW-ALBERO MOTORE - ALBERO COMPR - GIUNTO - COPRIGIUNTO
        Dim valori() As String
        Dim Chiave As Integer
        Dim etichette() As String = New String() {My.Forms.frmMainScreen.gbDizionario.Desc2(2134), My.Forms.frmMainScreen.gbDizionario.Desc2(2135), My.Forms.frmMainScreen.gbDizionario.Desc2(2136), My.Forms.frmMainScreen.gbDizionario.Desc2(2137), My.Forms.frmMainScreen.gbDizionario.Desc2(2138)}
        ' One value slot per label, so the five labels and five values line up row by row.
        ReDim valori(0 To etichette.Count - 1)

        tblMotoreGiuntoCoprigiunto.Columns.Clear()
        If boxMotoreGiuntoCoprigiunto.Items.Count > 0 Then
            Chiave = boxMotoreGiuntoCoprigiunto.SelectedIndex
            ' The same compressor list GestisciMotoreGiuntoCoprigiunto filled the box from.
            Dim item As MotoreGiuntoCoprigiunto = My.Forms.frmMainScreen.ListaCompressori()(Me.gbComp, "index").MotoreGiuntoCoprigiuntoItem(Chiave)

            valori(0) = item.kWMotore.ToString & " kW"
            ' Shaft sizes are divided by 1000 and then converted with unit set 13, whose unit text
            ' is appended.
            valori(1) = My.Forms.frmMainScreen.gbUM(13).CustomUM(item.AlberoMotore / 1000) & " " & My.Forms.frmMainScreen.gbUM(13).Unità
            ' A converted compressor shaft below 1 is shown as " - ", so a shaft stored as 0 gives
            ' " - " instead of "0".
            If My.Forms.frmMainScreen.gbUM(13).CustomUM(item.AlberoComp / 1000) < 1 Then
                valori(2) = " - "
            Else
                valori(2) = My.Forms.frmMainScreen.gbUM(13).CustomUM(item.AlberoComp / 1000) & " " & My.Forms.frmMainScreen.gbUM(13).Unità
            End If
            valori(3) = item.Giunto
            valori(4) = item.Coprigiunto
            item = Nothing

            ' Column 0 must exist before Rows.Add, since a DataGridView cannot take rows without
            ' columns; the second column added afterwards extends every existing row.
            tblMotoreGiuntoCoprigiunto.Columns.Add("", "")
            tblMotoreGiuntoCoprigiunto.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            tblMotoreGiuntoCoprigiunto.Rows.Add(etichette.Count)
            tblMotoreGiuntoCoprigiunto.Columns.Add("", "")

            For i As Integer = 0 To etichette.Count - 1
                tblMotoreGiuntoCoprigiunto.Item(0, i).Value = etichette(i)
                tblMotoreGiuntoCoprigiunto.Item(0, i).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                tblMotoreGiuntoCoprigiunto.Item(1, i).Value = valori(i)
            Next

        End If
    End Sub

    Private Sub box_SC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        With My.Forms.frmMainScreen
            ' Index 0 labels the value with unit set 6, any other index with unit set 5.
            If box_SC.SelectedIndex = 0 Then
                lbl_SC_UM.Text = .gbUM(6).Unità
            Else
                lbl_SC_UM.Text = .gbUM(5).Unità
            End If

        End With

        ' Performance table columns are cleared because its values no longer match the new unit
        ' label, so it must be rebuilt before use.
        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Same unit switch as box_SC_SelectedIndexChanged, for the polynomial section's controls.
    ''' </summary>
    Private Sub box_SC_poly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles box_SC_poly.SelectedIndexChanged
        With My.Forms.frmMainScreen
            If box_SC_poly.SelectedIndex = 0 Then
                lbl_SC_UM_poly.Text = .gbUM(6).Unità
            Else
                lbl_SC_UM_poly.Text = .gbUM(5).Unità
            End If

        End With

        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Index 0 labels with unit set 6, otherwise unit set 5, and the performance table is cleared
    ''' so stale values are not shown.
    ''' </summary>
    Private Sub box_OH_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        With My.Forms.frmMainScreen
            If box_OH.SelectedIndex = 0 Then
                lbl_OH_UM.Text = .gbUM(6).Unità
            Else
                lbl_OH_UM.Text = .gbUM(5).Unità
            End If

        End With

        tblPerformanceDetails.Columns.Clear()
    End Sub

    Private Sub box_OH_poly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles box_OH_poly.SelectedIndexChanged
        With My.Forms.frmMainScreen
            If box_OH_poly.SelectedIndex = 0 Then
                lbl_OH_UM_poly.Text = .gbUM(6).Unità
            Else
                lbl_OH_UM_poly.Text = .gbUM(5).Unità
            End If

        End With

        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Unlike the other boxes, the non-zero choice uses a plain "%" label instead of a unit set.
    ''' </summary>
    Private Sub box_EvOH_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        With My.Forms.frmMainScreen
            If box_EvOH.SelectedIndex = 0 Then
                lbl_EvOH_UM.Text = .gbUM(6).Unità
            Else
                lbl_EvOH_UM.Text = "%"
            End If

        End With

        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Same switch as box_EvOH_SelectedIndexChanged, for the polynomial section's controls.
    ''' </summary>
    Private Sub box_EvOH_poly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles box_EvOH_poly.SelectedIndexChanged
        With My.Forms.frmMainScreen
            If box_EvOH_poly.SelectedIndex = 0 Then
                lbl_EvOH_UM_poly.Text = .gbUM(6).Unità
            Else
                lbl_EvOH_UM_poly.Text = "%"
            End If

        End With

        tblPerformanceDetails.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Each click enlarges by 25%: an 800-pixel-wide image at zoom 1 becomes 1000 pixels wide.
    ''' </summary>
    Private Sub cmd_Zoom_più_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Zoom_più.Click
        gbZoom *= 1.25
        Dim H As Integer
        Dim V As Integer
        H = CInt(ImgHigh.Width * gbZoom)
        V = CInt(ImgHigh.Height * gbZoom)
        Try
            ' Blank bitmap only carries the new size; pbox_Drawing_Paint draws the actual image
            ' scaled to it on Refresh.
            Me.pbox_Drawing.Image = New Bitmap(H, V)
            Me.pbox_Drawing.Refresh()
        Catch ex As OutOfMemoryException
            ' If the larger bitmap cannot be allocated, the factor is stepped back and a bitmap of
            ' the previous size is made again.
            gbZoom /= 1.25
            H = CInt(ImgHigh.Width * gbZoom)
            V = CInt(ImgHigh.Height * gbZoom)
            Me.pbox_Drawing.Image = New Bitmap(H, V)
            Me.pbox_Drawing.Refresh()
        End Try

    End Sub

    Private Sub cmd_Zoom_meno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Zoom_meno.Click
        ' Each click shrinks by the same 1.25 ratio, so one zoom-in followed by one zoom-out
        ' returns to the same factor.
        gbZoom /= 1.25
        Dim H As Integer
        Dim V As Integer
        H = CInt(ImgHigh.Width * gbZoom)
        V = CInt(ImgHigh.Height * gbZoom)
        Try
            Me.pbox_Drawing.Image = New Bitmap(H, V)
        Catch ex As ArgumentException
            ' Below one pixel there is no bitmap to make, so the previous factor stays.
            gbZoom *= 1.25
        End Try
        Me.pbox_Drawing.Refresh()
    End Sub

    Private Sub pbox_Drawing_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbox_Drawing.Paint
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Dim H As Integer
        Dim V As Integer
        ' Size always comes from ImgHigh, so ImgHigh2 is stretched to ImgHigh's scaled proportions
        ' when it is chosen.
        H = CInt(ImgHigh.Width * gbZoom)
        V = CInt(ImgHigh.Height * gbZoom)

        ' Option 0 shows ImgHigh2 and any other option shows ImgHigh.
        If box_DrawingsOption.SelectedIndex = 0 Then
            e.Graphics.DrawImage(ImgHigh2, 0, 0, H, V)
        Else
            e.Graphics.DrawImage(ImgHigh, 0, 0, H, V)
        End If
    End Sub

    Private Sub TecData_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub

    ''' <summary>
    ''' Fits the image inside the panel with a 10-pixel margin, using the smaller of the width and
    ''' height ratios so neither side overflows.
    ''' </summary>
    Private Sub cmd_Zoom_std_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Zoom_std.Click
        Dim Wzoom As Double
        Dim Hzoom As Double
        Dim H As Integer
        Dim V As Integer
        Wzoom = (Me.panel_Drawing.Width - 10) / ImgHigh.Width
        Hzoom = (Me.panel_Drawing.Height - 10) / ImgHigh.Height

        ' Example: panel 510×310 and image 1000×400 give Wzoom 0.5 and Hzoom 0.75, so zoom 0.5 and
        ' a 500×200 bitmap.
        If Wzoom > Hzoom Then
            gbZoom = Hzoom
        Else
            gbZoom = Wzoom
        End If
        H = CInt(ImgHigh.Width * gbZoom)
        V = CInt(ImgHigh.Height * gbZoom)
        Me.pbox_Drawing.Image = New Bitmap(H, V)
        Me.pbox_Drawing.Refresh()
    End Sub

    Private Sub panel_Drawing_Paint(sender As Object, e As PaintEventArgs) Handles panel_Drawing.Paint
        With panel_Drawing
            ' Width - 1 and Height - 1 keep the right and bottom edges inside the panel, since a
            ' one-pixel pen rectangle covers width + 1 pixels.
            e.Graphics.DrawRectangle(Pens.SteelBlue, .ClientRectangle.X, .ClientRectangle.Y, .Width - 1, .Height - 1)
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the whole sound table for the new distance; each shown power level gets a second
    ''' row with the pressure computed at ud_Distance.
    ''' </summary>
    Private Sub ud_Distance_ValueChanged(sender As Object, e As EventArgs) Handles ud_Distance.ValueChanged
        If Me.gbConsenso = True Then

            Me.tblSound.Columns.Clear()
            tblSound.Columns.Add("", "")
            tblSound.Columns.Add("", "")
            With My.Forms.frmMainScreen
                If Not .gbIsAirCondUnit Then
                    Dim i As Integer
                    For i = 0 To bs.SPLCount - 1
                        ' Entries with a level of 0 or less are left out, together with their
                        ' pressure row.
                        If bs.SPL(i) > 0 Then
                            AddRow(Me.tblSound, .gbDizionario.Desc2(bs.SPLDesc(i)), bs.SPL(i) & " dB(A)", "")

                            ' The " (*)" in this label refers to the starred footnote row added at
                            ' the end.
                            AddRow(Me.tblSound, .gbDizionario.Desc2(251) & " (*) - " & .gbDizionario.Desc2(252) & ": " & Me.ud_Distance.Value & " " & lbl_Distance_UM.Text, bs.SoundPressureLevel(i, Me.ud_Distance.Value), "")
                        End If
                    Next
                Else
                    ' Air-conditioning units use the selected unit's single noise power level
                    ' instead of the bs.SPL list, but the pressure is still computed through bs.
                    If .gbUnitàCondensantiAria(.box_Unit.SelectedIndex).NoisePowerLevel > 0 Then
                        AddRow(Me.tblSound, .gbDizionario.Desc2(2148), .gbUnitàCondensantiAria(.box_Unit.SelectedIndex).NoisePowerLevel & " dB(A)", "")

                        AddRow(Me.tblSound, .gbDizionario.Desc2(251) & " (*) - " & .gbDizionario.Desc2(252) & ": " & Me.ud_Distance.Value & " " & lbl_Distance_UM.Text, bs.CalcSoundPressureLEvel(.gbUnitàCondensantiAria(.box_Unit.SelectedIndex).NoisePowerLevel, Me.ud_Distance.Value), "")

                    End If
                End If
                ' SPL(0) and SPL(1) are read directly here and below, so bs must hold at least two
                ' entries even for air-conditioning units.
                If bs.SPL(0) > 0 And (My.Forms.frmMainScreen.Compressori.ModelDef = 190 Or My.Forms.frmMainScreen.Compressori.ModelDef = 200) Then
                    AddRow(Me.tblSound, "", .gbDizionario.Desc2(3500), "")
                End If
                ' Blank row separates the levels from the footnote.
                AddRow(Me.tblSound, "", "", "")
                If bs.SPL(0) > 0 Or bs.SPL(1) > 0 Then
                    AddRow(Me.tblSound, "*" & .gbDizionario.Desc2(2102), "", "")
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' Opens the connection PDF from the doc folder beside the application with the system's
    ''' default handler; a failed start shows the same error as an air-conditioning unit, which has
    ''' no such document.
    ''' </summary>
    Private Sub cmd_ConnectionPDF_Click(sender As Object, e As EventArgs) Handles cmd_ConnectionPDF.Click
        Try
            If Not My.Forms.frmMainScreen.gbIsAirCondUnit Then
                Process.Start(My.Application.Info.DirectoryPath & "/doc/" & My.Forms.frmMainScreen.Compressori.Item(gbComp, "index").ConnectionPDF)
            Else
                MsgBox("PDF " & My.Forms.frmMainScreen.gbDizionario.Desc2(281), MsgBoxStyle.Critical, Nothing)
            End If
        Catch
            MsgBox("PDF " & My.Forms.frmMainScreen.gbDizionario.Desc2(281), MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a plain-text report of the polynomial table and puts it on the clipboard; lines end
    ''' with vbCr only, and columns are tab-separated.
    ''' </summary>
    Private Sub cmd_Export_poly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Export_poly.Click

        Dim Appunti As New Appunti
        Dim SingleComp As Compressor

        With My.Forms.frmMainScreen
            If Not .gbIsAirCondUnit Then
                SingleComp = .Compressori.Item(gbComp, "index")
            Else
                SingleComp = .gbUnitàCondensantiAria.Compressori.Item(gbComp, "index")
            End If
        End With
        With Appunti
            .Clear()

            .AddText("______________________________________________________________________________________________________________" & vbCr)

            ' Version text uses Major, Minor and Revision, leaving out Build.
            .AddText("Welrevio Selection Software 3 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & "          ")

            .AddText(Date.Now.ToString("dd/MM/yyyy") & " ")
            .AddText(Date.Now.ToString("HH:mm") & vbCr)

            .AddText("______________________________________________________________________________________________________________" & vbCr)
            .AddText(vbCr)


            .AddText(lbl_title.Text & vbCr)
            .AddText(lbl_legend.Text & vbCr)
            .AddText(My.Forms.frmMainScreen.gbDizionario.Desc2(44) & ": " & My.Forms.frmMainScreen.Ciclo.PTotalComp.Refrigerant & vbCr)
            .AddText(lbl_Tamb.Text & vbCr)
            .AddText(lbl_Tasp.Text & vbCr)

            .AddText(lbl_SC.Text & vbCr)
            .AddText(lbl_Freq.Text & vbCr)
            .AddText(vbCr)

            .AddText(lbl_formula_poly.Text & vbCr)

            .AddText(vbCr)
            ' Compressors use the stored gbNomeComp, while air-conditioning units take the name
            ' from the compressor looked up above.
            If Not My.Forms.frmMainScreen.gbIsAirCondUnit Then
                .AddText(My.Forms.frmMainScreen.gbDizionario.Item(1) & ":" & vbTab & gbNomeComp & vbCr)
            Else
                .AddText(My.Forms.frmMainScreen.gbDizionario.Item(1) & ":" & vbTab & SingleComp.CName & vbCr)
            End If
            .AddText(vbCr)

            ' Header line holds each column's header cell value followed by a tab, so every line,
            ' including the last cell, ends with a trailing tab.
            For iCol As Integer = 0 To Me.tblPoly_EN.Columns.Count - 1
                .AddText(Me.tblPoly_EN.Columns(iCol).HeaderCell.Value & vbTab)
            Next

            .AddText(vbCr)

            For iRow As Integer = 0 To Me.tblPoly_EN.RowCount - 1
                For iCol As Integer = 0 To Me.tblPoly_EN.ColumnCount - 1
                    .AddText(Me.tblPoly_EN.Item(iCol, iRow).Value & vbTab)
                Next
                .AddText(vbCr)
            Next
            .AddText(vbCr)
            .AddText(vbCr)
            .AddText("______________________________________________________________________________________________________________" & vbCr)
            .AddText(My.Forms.frmMainScreen.gbDizionario.Item(721) & vbCr)
            .AddText("______________________________________________________________________________________________________________" & vbCr)

        End With
        ' Clipboard is set only after the full text is built, then a confirmation message is
        ' shown.
        My.Computer.Clipboard.SetText(Appunti.GetText)
        MsgBox(My.Forms.frmMainScreen.gbDizionario.Desc2(2115), MsgBoxStyle.Information)
    End Sub
End Class
