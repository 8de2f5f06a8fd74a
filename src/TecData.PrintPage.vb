' Draws one page of the technical printout each time PrintPage fires. Every page first gets the
' logo, version line, customer lines and footer, then the section picked by the shared counter
' gbIndexGroup. Group 1 holds the technical, sound and coupling tables, the connection picture and
' the compressor envelope. Group 2 holds the dimensional figure and legend, 3 the system picture
' with values laid over it, 4 the air conditioning envelope plus the polynomial tables, 5 the
' ecodesign tables, and anything above 5 the paged performance grid. A group whose frm_printTech
' checkboxes select nothing advances gbIndexGroup in the same call, so the next group fills that
' page; HasMorePages comes from gbIndexPage against gbTotPage. This handler only ever increments
' gbIndexGroup, gbIndexPage and gbTotPage, so their starting values and the gbP* window fields
' come from outside it.
Partial Class TecData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The printing framework calls this once per page with that page's Graphics in e. Another call
    ''' follows only if e.HasMorePages is left True, so all progress between pages is carried in the
    ''' gb* fields rather than in locals, which are rebuilt on every call.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' FontTitle9 and FontTitle3 (7 pt) serve the dense polynomial and performance grids.
        ' FontTitle0 and FontTitle1 serve ordinary rows and sub-headings, and the 10 pt pair
        ' serves section bars and the header block.
        Dim FontTitle9 As New Font("Arial", 7, FontStyle.Regular)
        Dim FontTitle0 As New Font("Arial", 8, FontStyle.Regular)
        Dim FontTitle1 As New Font("Arial", 8, FontStyle.Bold)
        Dim FontTitle2 As New Font("Arial", 8, FontStyle.Italic)
        Dim FontTitle3 As New Font("Arial", 7, FontStyle.Bold)
        Dim FontTitle0Big As New Font("Arial", 10, FontStyle.Regular)
        Dim FontTitle1Big As New Font("Arial", 10, FontStyle.Bold)
        Dim FontNormal As New Font("Arial", 8, FontStyle.Regular)
        Dim FontFooter As New Font("Arial", 5, FontStyle.Regular)
        Dim FontNoteFoot As New Font("Arial", 7.5, FontStyle.Regular)
        Dim FontFoot2 As New Font("Arial", 8, FontStyle.Bold)
        ' PenBlack is a single pen whose colour, width, dash style and dash pattern are rewritten
        ' before each kind of envelope path. Every DrawPath uses whatever was set last, so moving
        ' an envelope block changes how the blocks after it look.
        Dim PenBlack As Pen = New Pen(Brushes.Black)

        ' sf is shared by nearly every text draw, and its Alignment and LineAlignment are changed
        ' in place. Right-aligned values at a_X2 rely on it still being Far. The sections that
        ' switch it to Near or Center (P&I Ta caption, polynomial tables, ecodesign, performance
        ' grid) only do so on pages where no later section draws.
        Dim sf As New StringFormat
        Dim sfH As New StringFormat

        Dim Temp1 As String
        Dim Temp2 As String
        ' y is the running vertical cursor in page units; each row reads it and then adds its own
        ' height. Because y is an Integer, adding a Double such as w * 1.5 or 0.25 * w rounds the
        ' sum, with halves going to the even neighbour, so 226 + 21.5 becomes 248.
        Dim y As Integer
        ' w is the standard row pitch of 14 units. cyAdress, the footer position PageBounds.Bottom
        ' - 5 * w and most section spacing are derived from it.
        Dim w As Integer = 14
        ' wDoc sets only the row pitch of the ecodesign tables. Their header bands and rule
        ' lengths still use w, so the two values must stay equal for rows and bands to line up.
        Dim wDoc As Integer = 14
        ' Half of the gutter around a_xm that separates the two halves of the dimensional legend
        ' table.
        Dim DimSezTab As Integer = 10
        ' Holds the placed rectangle of the last figure drawn. Group 2 later reads its Height to
        ' move y. On a continuation page it is still the default empty rectangle, so that height
        ' adds 0.
        Dim RectOriginDraw As Rectangle
        Dim PenBlueGrid As New Pen(Brushes.SteelBlue, 2)
        Dim perf As New Performance
        Dim Txt As String

        ' perf and the selected compressor number are handed to AcquisizioneDatiSelezione before
        ' anything is drawn. The same perf object is later passed to GestisciAppEnvelope, and its
        ' StepValue is read by the performance section.
        AcquisizioneDatiSelezione(frmMainScreen.gNumeroCompressore, perf, False)

        Dim a_x As Integer 'margin-left
        Dim a_X2 As Integer 'margin-right
        Dim a_Y As Integer 'margin-top
        Dim a_Y2 As Integer 'margin-bottom
        ' The printable band runs 30 units past the printer margins on both sides. With a 100-unit
        ' left margin and a 650 width, a_x = 70 and a_X2 = 780, giving full-width rows of 710. a_Y
        ' is a fixed 134 whatever the top margin, while the bottom rule sits w below
        ' MarginBounds.Bottom.
        a_x = e.MarginBounds.Left - 30
        a_X2 = e.MarginBounds.Left + e.MarginBounds.Width + 30
        a_Y = 134
        a_Y2 = e.MarginBounds.Bottom + w

        Dim a_xm As Integer 'margin-centro
        ' Horizontal centre of the band, where the two-column legend splits. The / gives a Double
        ' that is rounded on assignment, so (780 + 70) / 2 = 425.
        a_xm = (a_X2 + a_x) / 2
        ' Column edges for the ecodesign tables: a 327-wide label column, then three 75-wide
        ' columns, then a last column running to a_X2. With a_x = 70 the edges are 397, 472, 547
        ' and 622, which leaves 158 for the last column.
        Dim a_x1 As Integer = a_x + 327
        Dim a_x11 As Integer = a_x1 + 75
        Dim a_x22 As Integer = a_x11 + 75
        Dim a_x3 As Integer = a_x22 + 75
        ' contatore1 is the row cursor into tblEcodesign and is advanced only by the ecodesign
        ' section. cinqueCondizioni starts False, so the three-condition layout applies unless the
        ' first ecodesign table finds text in row 2.
        Dim contatore1 As Integer = 0
        Dim cinqueCondizioni As Boolean = False

        ' Customer lines are stacked upward from y = 100 (114 - w), above the version line at a_Y
        ' = 134.
        Dim cyAdress As Integer = 114 - w
        ' Caption prefixes indexed like gbCustomerLines, so arrAdress(bt) labels
        ' gbCustomerLines(bt).
        Dim arrAdress() As String = {frmMainScreen.gbDizionario.Desc2(2111) & ": ", frmMainScreen.gbDizionario.Desc2(2112) & ": ", frmMainScreen.gbDizionario.Desc2(250) & ": "}

        ' Left inset, in units, for first-column text inside the ecodesign tables.
        Dim DimSymbolStr As Integer = 5

        ' Far plus Center means the version line is right-aligned on a_X2 and vertically centred
        ' on y.
        sf.Alignment = StringAlignment.Far : sf.LineAlignment = StringAlignment.Center


        ' The logo is loaded from the figures folder under the application directory and drawn 157
        ' x 64 at the left edge, 50 units from the top. A missing file makes Image.FromFile throw
        ' FileNotFoundException out of the handler.
        e.Graphics.DrawImage(Image.FromFile(My.Application.Info.DirectoryPath & "/figures/logo/Logo_welrevio.emf"), a_x, 50, 157, 64)


        y = a_Y
        ' The version text joins Major, Minor and Revision (Build is not included), followed by
        ' today's date in the current culture's format.
        e.Graphics.DrawString("Welrevio Selection Software 3 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & " - " & DateTime.Today, FontTitle2, System.Drawing.Brushes.SteelBlue, a_X2, y, sf)

        ' The blue rule lies 8 units below the version line, and y = 142 here is where every
        ' page's content begins.
        y += 8
        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)
        ' From here on, sf places text by its top edge; the vertical centring applied only to the
        ' version line.
        sf.LineAlignment = StringAlignment.Near

        With frmMainScreen
            For bt = 2 To 0 Step -1
                If Trim(.gbCustomerLines(bt)) <> "" Then
                    e.Graphics.DrawString(arrAdress(bt) & .gbCustomerLines(bt), FontTitle0, Brushes.Black, a_X2, cyAdress, sf)
                    cyAdress -= w
                End If
            Next
        End With


        ' The bottom rule sits at a_Y2, and the footer caption is drawn one row above it,
        ' right-aligned through sfH.
        e.Graphics.DrawLine(Pens.SteelBlue, a_x, a_Y2, a_X2, a_Y2)


        sfH.Alignment = StringAlignment.Far
        e.Graphics.DrawString(frmMainScreen.gbDizionario(721), FontTitle2, Brushes.Black, a_X2, a_Y2 - w, sfH)
        ' The name is drawn bold and then measured with GenericTypographic, which adds no padding.
        ' That lets the regular-weight contact line start exactly where the name ends, on the same
        ' baseline, 5 * w = 70 units above the page bottom.
        Temp1 = "WELREVIO SPA "
        e.Graphics.DrawString(Temp1, FontFoot2, Brushes.Black, a_x + 25, e.PageBounds.Bottom - 5 * w)
        Dim sz As Size = Size.Round(e.Graphics.MeasureString(Temp1, FontFoot2, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
        Temp1 = "   - 1 Sample Street, 00000 Sample Town - +00-0000-000000 - info@compressors.example - www.compressors.example"
        e.Graphics.DrawString(Temp1, FontNoteFoot, Brushes.Black, a_x + 25 + sz.Width, e.PageBounds.Bottom - 5 * w)

        ' The unit, refrigerant and supply block is skipped only on ecodesign pages (group 5 with
        ' ck_EcoD), which print their own unit and refrigerant lines. Everywhere else it adds 14 +
        ' 21 + 21 + 14 units, moving y from 142 to 212 before any section starts.
        If gbIndexGroup <> 5 Or Not frm_printTech.ck_EcoD.Checked Then
            y += w

            ' For air conditioning units the first line shows the unit chosen in box_Unit; for
            ' compressors it shows gbNomeComp.
            If frmMainScreen.gbIsAirCondUnit Then
                e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(191) & ": " & frmMainScreen.box_Unit.SelectedItem, FontTitle1Big, Brushes.Black, a_x, y)
            Else
                e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(191) & ": " & gbNomeComp, FontTitle1Big, Brushes.Black, a_x, y)
            End If


            ' w * 1.5 adds 21 units, giving the 10 pt lines more room than table rows.
            y += w * 1.5
            e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(44) & ": " & frmMainScreen.box_Refrigerant.SelectedItem, FontTitle0Big, Brushes.Black, a_x, y)
            y += w * 1.5
            e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(83) & ": " & frmMainScreen.box_pSupDisp.SelectedItem & " " & frmMainScreen.box_conn_1.SelectedItem, FontTitle0Big, Brushes.Black, a_x, y)
            y += w
        End If


        ' GRUPPO TECNOLOGIA

        If gbIndexGroup = 1 Then

            ' Each section starts with an 18-unit SteelBlue bar across the full width, carrying
            ' white bold 10 pt text. Rows below use w pitch with a thin LightSteelBlue rule under
            ' each, and a 2-unit PenBlueGrid rule closes the table.
            If frm_printTech.ck_tech.Checked = True Then


                y += (w)
                e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(110) & ":", FontTitle1Big, Brushes.White, a_x, y)
                y += 18
                ' tblTec is read from row 1, so its first grid row never prints, whereas tblSound
                ' and the coupling table start at row 0. Column 0 is drawn left at a_x and column
                ' 1 right-aligned at a_X2.
                For bt = 1 To tblTec.Rows.Count - 1
                    e.Graphics.DrawString(tblTec(0, bt).Value, FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(tblTec(1, bt).Value, FontTitle0, Brushes.Black, a_X2, y, sf)
                    y += w
                    e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)
                Next
                e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)

            End If

            If frm_printTech.ck_sound.Checked Then


                y += (w)
                e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(2131) & ":", FontTitle1Big, Brushes.White, a_x, y)
                y += 18
                For bt = 0 To tblSound.Rows.Count - 1
                    e.Graphics.DrawString(tblSound(0, bt).Value, FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(tblSound(1, bt).Value, FontTitle0, Brushes.Black, a_X2, y, sf)
                    y += w
                    e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)
                Next
                e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)

            End If

            ' With a motor, the connection picture replaces the coupling table and is governed by
            ' ck_tech. Without a motor, the coupling table is printed under ck_coup.
            If frmMainScreen.Ciclo.PTotalComp.WithMotor Then

                If frm_printTech.ck_tech.Checked = True Then


                    y += (w)
                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                    e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(189) & ":", FontTitle1Big, Brushes.White, a_x, y)
                    y += (18 + 0.5 * w)

                    ' The height is the full row width scaled by pbox_Connect's height/width
                    ' ratio, using integer division. The width is that height times gbConn's own
                    ' width/height, and x centres the result. For example, width 710 with a 400 x
                    ' 200 picture box gives height 355; a 300 x 300 gbConn then gives width 355
                    ' and x = 70 + 177.5, which rounds to 248.
                    RectOriginDraw = New Rectangle( _
                        (((a_X2 - a_x) - ((gbConn.Width * (pbox_Connect.Height * (a_X2 - a_x) \ pbox_Connect.Width)) / (gbConn.Height))) / 2 + a_x), _
                        y, _
                        ((gbConn.Width * (pbox_Connect.Height * (a_X2 - a_x) \ pbox_Connect.Width)) / (gbConn.Height)), _
                        pbox_Connect.Height * (a_X2 - a_x) \ pbox_Connect.Width)

                    e.Graphics.DrawImage(gbConn, RectOriginDraw)
                    ' y moves below the picture so whatever follows does not overlap it.
                    y += RectOriginDraw.Height
                End If
            Else

                ' The coupling table prints only for compressors without a motor, from row 0 of
                ' tblMotoreGiuntoCoprigiunto, in the same two-column style as the technical table.
                If frm_printTech.ck_coup.Checked = True Then

                    y += w
                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                    e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(2132) & ":", FontTitle1Big, Brushes.White, a_x, y)
                    y += 18

                    For bt = 0 To tblMotoreGiuntoCoprigiunto.Rows.Count - 1
                        e.Graphics.DrawString(tblMotoreGiuntoCoprigiunto(0, bt).Value, FontTitle0, Brushes.Black, a_x, y)
                        e.Graphics.DrawString(tblMotoreGiuntoCoprigiunto(1, bt).Value, FontTitle0, Brushes.Black, a_X2, y, sf)
                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)
                    Next
                    e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)

                End If

            End If


            ' The envelope is drawn here only for compressors; air conditioning units get it in
            ' group 4. That is why the page-advance test below treats ck_lim with an air
            ' conditioning unit as selecting nothing in this group.
            If frmMainScreen.gbIsAirCondUnit = False Then

                If frm_printTech.ck_lim.Checked Then

                    y += w
                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                    e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(177) & ":", FontTitle1Big, Brushes.White, a_x, y)
                    ' 18 + 0.25 * w adds 21.5, which the Integer y rounds to the nearest even
                    ' result.
                    y += (18 + 0.25 * w)

                    ' Starting pen state for the gbCampo outlines. HighQuality smoothing stays on
                    ' the Graphics for the rest of this page.
                    PenBlack.Color = Color.Black
                    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                    PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                    PenBlack.Width = 2

                    ' The a_x terms cancel, so the width is two thirds of the row. The height
                    ' equals the width unless less room is left above a_Y2 - w. With a 710 row the
                    ' rectangle is 473 x 473 (473.33 rounded); at y = 600 with a_Y2 = 1014 the
                    ' height drops to 400.
                    Dim RectEnv As Rectangle = New Rectangle( _
                                   a_x, _
                                   y, _
                                   a_x + ((a_X2 - a_x) * 2 / 3) - a_x, _
                                   Math.Min(((a_X2 - a_x) * 2 / 3), a_Y2 - w - y))

                    ' GestisciAppEnvelope is called with the print rectangle before any gb* path
                    ' is read, and again without it once drawing ends. The paths are drawn in
                    ' coordinates relative to RectEnv's corner, hence the translation that
                    ' follows.
                    GestisciAppEnvelope(pBox_AppEnvelope, perf, RectEnv)


                    e.Graphics.TranslateTransform(RectEnv.X, RectEnv.Y)
                    ' The clip becomes the intersection of all gbCampo paths: path 0 sets it and
                    ' each later path narrows it. GDI+ keeps the clip fixed on the device, so
                    ' after ResetTransform the gray fill of RectEnv in page coordinates paints
                    ' only that common area.
                    If Not IsNothing(gbCampo) Then
                        e.Graphics.SetClip(gbCampo.Item(0))
                        For bt = 1 To gbCampo.Count - 1
                            ' IntersectClip merges the region into the Graphics clip, so each
                            ' temporary Region can be disposed straight away.
                            Dim regioneCampo As New Region(gbCampo(bt))

                            e.Graphics.IntersectClip(regioneCampo)
                            regioneCampo.Dispose()

                        Next
                        e.Graphics.ResetTransform()
                        e.Graphics.FillRectangle(Brushes.LightGray, RectEnv)
                        ' The clip must be cleared before the coloured areas and outlines, which
                        ' are drawn unclipped, again relative to RectEnv.
                        e.Graphics.ResetClip()
                        e.Graphics.TranslateTransform(RectEnv.X, RectEnv.Y)
                        ' Inside this compressor-only branch the Not gbIsAirCondUnit test always
                        ' passes. It only matters in the group 4 copy of this block, where it
                        ' always fails.
                        If Not IsNothing(gbCampoCooling) And Not frmMainScreen.gbIsAirCondUnit Then
                            For bt = 0 To gbCampoCooling.Count - 1
                                e.Graphics.FillPath(Brushes.LightSteelBlue, gbCampoCooling(bt))
                            Next
                        End If
                        If Not IsNothing(gbCampoOnlyCooling) And Not frmMainScreen.gbIsAirCondUnit Then
                            For bt = 0 To gbCampoOnlyCooling.Count - 1
                                ' Model definition 158 gets WhiteSmoke areas outlined in black
                                ' instead of solid SteelBlue fills; that branch also resets the
                                ' pen width and colour it uses.
                                If frmMainScreen.Compressori.ModelDef = 158 Then
                                    e.Graphics.FillPath(Brushes.WhiteSmoke, gbCampoOnlyCooling(bt))
                                    PenBlack.Width = 2
                                    PenBlack.Color = Color.Black
                                    e.Graphics.DrawPath(PenBlack, gbCampoOnlyCooling(bt))
                                Else
                                    e.Graphics.FillPath(Brushes.SteelBlue, gbCampoOnlyCooling(bt))
                                End If
                            Next
                        End If
                        ' The pen is reset because the branch above may have changed it. The
                        ' gbCampo outlines are drawn after every fill so they stay on top.
                        PenBlack.Color = Color.Black
                        PenBlack.Width = 2
                        PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                        For bt = 0 To gbCampo.Count - 1
                            e.Graphics.DrawPath(PenBlack, gbCampo(bt))
                        Next
                    End If

                    ' The grid is drawn as thin 0.5-wide dashed lines over the filled areas.
                    PenBlack.Width = 0.5
                    PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                    If Not IsNothing(gbGriglia) Then
                        For bt = 0 To gbGriglia.Count - 1
                            e.Graphics.DrawPath(PenBlack, gbGriglia(bt))
                        Next
                    End If

                    PenBlack.Width = 2
                    PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                    ' Paths 0, 1 and 2 get purple dash-dot, green dashed and brown dash-dot-dot.
                    ' Only those three indices set a style, so a fourth or later path keeps the
                    ' brown pattern. DashPattern lengths are multiples of the pen width, so with
                    ' width 2 the dash of 5 is 10 units long.
                    If Not IsNothing(gbLineeParzializzazione) Then
                        For bt = 0 To gbLineeParzializzazione.Count - 1
                            If bt = 0 Then
                                PenBlack.Color = Color.Purple
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            If bt = 1 Then
                                PenBlack.Color = Color.Green
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F}
                            End If
                            If bt = 2 Then
                                PenBlack.Color = Color.Brown
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            e.Graphics.DrawPath(PenBlack, gbLineeParzializzazione(bt))
                        Next
                    End If


                    ' Every string except the last is filled as a glyph path at its stored
                    ' position. The last one gets RotateTransform(270) and
                    ' TranslateTransform(-Height / 2, 8), both prepended to the RectEnv offset. A
                    ' path point (0, 0) therefore lands at (8, Height / 2) relative to RectEnv,
                    ' and the text runs upward from mid-height.
                    If Not IsNothing(gbStringhe) Then
                        PenBlack.Width = 1
                        For bt = 0 To gbStringhe.Count - 2
                            e.Graphics.FillPath(Brushes.Black, gbStringhe(bt))
                        Next
                        e.Graphics.RotateTransform(270)

                        e.Graphics.TranslateTransform(-RectEnv.Height / 2, 8)
                        e.Graphics.FillPath(Brushes.Black, gbStringhe.Last)
                        e.Graphics.ResetTransform()
                    End If

                    ' The RectEnv offset is applied again because the rotated string needed a full
                    ' ResetTransform.
                    e.Graphics.TranslateTransform(RectEnv.X, RectEnv.Y)
                    PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                    ' Legend items appear only for a single compressor. The first Count - 1
                    ' strings are filled only when partial-load lines exist. After the loop bt
                    ' equals Count - 1, because VB leaves the counter one step past its last pass,
                    ' so gbStringheLegenda(bt) is the same final string that the ElseIf draws with
                    ' Last.
                    If Not IsNothing(gbStringheLegenda) And Not IsNothing(gbLineeParzializzazione) And gbIsSingleComp Then
                        PenBlack.Width = 1
                        For bt = 0 To gbStringheLegenda.Count - 2
                            If gbLineeParzializzazione.Count > 0 Then e.Graphics.FillPath(Brushes.Black, gbStringheLegenda(bt))
                        Next
                        If gbCampoCooling.Count > 0 And Not frmMainScreen.gbIsAirCondUnit Then
                            e.Graphics.FillPath(Brushes.Black, gbStringheLegenda(bt))
                        ElseIf gbCampoOnlyCooling.Count > 0 And Not frmMainScreen.gbIsAirCondUnit Then
                            e.Graphics.FillPath(Brushes.Black, gbStringheLegenda.Last)
                        End If
                    End If

                    PenBlack.Width = 2
                    PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                    ' Legend samples reuse the partial-load colours by index, so sample n matches
                    ' path n; they are drawn only when partial-load paths exist.
                    If Not IsNothing(gbLineeLegenda) And Not IsNothing(gbLineeParzializzazione) And gbIsSingleComp Then
                        For bt = 0 To gbLineeLegenda.Count - 1
                            If bt = 0 Then
                                PenBlack.Color = Color.Purple
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            If bt = 1 Then
                                PenBlack.Color = Color.Green
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F}
                            End If
                            If bt = 2 Then
                                PenBlack.Color = Color.Brown
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            If gbLineeParzializzazione.Count > 0 Then e.Graphics.DrawPath(PenBlack, gbLineeLegenda(bt))
                        Next
                    End If


                    ' Disegno rettangoli legenda
                    If Not frmMainScreen.gbIsAirCondUnit Then
                        PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                        PenBlack.Width = 1
                        ' The legend rectangles take the same LightSteelBlue as the cooling areas
                        ' and are filled only when at least one cooling area exists.
                        If Not IsNothing(gbRettangoliLegenda) And gbIsSingleComp Then
                            For bt = 0 To gbRettangoliLegenda.Count - 1
                                If gbCampoCooling.Count > 0 Then e.Graphics.FillPath(Brushes.LightSteelBlue, gbRettangoliLegenda(bt))
                            Next
                        End If
                    End If

                    ' The selected operating point is outlined and filled in red last, so it sits
                    ' above everything else in the envelope.
                    If Not IsNothing(gbPuntoSelezionato) Then
                        PenBlack.Color = Color.Red
                        e.Graphics.DrawPath(PenBlack, gbPuntoSelezionato)
                        e.Graphics.FillPath(Brushes.Red, gbPuntoSelezionato)
                    End If

                    ' After the second GestisciAppEnvelope call, the transform is cleared so the
                    ' text column is drawn in page coordinates.
                    GestisciAppEnvelope(pBox_AppEnvelope, perf)
                    e.Graphics.ResetTransform()


                    ' The text column starts at 19/30 of the row width and may use the remaining
                    ' 11/30; with a 710 row that is x = a_x + 449.67 and a limit of 260.33. y was
                    ' never moved past the envelope, so this column begins 5 * w = 70 units below
                    ' the envelope's top edge, beside it.
                    sz = Size.Round(e.Graphics.MeasureString(lbl_title_Ref.Text, FontTitle1, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                    Temp2 = lbl_title_Ref.Text
                    y += 5 * w
                    ' Text wider than the column is passed through StringACapo with 40 and
                    ' FontTitle1, and that branch adds one extra w to y.
                    If sz.Width > (a_X2 - a_x) * 11 / 30 Then
                        e.Graphics.DrawString(StringACapo(Temp2, 40, FontTitle1, True), FontTitle1, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                        y += w
                    Else
                        e.Graphics.DrawString(Temp2, FontTitle1, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                    End If

                    y += 2 * w
                    ' lbl_conditions_ref is printed one line-feed-separated piece at a time. Each
                    ' piece is measured on its own, so only over-wide pieces go through
                    ' StringACapo, and each still advances y by at least w.
                    For bt = 0 To lbl_conditions_ref.Text.Split(vbLf).Count - 1
                        Temp2 = lbl_conditions_ref.Text.Split(vbLf)(bt)
                        sz = Size.Round(e.Graphics.MeasureString(Temp2, FontTitle0, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        If sz.Width > (a_X2 - a_x) * 11 / 30 Then
                            e.Graphics.DrawString(StringACapo(Temp2, 40, FontTitle1, True), FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                            y += w
                        Else
                            e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                        End If


                        y += w
                    Next

                    ' The certificate title is placed 2.5 * w (35 units, given the even rounding)
                    ' below the conditions; the group 4 copy uses 4 * w.
                    y += 2.5 * w
                    e.Graphics.DrawString(lbl_cert_title.Text, FontTitle1, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))
                    y += 2 * w
                    For bt = 0 To lbl_cert.Text.Split(vbLf).Count - 1
                        Temp2 = lbl_cert.Text.Split(vbLf)(bt)
                        sz = Size.Round(e.Graphics.MeasureString(Temp2, FontTitle0, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        If sz.Width > (a_X2 - a_x) * 11 / 30 Then
                            e.Graphics.DrawString(StringACapo(Temp2, 40, FontTitle1, True), FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))
                            y += w
                        Else
                            e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))
                        End If

                        y += w
                    Next
                End If
            End If
            ' Group 1 counts as empty when ck_tech, ck_sound and ck_coup are clear, and ck_lim is
            ' either clear or belongs to an air conditioning unit. An empty group advances
            ' gbIndexGroup inside this call, so the If below draws the next section on this same
            ' page. Otherwise the page is counted, and the group moves on at the end of the
            ' handler.
            If (frm_printTech.ck_tech.Checked = False) And (frm_printTech.ck_sound.Checked = False) And _
               (frm_printTech.ck_coup.Checked = False) And _
               ((frm_printTech.ck_lim.Checked = False) Or _
                ((frm_printTech.ck_lim.Checked = True) And (frmMainScreen.gbIsAirCondUnit = True))) _
               Then
                gbIndexGroup += 1
            Else
                gbIndexPage += 1
            End If
        End If

        ' FINE GRUPPO TECNOLOGIA


        ' GRUPPO DIMENSIONI

        If gbIndexGroup = 2 Then
            ' With ck_dim clear the whole group is passed over in this call. The Else at the end
            ' advances gbIndexGroup, so the next section draws here.
            If frm_printTech.ck_dim.Checked = True Then

                y += (w)

                'Figura Alta

                If aggiungiPag = False Then


                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                    e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(113) & ":", FontTitle1Big, Brushes.White, a_x, y)
                    y += (18 + 0.5 * w)
                    Dim x As Double
                    ' The scale factor fits ImgHigh to the full row width and to two thirds of the
                    ' height left above a_Y2, whichever is tighter. For example, at width 710, y =
                    ' 251 and a_Y2 = 1014, a 1000 x 800 image gives min(0.71, 508.67 / 800) =
                    ' 0.636, or about 636 x 509, centred at a_x + 37.
                    x = (Math.Min((((a_X2 - a_x) / ImgHigh.Width)), ((a_Y2 - y) * 2 / 3) / ImgHigh.Height))

                    ' This first rectangle uses the two-thirds scale. It is replaced below when
                    ' the figure needs a page of its own: more than 32 legend rows, or a
                    ' width/height ratio under 0.9, such as 800 x 1000 giving 0.8.
                    RectOriginDraw = New Rectangle( _
                        ((a_X2 - a_x) - ImgHigh.Width * x) \ 2 + a_x, _
                        y, _
                        ImgHigh.Width * x, _
                        ImgHigh.Height * x)

                    'Se è presente una seconda figura che modifica l'ingombro o altezze varie sposto alla pagina sucessiva.
                    If tblLegend.RowCount > 32 Or ImgHigh.Width / ImgHigh.Height < 0.9 Then

                        'Se ci troviamo nella prima immagine (abbassamento superiore) prendo il valore seguente
                        x = (Math.Min((((a_X2 - a_x) / ImgHigh.Width)), (a_Y2 - w - y) / ImgHigh.Height))
                        ' On the split page the scale uses all the height down to a_Y2 - w.
                        ' gbTotPage grows by one for the extra page and gbIndexPage counts this
                        ' one. aggiungiPag = True skips the legend block below and blocks the
                        ' group advance at the end, so the next call re-enters group 2 and prints
                        ' the legend.
                        RectOriginDraw = New Rectangle( _
                            ((a_X2 - a_x) - ImgHigh.Width * x) \ 2 + a_x, y, _
                            ImgHigh.Width * x, _
                            ImgHigh.Height * x)

                        gbTotPage += 1
                        aggiungiPag = True

                        gbIndexPage += 1

                        ' When gbIsAirCondUnit is set or is2stageECO > 0, box_DrawingsOption index
                        ' 1 picks ImgHigh and any other index picks ImgHigh2. The rectangle is
                        ' sized from ImgHigh's dimensions in both cases.
                        If frmMainScreen.gbIsAirCondUnit Or is2stageECO > 0 Then

                            If (box_DrawingsOption.SelectedIndex = 1) Then
                                e.Graphics.DrawImage(ImgHigh, RectOriginDraw)
                            Else
                                e.Graphics.DrawImage(ImgHigh2, RectOriginDraw)
                            End If
                        Else
                            e.Graphics.DrawImage(ImgHigh, RectOriginDraw)
                        End If


                    Else

                        If frmMainScreen.gbIsAirCondUnit Or is2stageECO > 0 Then

                            If (box_DrawingsOption.SelectedIndex = 1) Then
                                e.Graphics.DrawImage(ImgHigh, RectOriginDraw)
                            Else
                                e.Graphics.DrawImage(ImgHigh2, RectOriginDraw)
                            End If

                        Else
                            e.Graphics.DrawImage(ImgHigh, RectOriginDraw)
                        End If

                        ' No split, so y steps 18 below the figure's top, aggiungiPag stays False
                        ' and the legend follows on this page.
                        y += (18)
                        aggiungiPag = False

                    End If
                Else
                    ' This is the continuation page after a split. Clearing aggiungiPag lets the
                    ' legend print now and lets the group advance at the end. RectOriginDraw is
                    ' still the empty default here, so its Height adds 0 to y below.
                    aggiungiPag = False
                End If

                    If aggiungiPag = False Then


                        'Figura Assiale

                        If frmMainScreen.gbIsAirCondUnit = False Then

                            ' When no 2D drawing is named (ComboManuals.Drawing2D for compressors,
                            ' the selected unit's Drawing2D otherwise), y is pulled back by the
                            ' figure height plus w + 18. After the additions below, the legend bar
                            ' then starts where the figure began. Example: a figure at 251, 509
                            ' high, leaves y at 269, which becomes -272, then 251. With a drawing
                            ' named, y instead ends at 269 + 509 + 14 = 792.
                            If ComboManuals.Drawing2D = "" Then
                                y = y - (RectOriginDraw.Height + w + 18)

                            End If
                        Else
                            If frmMainScreen.gbUnitàCondensantiAria(frmMainScreen.box_Unit.SelectedIndex).Drawing2D = "" Then
                                y = y - (RectOriginDraw.Height + w + 18)
                            End If


                        End If

                        y += (RectOriginDraw.Height)
                        y += w

                        e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                        e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(187) & ":", FontTitle1Big, Brushes.White, a_x, y)

                        y += 18

                        ' Only rows visible in tblLegend are copied, as {column 0, column 1}
                        ' pairs, so hidden rows neither print nor count toward the two-column
                        ' split.
                        Dim arrTables As New List(Of String())

                        For bt = 0 To tblLegend.Rows.Count - 1
                            If tblLegend.Rows(bt).Visible = True Then
                                Dim arrNewTable() As String = {tblLegend(0, bt).Value, tblLegend(1, bt).Value}

                                arrTables.Add(arrNewTable)
                            End If
                        Next
                        'Gestione scomparsa voci according to version
                        If is2stageECO > 0 Then
                            ' The list is scanned from the end, so removals never shift rows still
                            ' to be visited. The key is the text of column 0 before its first
                            ' space. With is2stageECO = 1, rows keyed LI:, LO:, SC: or 19: are
                            ' removed, and with 2 the row keyed 18: is removed. Reaching an 18:
                            ' row ends the scan either way, so only rows after it are ever
                            ' candidates.
                            For bt = arrTables.Count - 1 To 0 Step -1
                                Dim chiave As String = arrTables(bt)(0).Split(" ")(0)
                                If chiave = "LI:" OrElse chiave = "LO:" OrElse chiave = "SC:" OrElse chiave = "19:" Then
                                    If is2stageECO = 1 Then
                                        arrTables.Remove(arrTables(bt))
                                    End If
                                ElseIf chiave = "18:" Then
                                    If is2stageECO = 2 Then
                                        arrTables.Remove(arrTables(bt))
                                    End If
                                    Exit For
                                End If
                            Next
                        End If

                        Dim sc As Integer
                        ' The number of rows in the left half is the ceiling of count / 2: (n Mod
                        ' 2 > 0) is True, which is -1 in VB, so negating and taking Abs gives 1.
                        ' For 7 rows that is 3 + 1 = 4, so rows 0-3 go left and 4-6 right, and the
                        ' fourth line has no right cell. For 0 rows nothing but the closing rule
                        ' is drawn.
                        sc = Math.Floor((arrTables.Count) / 2) + Math.Abs(-(arrTables.Count Mod 2 > 0))


                        For bt = 0 To sc - 1
                            e.Graphics.DrawString(arrTables(bt)(0), FontTitle0, Brushes.Black, a_x, y)
                            ' Left values are right-aligned DimSezTab before the centre, and
                            ' right-hand labels start DimSezTab after it, leaving a 20-unit gutter
                            ' between the halves.
                            e.Graphics.DrawString(arrTables(bt)(1), FontTitle0, Brushes.Black, a_xm - DimSezTab, y, sf)
                            If (bt + sc <= arrTables.Count - 1) Then
                                e.Graphics.DrawString(arrTables(bt + sc)(0), FontTitle0, Brushes.Black, a_xm + DimSezTab, y)
                                e.Graphics.DrawString(arrTables(bt + sc)(1), FontTitle0, Brushes.Black, a_X2, y, sf)
                            End If

                            y += w

                            e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Next

                        e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)

                        ' The page is counted only when the legend prints; the split page was
                        ' already counted above.
                        gbIndexPage += 1

                    End If

            Else
                gbIndexGroup += 1
            End If
        End If
        ' FINE GRUPPO DIMENSIONI


        ' GRUPPO P&I
        If gbIndexGroup = 3 Then

            ' Same bar and image fitting as the dimensional figure, with the scale taken from
            ' ImgSystem: full row width, or two thirds of the remaining height if that is tighter.
            If frm_printTech.ck_PI.Checked Then
                y += (w)


                e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(504) & ":", FontTitle1Big, Brushes.White, a_x, y)
                y += (18 + 0.5 * w)

                With frmMainScreen

                    Dim x As Double
                    x = (Math.Min((((a_X2 - a_x) / .ImgSystem.Width)), ((a_Y2 - y) * 2 / 3) / .ImgSystem.Height))
                    RectOriginDraw = New Rectangle( _
                        ((a_X2 - a_x) - .ImgSystem.Width * x) \ 2 + a_x, _
                        y, _
                        .ImgSystem.Width * x, _
                        .ImgSystem.Height * x)
                    e.Graphics.DrawImage(.ImgSystem, RectOriginDraw)

                    ' Overlay positions are given in pBox_PI pixel coordinates. conv scales x by
                    ' the rendered width over the picture box width, and convH scales y against a
                    ' fixed reference height of 330. A 600-wide picture box rendered 450 wide
                    ' gives conv = 0.75, so an x offset of 360 becomes 270.
                    Dim conv As Double = RectOriginDraw.Width / .pBox_PI.Width
                    Dim convH As Double = RectOriginDraw.Height / 330

                    'Tamb
                    Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.Tasp), 1) & " " & .gbUM(5).Unità
                    ' Each value is converted through the matching gbUM entry's CustomUM, rounded
                    ' to one decimal (two for the two lower values), suffixed with its unit text
                    ' and drawn at a fixed picture coordinate.
                    e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 360 * conv, RectOriginDraw.Y + 208 * convH))
                    ' TransMode 0 prints one temperature at (185, 6). Any other mode prints the
                    ' Pgc pressure in the gbUM(7) unit at (180, 6) and TgcOut at (95, 42).
                    If .Ciclo.PTotalComp.TransMode = 0 Then
                        'Tc
                        Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.Tc), 1) & " " & .gbUM(5).Unità
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 185 * conv, RectOriginDraw.Y + 6 * convH))
                    Else
                        'Pgc
                        Txt = Math.Round(.gbUM(7).CustomUM(.Ciclo.PTotalComp.Pgc), 1) & " " & .gbUM(7).Unità
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 180 * conv, RectOriginDraw.Y + 6 * convH))
                        'Tcout
                        Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.TgcOut), 1) & " " & .gbUM(5).Unità
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 95 * conv, RectOriginDraw.Y + 42 * convH))
                    End If
                    'Te
                    Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.Te), 2) & " " & .gbUM(5).Unità
                    e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 189 * conv, RectOriginDraw.Y + 303 * convH))
                    'Tdis
                    Txt = Math.Round(.gbUM(5).CustomUM(LibreriaRefrigerante.T_D(.Ciclo.PTotalComp.Refrigerant, .Ciclo.PTotalComp.pEvap * 100000#) - 273.15 + .Ciclo.PTotalComp.EvOH), 2) & " " & .gbUM(5).Unità
                    ' This value is computed, not read. LibreriaRefrigerante.T_D is called with
                    ' the refrigerant and pEvap × 100000, 273.15 is subtracted to go from kelvin
                    ' to degrees Celsius, and EvOH is added, all before unit conversion.
                    e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 279 * conv, RectOriginDraw.Y + 300 * convH))

                    ' If ErrorCode is set, only "n/a" is printed, at (362, 107). With positive oil
                    ' cooling capacity, the maximum oil temperature goes at (360, 107) and the
                    ' cooler outlet temperature at (230, 150); "n/a" goes at (250, 150) when
                    ' frm_info's tblPerformanceDetails has other than one column. Without oil
                    ' cooling, Tdis_FS or "n/a" goes at (360, 107) under the same column test.
                    If .Ciclo.PTotalComp.ErrorCode = "" Then


                        If .Ciclo.PTotalComp.OilCoolingCapacity_FS > 0 Then
                            'Temperatura max. Olio
                            Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.OilMaxTemp), 1) & " " & .gbUM(5).Unità
                            e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 360 * conv, RectOriginDraw.Y + 107 * convH))
                            If frm_info.tblPerformanceDetails.ColumnCount = 1 Then
                                'Temperatura uscita Olio
                                Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.OilCoolerOutletTemp_FS), 1) & " " & .gbUM(5).Unità
                                e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 230 * conv, RectOriginDraw.Y + 150 * convH))
                            Else
                                Txt = "n/a"
                                e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 250 * conv, RectOriginDraw.Y + 150 * convH))
                            End If
                        Else
                            If frm_info.tblPerformanceDetails.ColumnCount = 1 Then
                                Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.Tdis_FS), 1) & " " & .gbUM(5).Unità
                                e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 360 * conv, RectOriginDraw.Y + 107 * convH))
                            Else
                                Txt = "n/a"
                                e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 360 * conv, RectOriginDraw.Y + 107 * convH))
                            End If
                        End If

                    Else
                        Txt = "n/a"
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 362 * conv, RectOriginDraw.Y + 107 * convH))

                    End If


                    ' With ud_SC_Eco visible, three values are placed. The first is T_B at pCond ×
                    ' 100000, less 273.15 and less SC, at (5, 219); then TEco_Sat at (130, 195)
                    ' and Tliq at (83, 297). Otherwise, in TransMode 0, only Tliq is printed, at
                    ' the (5, 219) spot.
                    If .ud_SC_Eco.Visible = True Then
                        'SC
                        Txt = Math.Round(.gbUM(5).CustomUM(LibreriaRefrigerante.T_B(.Ciclo.PTotalComp.Refrigerant, .Ciclo.PTotalComp.pCond * 100000#) - 273.15 - .Ciclo.PTotalComp.SC), 1) & " " & .gbUM(5).Unità
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 5 * conv, RectOriginDraw.Y + 219 * convH))
                        'TecoSat
                        Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.TEco_Sat), 1) & " " & .gbUM(5).Unità
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 130 * conv, RectOriginDraw.Y + 195 * convH))
                        'Tliq
                        Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.Tliq), 1) & " " & .gbUM(5).Unità
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 83 * conv, RectOriginDraw.Y + 297 * convH))
                    ElseIf .Ciclo.PTotalComp.TransMode = 0 Then
                        'Tliq
                        Txt = Math.Round(.gbUM(5).CustomUM(.Ciclo.PTotalComp.Tliq), 1) & " " & .gbUM(5).Unità
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + 5 * conv, RectOriginDraw.Y + 219 * convH))
                    End If

                    ' Air conditioning units get a caption and ud_Ta's value centred in the middle
                    ' of the picture. sf is switched to Center/Center for this and stays that way
                    ' for the rest of the page.
                    If .gbIsAirCondUnit = True Then
                        'Ta
                        Txt = .gbDizionario.Desc2(199) & vbCrLf & _
                              Math.Round(.ud_Ta.Value, 2) & " " & .gbUM(5).Unità
                        sf.LineAlignment = StringAlignment.Center
                        sf.Alignment = StringAlignment.Center
                        e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + RectOriginDraw.Width / 2, RectOriginDraw.Y + RectOriginDraw.Height / 2), sf)
                    End If
                End With
                ' y moves to the picture's bottom edge, where the closing rule is drawn.
                y += RectOriginDraw.Height
                e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)


                gbIndexPage += 1


            Else
                gbIndexGroup += 1
            End If
        End If
        ' FINE GRUPPO P&I


        ' GRUPPO LIMITI
        If gbIndexGroup = 4 Then
            'stampa tabella limiti

            If frmMainScreen.gbIsAirCondUnit = True Then
                ' For air conditioning units the envelope is drawn here instead of in group 1. The
                ' drawing mirrors that block, except that the bar adds only 18, the certificate
                ' title gets 4 * w above it instead of 2.5 * w, and y is set to the envelope's
                ' bottom at the end.
                If frm_printTech.ck_lim.Checked = True Then

                    y += (w)
                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                    e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(177) & ":", FontTitle1Big, Brushes.White, a_x, y)
                    y += 18

                    PenBlack.Color = Color.Black
                    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                    PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                    PenBlack.Width = 2

                    Dim RectEnv As Rectangle = New Rectangle(a_x, y, a_x + ((a_X2 - a_x) * 2 / 3) - a_x, Math.Min(((a_X2 - a_x) * 2 / 3), a_Y2 - w - y))

                    GestisciAppEnvelope(pBox_AppEnvelope, perf, RectEnv)

                    e.Graphics.TranslateTransform(RectEnv.X, RectEnv.Y)
                    If Not IsNothing(gbCampo) Then
                        e.Graphics.SetClip(gbCampo.Item(0))
                        For bt = 1 To gbCampo.Count - 1
                            Dim regioneCampo As New Region(gbCampo(bt))

                            e.Graphics.IntersectClip(regioneCampo)
                            regioneCampo.Dispose()

                        Next
                        e.Graphics.ResetTransform()
                        e.Graphics.FillRectangle(Brushes.LightGray, RectEnv)
                        e.Graphics.ResetClip()
                        e.Graphics.TranslateTransform(RectEnv.X, RectEnv.Y)
                        ' In this air-conditioning-only branch every Not gbIsAirCondUnit test
                        ' fails. The cooling fills, the last legend string and the legend
                        ' rectangles are therefore left out, and only the gray common area,
                        ' outlines, grid, partial-load lines and strings appear.
                        If Not IsNothing(gbCampoCooling) And Not frmMainScreen.gbIsAirCondUnit Then
                            For bt = 0 To gbCampoCooling.Count - 1
                                e.Graphics.FillPath(Brushes.LightSteelBlue, gbCampoCooling(bt))
                            Next
                        End If
                        If Not IsNothing(gbCampoOnlyCooling) And Not frmMainScreen.gbIsAirCondUnit Then
                            For bt = 0 To gbCampoOnlyCooling.Count - 1
                                If frmMainScreen.Compressori.ModelDef = 158 Then
                                    e.Graphics.FillPath(Brushes.WhiteSmoke, gbCampoOnlyCooling(bt))
                                    PenBlack.Width = 2
                                    PenBlack.Color = Color.Black
                                    e.Graphics.DrawPath(PenBlack, gbCampoOnlyCooling(bt))
                                Else
                                    e.Graphics.FillPath(Brushes.SteelBlue, gbCampoOnlyCooling(bt))
                                End If
                            Next
                        End If
                        PenBlack.Color = Color.Black
                        PenBlack.Width = 2
                        PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                        For bt = 0 To gbCampo.Count - 1
                            e.Graphics.DrawPath(PenBlack, gbCampo(bt))
                        Next
                    End If


                    PenBlack.Width = 0.5
                    PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                    If Not IsNothing(gbGriglia) Then
                        For bt = 0 To gbGriglia.Count - 1
                            e.Graphics.DrawPath(PenBlack, gbGriglia(bt))
                        Next
                    End If

                    PenBlack.Width = 2
                    PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                    If Not IsNothing(gbLineeParzializzazione) Then
                        For bt = 0 To gbLineeParzializzazione.Count - 1
                            If bt = 0 Then
                                PenBlack.Color = Color.Purple
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            If bt = 1 Then
                                PenBlack.Color = Color.Green
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F}
                            End If
                            If bt = 2 Then
                                PenBlack.Color = Color.Brown
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            e.Graphics.DrawPath(PenBlack, gbLineeParzializzazione(bt))
                        Next
                    End If


                    If Not IsNothing(gbStringhe) Then
                        PenBlack.Width = 1
                        For bt = 0 To gbStringhe.Count - 2
                            e.Graphics.FillPath(Brushes.Black, gbStringhe(bt))
                        Next
                        e.Graphics.RotateTransform(270)

                        e.Graphics.TranslateTransform(-RectEnv.Height / 2, 8)
                        e.Graphics.FillPath(Brushes.Black, gbStringhe.Last)
                        e.Graphics.ResetTransform()
                    End If


                    e.Graphics.TranslateTransform(RectEnv.X, RectEnv.Y)
                    PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                    If Not IsNothing(gbStringheLegenda) And Not IsNothing(gbLineeParzializzazione) And gbIsSingleComp Then
                        PenBlack.Width = 1
                        For bt = 0 To gbStringheLegenda.Count - 2
                            If gbLineeParzializzazione.Count > 0 Then e.Graphics.FillPath(Brushes.Black, gbStringheLegenda(bt))
                        Next
                        If gbCampoCooling.Count > 0 And Not frmMainScreen.gbIsAirCondUnit Then
                            e.Graphics.FillPath(Brushes.Black, gbStringheLegenda(bt))
                        ElseIf gbCampoOnlyCooling.Count > 0 And Not frmMainScreen.gbIsAirCondUnit Then
                            e.Graphics.FillPath(Brushes.Black, gbStringheLegenda.Last)
                        End If
                    End If


                    PenBlack.Width = 2
                    PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                    If Not IsNothing(gbLineeLegenda) And Not IsNothing(gbLineeParzializzazione) And gbIsSingleComp Then
                        For bt = 0 To gbLineeLegenda.Count - 1
                            If bt = 0 Then
                                PenBlack.Color = Color.Purple
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            If bt = 1 Then
                                PenBlack.Color = Color.Green
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F}
                            End If
                            If bt = 2 Then
                                PenBlack.Color = Color.Brown
                                PenBlack.DashStyle = Drawing2D.DashStyle.Dash
                                PenBlack.DashPattern = New Single() {5.0F, 3.0F, 1.0F, 3.0F, 1.0F, 3.0F}
                            End If
                            If gbLineeParzializzazione.Count > 0 Then e.Graphics.DrawPath(PenBlack, gbLineeLegenda(bt))
                        Next
                    End If


                    ' Disegno rettangoli legenda
                    If Not frmMainScreen.gbIsAirCondUnit Then
                        PenBlack.DashStyle = Drawing2D.DashStyle.Solid
                        PenBlack.Width = 1
                        If Not IsNothing(gbRettangoliLegenda) And gbIsSingleComp Then
                            For bt = 0 To gbRettangoliLegenda.Count - 1
                                If gbCampoCooling.Count > 0 Then e.Graphics.FillPath(Brushes.LightSteelBlue, gbRettangoliLegenda(bt))
                            Next
                        End If
                    End If

                    If Not IsNothing(gbPuntoSelezionato) Then
                        PenBlack.Color = Color.Red
                        e.Graphics.DrawPath(PenBlack, gbPuntoSelezionato)
                        e.Graphics.FillPath(Brushes.Red, gbPuntoSelezionato)
                    End If

                    GestisciAppEnvelope(pBox_AppEnvelope, perf)
                    e.Graphics.ResetTransform()

                    sz = Size.Round(e.Graphics.MeasureString(lbl_title_Ref.Text, FontTitle1, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))

                    Temp2 = lbl_title_Ref.Text

                    y += 5 * w
                    If sz.Width > (a_X2 - a_x) * 11 / 30 Then
                        e.Graphics.DrawString(StringACapo(Temp2, 40, FontTitle1, True), FontTitle1, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                        y += w
                    Else
                        e.Graphics.DrawString(Temp2, FontTitle1, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                    End If

                    y += 2 * w
                    For bt = 0 To lbl_conditions_ref.Text.Split(vbLf).Count - 1
                        Temp2 = lbl_conditions_ref.Text.Split(vbLf)(bt)
                        sz = Size.Round(e.Graphics.MeasureString(Temp2, FontTitle0, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        If sz.Width > (a_X2 - a_x) * 11 / 30 Then
                            e.Graphics.DrawString(StringACapo(Temp2, 40, FontTitle1, True), FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                            y += w
                        Else
                            e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))
                        End If
                        y += w
                    Next

                    y += 4 * w
                    e.Graphics.DrawString(lbl_cert_title.Text, FontTitle1, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))
                    y += 2 * w
                    For bt = 0 To lbl_cert.Text.Split(vbLf).Count - 1
                        Temp2 = lbl_cert.Text.Split(vbLf)(bt)
                        sz = Size.Round(e.Graphics.MeasureString(Temp2, FontTitle0, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        If sz.Width > (a_X2 - a_x) * 11 / 30 Then
                            e.Graphics.DrawString(StringACapo(Temp2, 40, FontTitle1, True), FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))

                            y += w
                        Else
                            e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, New PointF(a_x + (a_X2 - a_x) * 19 / 30, y))
                        End If

                        y += w
                    Next

                    ' This step is superseded just below, where y jumps to RectEnv.Bottom, so the
                    ' length of the text column never affects where the characteristics table
                    ' starts.
                    y += w
                    ' Moves y to the bottom of the printed envelope.
                    y = RectEnv.Bottom

                End If
            End If

            ' ck_char prints the polynomial tables for compressors and air conditioning units
            ' alike, directly below whatever this group has drawn so far.
            If frm_printTech.ck_char.Checked = True Then


                y += w

                ' Family key 157 skips the standard tblPoly_EN table and goes straight to the
                ' custom table further down.
                If frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").key <> 157 Then
                    With frmMainScreen

                        Dim Compressore As Compressor

                        e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                        ' For compressors the bar names gbNomeComp; for air conditioning units it
                        ' names the compressor found at gbComp in the unit's compressor list.
                        If .gbIsAirCondUnit = False Then
                            'Poly
                            Compressore = .Compressori(gbComp, "index")
                            e.Graphics.DrawString(lbl_title.Text.Replace(":", "") & " for " & gbNomeComp & ":", FontTitle1Big, Brushes.White, a_x, y)
                        Else
                            Compressore = .gbUnitàCondensantiAria.Compressori(gbComp, "index")
                            e.Graphics.DrawString(lbl_title.Text.Replace(":", "") & " for " & Compressore.CName & ":", FontTitle1Big, Brushes.White, a_x, y)
                        End If

                        y += 18
                        e.Graphics.DrawString(lbl_legendSD.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)
                        e.Graphics.DrawString(lbl_legend.Text.Replace(":", ""), FontTitle0, Brushes.Black, a_x, y)
                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        'Gestione refrigerante
                        e.Graphics.DrawString(.gbDizionario.Desc2(44), FontTitle0, Brushes.Black, a_x, y)
                        e.Graphics.DrawString(.Ciclo.PTotalComp.Refrigerant, FontTitle0, Brushes.Black, a_X2, y, sf)

                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        ' lbl_Tamb, lbl_Tasp, lbl_SC and lbl_Freq hold caption=value text: the
                        ' part before = is printed at a_x and the part after is right-aligned at
                        ' a_X2. A label without = makes index 1 throw. Only the SC row sits inside
                        ' Try, where the exception is swallowed and that row's y advance is
                        ' skipped.
                        Temp2 = lbl_Tamb.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_Tamb.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)


                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Temp2 = lbl_Tasp.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_Tasp.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)


                        y += w
                        Try

                            e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                            Temp2 = lbl_SC.Text.Split("=")(0)
                            e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                            Temp2 = lbl_SC.Text.Split("=")(1)
                            e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)


                            y += w
                        Catch ex As Exception

                        End Try

                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Temp2 = lbl_Freq.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_Freq.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)

                        y += w
                        e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)

                        ' A half row of space separates the condition rows from the coefficient
                        ' grid.
                        y += 0.5 * w

                        ' Headers print on three lines. Each header is split on whitespace and
                        ' resized to four slots, so words 0-2 can always be indexed: "Power [kW]"
                        ' fills slots 0 and 1 and leaves slot 2 as Nothing.
                        For j = 0 To 2
                            For i = 0 To tblPoly_EN.Columns.Count - 1
                                Dim arrTemp() As String = tblPoly_EN.Columns(i).HeaderText.Split()
                                ReDim Preserve arrTemp(3)
                                ' Column 0 is left-aligned from a_x, and column i > 0 is
                                ' right-aligned on a_x + width × (i + 1) / 7. Column 0 thus gets
                                ' two sevenths, and up to six value columns fit. With a 700 row,
                                ' column 1 ends at a_x + 200 and column 6 at a_X2.
                                If i = 0 Then
                                    sf.Alignment = StringAlignment.Near
                                    e.Graphics.DrawString(arrTemp(j), FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / 7 * i, y, sf)
                                Else
                                    sf.Alignment = StringAlignment.Far
                                    e.Graphics.DrawString(arrTemp(j), FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / 7 * (i + 1), y, sf)
                                End If
                            Next
                            y += w
                        Next

                        ' Grid rows use the same positions as the headers, with column 0 in bold 7
                        ' pt and values in regular 7 pt.
                        For i = 0 To tblPoly_EN.Rows.Count - 1
                            For j = 0 To tblPoly_EN.Columns.Count - 1
                                If j = 0 Then
                                    sf.Alignment = StringAlignment.Near
                                    e.Graphics.DrawString(tblPoly_EN(j, i).Value, FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / 7 * j, y, sf)
                                Else
                                    sf.Alignment = StringAlignment.Far
                                    e.Graphics.DrawString(tblPoly_EN(j, i).Value, FontTitle9, Brushes.Black, a_x + (a_X2 - a_x) / 7 * (j + 1), y, sf)
                                End If
                            Next
                            y += w
                        Next

                        e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)


                    End With

                End If


                ' The custom table prints when tblPoly_Custom already has columns, and always for
                ' family 157. For 157 an empty table first has cmd_calc_poly_poly's Click handler
                ' run directly, then the table is read.
                If tblPoly_Custom.Columns.Count > 0 OrElse frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").key = 157 Then

                    ' Two rows of spacing separate this table from the standard one; family 157
                    ' has no standard table to separate from.
                    If frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").key <> 157 Then y += 2 * w

                    If tblPoly_Custom.Columns.Count = 0 AndAlso frmMainScreen.Famiglie(frmMainScreen.gbFamigliaSelezionata, "index").key = 157 Then cmd_calc_poly_poly_Click(cmd_calc_poly_poly, New EventArgs)

                    With frmMainScreen

                        Dim Compressore As Compressor

                        e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                        If .gbIsAirCondUnit = False Then
                            'Poly
                            Compressore = .Compressori(gbComp, "index")
                            e.Graphics.DrawString(lbl_title1.Text.Replace(":", "") & " for " & gbNomeComp & ":", FontTitle1Big, Brushes.White, a_x, y)
                        Else
                            Compressore = .gbUnitàCondensantiAria.Compressori(gbComp, "index")
                            e.Graphics.DrawString(lbl_title1.Text.Replace(":", "") & " for " & Compressore.CName & ":", FontTitle1Big, Brushes.White, a_x, y)
                        End If

                        y += 18
                        e.Graphics.DrawString(lbl_legendSD.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)
                        e.Graphics.DrawString(lbl_legend1.Text.Replace(":", ""), FontTitle0, Brushes.Black, a_x, y)
                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        'Gestione refrigerante
                        e.Graphics.DrawString(.gbDizionario.Desc2(44), FontTitle0, Brushes.Black, a_x, y)
                        e.Graphics.DrawString(.Ciclo.PTotalComp.Refrigerant, FontTitle0, Brushes.Black, a_X2, y, sf)

                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Temp2 = lbl_Tamb1.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_Tamb1.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)


                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Temp2 = lbl_Tasp1.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_Tasp1.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)


                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        ' This uses the same caption=value split as the standard table, applied to
                        ' the lbl_*1 labels, with Step1 and EvOH1 rows added; here SC1 is not
                        ' inside a Try.
                        Temp2 = lbl_SC1.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_SC1.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)

                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Temp2 = lbl_Freq1.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_Freq1.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)

                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Temp2 = lbl_Step1.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_Step1.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)

                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        Temp2 = lbl_EvOH1.Text.Split("=")(0)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
                        Temp2 = lbl_EvOH1.Text.Split("=")(1)
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_X2, y, sf)

                        y += w
                        e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                        ' lbl_Eco1 is printed whole, without splitting on =.
                        Temp2 = lbl_Eco1.Text
                        e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)

                        y += w

                        e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)


                        y += 0.5 * w

                        For j = 0 To 2
                            For i = 0 To tblPoly_Custom.Columns.Count - 1
                                Dim arrTemp() As String = tblPoly_Custom.Columns(i).HeaderText.Split()
                                ReDim Preserve arrTemp(3)
                                If i = 0 Then
                                    sf.Alignment = StringAlignment.Near
                                    e.Graphics.DrawString(arrTemp(j), FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / 7 * i, y, sf)
                                Else
                                    sf.Alignment = StringAlignment.Far
                                    e.Graphics.DrawString(arrTemp(j), FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / 7 * (i + 1), y, sf)
                                End If
                            Next
                            y += w
                        Next

                        For i = 0 To tblPoly_Custom.Rows.Count - 1
                            For j = 0 To tblPoly_Custom.Columns.Count - 1
                                If j = 0 Then
                                    sf.Alignment = StringAlignment.Near
                                    e.Graphics.DrawString(tblPoly_Custom(j, i).Value, FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / 7 * j, y, sf)
                                Else
                                    sf.Alignment = StringAlignment.Far
                                    e.Graphics.DrawString(tblPoly_Custom(j, i).Value, FontTitle9, Brushes.Black, a_x + (a_X2 - a_x) / 7 * (j + 1), y, sf)
                                End If
                            Next
                            y += w
                        Next

                        e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)

                    End With
                End If
                ' The ten-coefficient cubic form in S and D is printed once, below whichever
                ' polynomial table came last.
                Temp2 = "Y = C1 + C2*S + C3*D + C4*S² + C5*S*D + C6*D² + C7*S³ + C8*D*S² + C9*S*D² + C10*D³"
                y += w
                e.Graphics.DrawString(Temp2, FontTitle0, Brushes.Black, a_x, y)
            End If

            ' This group uses the page when ck_char is set, or when an air conditioning unit
            ' printed its envelope; otherwise the next group draws on this page.
            If frm_printTech.ck_char.Checked Or (frmMainScreen.gbIsAirCondUnit And frm_printTech.ck_lim.Checked) Then
                gbIndexPage += 1

            Else
                gbIndexGroup += 1
            End If
        End If

        ' FINE GRUPPO CONDIZIONI LIMITE


        ' GRUPPO ECODESIGN

        If gbIndexGroup = 5 Then

            If frm_printTech.ck_EcoD.Checked = True Then

                With frmMainScreen

                    Dim PotenzeRef() As String = {"P", "D", "COP"}
                    ' These are the values for the last ecodesign table's middle column, taken in
                    ' order by indRumorosita. Entry 3 is computed from the unit's velRatedKey as
                    ' 10 - 2 × (4 - k), so k = 4 gives 10 and k = 3 gives 8. Non-EC families
                    ' replace it with a dictionary text, and family keys 3 and 4 replace entry 2.
                    Dim Rumorosita() As String = {.gbDizionario(719), "0.25", "400/3/50", 10 - 2 * (4 - .gbUnitàCondensantiAria(.box_Unit.SelectedIndex).velRatedKey), _
                        .gbDizionario.Desc2(46), "20", "3"}

                    ' The family key is compared as a string, so only the exact texts "3" and "4"
                    ' match.
                    Select Case .gbFamiglieUnità(.box_FamilyUnits.SelectedIndex).Key.ToString
                        Case "3", "4"
                            Rumorosita(2) = "230/1/50"
                    End Select


                    If .gbFamiglieUnità(frmMainScreen.box_FamilyUnits.SelectedIndex).isEC = False Then Rumorosita(3) = .gbDizionario.Desc2(4001)


                    y += w

                    ' startLine marks the top of the title block, so the logo drawn below can span
                    ' the title, unit and refrigerant lines.
                    Dim startLine As Integer = y

                    e.Graphics.DrawString(.gbDizionario(718), FontTitle1Big, Brushes.Black, a_x, y)
                    y += w * 2

                    e.Graphics.DrawString(.gbDizionario.Desc2(191) & ": " & .box_Unit.SelectedItem, FontTitle0Big, Brushes.Black, a_x, y)
                    y += w * 1.5
                    e.Graphics.DrawString(.gbDizionario.Desc2(44) & ": " & .box_Refrigerant.SelectedItem, FontTitle0Big, Brushes.Black, a_x, y)


                    y += 18
                    y += wDoc
                    Dim ImgErp As Image

                    ImgErp = Image.FromFile(My.Application.Info.DirectoryPath & "/figures/logo/ERP.emf")
                    If frmMainScreen.EcoDesignCert = Welrevio.ErpCertification.Logo Then
                        ' The logo is scaled to the block's height and placed flush right, with
                        ' width = height × image width \ image height. With startLine 156 and y
                        ' 237, a 200 x 100 image is drawn 162 x 81 at a_X2 - 162. The file is
                        ' loaded even when the certification setting is not Logo.
                        e.Graphics.DrawImage(ImgErp, (a_X2 - (y - startLine) * ImgErp.Width \ ImgErp.Height), startLine, (y - startLine) * ImgErp.Width \ ImgErp.Height, y - startLine)
                    End If

                    y += (wDoc * 0.5)

                    ' From here on, startLine is the first row below each table's header band,
                    ' where the vertical column rules begin.
                    startLine = y + w

                    ' The header band is w high, filled SteelBlue, with white captions. One
                    ' caption is centred between a_x1 and a_x11, the next on a_x22 so it spans two
                    ' columns, and the last in the final column.
                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, w)
                    e.Graphics.DrawRectangle(Pens.SteelBlue, a_x, y, a_X2 - a_x, w)
                    sf.Alignment = StringAlignment.Near
                    e.Graphics.DrawString(.gbDizionario(717), FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)
                    sf.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(.gbDizionario(716), FontTitle1, Brushes.White, (a_x11 + a_x1) / 2, y, sf)
                    e.Graphics.DrawString(.gbDizionario(714), FontTitle1, Brushes.White, a_x22, y, sf)
                    e.Graphics.DrawString(.gbDizionario(715), FontTitle1, Brushes.White, (a_x3 + a_X2) / 2, y, sf)

                    ' The header comes from the dictionary, so grid row 0 is skipped and row 1 is
                    ' the first data row printed.
                    contatore1 += 1

                    y += (wDoc)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                    sf.Alignment = StringAlignment.Near
                    ' Column 0 starts DimSymbolStr in from a_x, and grid columns 1-4 are centred
                    ' in their cells.
                    e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontTitle1, Brushes.Black, a_x + DimSymbolStr, y, sf)
                    sf.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(tblEcodesign(1, contatore1).Value, FontTitle0, Brushes.Black, (a_x11 + a_x1) / 2, y, sf)
                    e.Graphics.DrawString(tblEcodesign(2, contatore1).Value, FontTitle0, Brushes.Black, (a_x11 + a_x22) / 2, y, sf)
                    e.Graphics.DrawString(tblEcodesign(3, contatore1).Value, FontTitle0, Brushes.Black, (a_x22 + a_x3) / 2, y, sf)
                    e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontTitle0, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                    contatore1 += 1

                    ' Text in row 2 selects the five-condition layout (A, B, C, D and 3),
                    ' which adds two rows to the first table. An empty row 2 gives the
                    ' three-condition layout (A, 2, 3). cinqueCondizioni keeps the choice for the
                    ' tables below and for the last table's Rumorosita index.
                    If tblEcodesign(0, contatore1).Value <> "" Then
                        cinqueCondizioni = True
                        For zz = 0 To (1)
                            y += (wDoc)
                            e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                            sf.Alignment = StringAlignment.Near
                            e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontTitle1, Brushes.Black, a_x + DimSymbolStr, y, sf)
                            sf.Alignment = StringAlignment.Center
                            e.Graphics.DrawString(tblEcodesign(1, contatore1).Value, FontTitle0, Brushes.Black, (a_x11 + a_x1) / 2, y, sf)
                            e.Graphics.DrawString(tblEcodesign(2, contatore1).Value, FontTitle0, Brushes.Black, (a_x11 + a_x22) / 2, y, sf)
                            e.Graphics.DrawString(tblEcodesign(3, contatore1).Value, FontTitle0, Brushes.Black, (a_x22 + a_x3) / 2, y, sf)
                            e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontTitle0, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                            contatore1 += 1
                        Next
                    End If

                    ' Vertical rules run from this bottom edge up to startLine, so they stop under
                    ' the header band; the bottom rule closes the table.
                    y += (wDoc)

                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_x, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x1, y, a_x1, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x22, y, a_x22, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_X2, y, a_X2, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                    ' Two grid rows are skipped between tables. In the three-condition layout, the
                    ' cursor goes 2 to 4, the tables use rows 4-6, 9-11 and 14-16, and the last
                    ' table starts at 19. In the five-condition layout, it goes 4 to 6, the tables
                    ' use 6-8, 11-13, 16-18, 21-23 and 26-28, and the last starts at 31.
                    contatore1 += 1
                    contatore1 += 1


                    'Seconda Tabella

                    y += (wDoc)
                    startLine = y + w

                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, w)
                    e.Graphics.DrawRectangle(Pens.SteelBlue, a_x, y, a_X2 - a_x, w)
                    sf.Alignment = StringAlignment.Near
                    e.Graphics.DrawString(.gbDizionario(709) & " 32°C (" & .gbDizionario(711) & " A)", FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)


                    ' There are three rows, one per PotenzeRef symbol (P, D, COP), and the third
                    ' switches to bold fonts. In this table rows 0-1 use FontNormal's initial 8 pt
                    ' regular font, the same face as FontTitle0.
                    For j = 0 To 2
                        If j = 2 Then
                            FontNormal = FontTitle1
                            FontFooter = New Font("Arial", 5, FontStyle.Bold)
                        Else
                            FontFooter = New Font("Arial", 5, FontStyle.Regular)
                        End If
                        y += (wDoc)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                        sf.Alignment = StringAlignment.Near
                        e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontNormal, Brushes.Black, a_x + DimSymbolStr, y, sf)
                        sf.Alignment = StringAlignment.Center
                        Temp1 = PotenzeRef(j)
                        Temp2 = "A"
                        ' The symbol and its subscript are centred as a pair. The symbol is
                        ' centred half a subscript width left of the cell centre c, and the
                        ' subscript half a symbol width right of c, lowered by half the symbol
                        ' height. With a symbol 6 wide and a subscript 4 wide, they span c - 5 to
                        ' c + 1 and c + 1 to c + 5.
                        Dim szSimbolo As Size = Size.Round(e.Graphics.MeasureString(Temp1, FontNormal, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        Dim szPedice As Size = Size.Round(e.Graphics.MeasureString(Temp2, FontFooter, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        e.Graphics.DrawString(Temp1, FontNormal, Brushes.Black, (a_x11 + a_x1) / 2 - szPedice.Width / 2, y, sf)
                        e.Graphics.DrawString(Temp2, FontFooter, Brushes.Black, (a_x11 + a_x1) / 2 + szSimbolo.Width / 2, y + szSimbolo.Height \ 2, sf)

                        ' Grid column 1 is not read in these rows; the symbol stands in its cell.
                        e.Graphics.DrawString(tblEcodesign(2, contatore1).Value, FontNormal, Brushes.Black, (a_x11 + a_x22) / 2, y, sf)
                        e.Graphics.DrawString(tblEcodesign(3, contatore1).Value, FontNormal, Brushes.Black, (a_x22 + a_x3) / 2, y, sf)
                        e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontNormal, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                        contatore1 += 1
                    Next

                    y += (wDoc)

                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_x, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x1, y, a_x1, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x22, y, a_x22, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_X2, y, a_X2, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                    contatore1 += 1
                    contatore1 += 1


                    'Terza Tabella


                    y += (wDoc)
                    startLine = y + w

                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, w)
                    e.Graphics.DrawRectangle(Pens.SteelBlue, a_x, y, a_X2 - a_x, w)
                    sf.Alignment = StringAlignment.Near
                    ' The subscript and heading suffix follow the layout chosen in the first
                    ' table: B with five conditions, 2 with three.
                    If cinqueCondizioni Then
                        e.Graphics.DrawString(.gbDizionario(710) & " 25°C (" & .gbDizionario(711) & " B)", FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)
                        Temp2 = "B"
                    Else
                        e.Graphics.DrawString(.gbDizionario(710) & " 25°C (" & .gbDizionario(711) & " 2)", FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)
                        Temp2 = "2"
                    End If

                    For j = 0 To 2
                        If j = 2 Then
                            FontNormal = FontTitle1
                            FontFooter = New Font("Arial", 5, FontStyle.Bold)
                        Else
                            FontFooter = New Font("Arial", 5, FontStyle.Regular)
                            FontNormal = FontTitle0
                        End If
                        y += (wDoc)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                        sf.Alignment = StringAlignment.Near
                        e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontNormal, Brushes.Black, a_x + DimSymbolStr, y, sf)
                        sf.Alignment = StringAlignment.Center
                        Temp1 = PotenzeRef(j)
                        Dim szSimbolo As Size = Size.Round(e.Graphics.MeasureString(Temp1, FontNormal, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        Dim szPedice As Size = Size.Round(e.Graphics.MeasureString(Temp2, FontFooter, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        e.Graphics.DrawString(Temp1, FontNormal, Brushes.Black, (a_x11 + a_x1) / 2 - szPedice.Width / 2, y, sf)
                        e.Graphics.DrawString(Temp2, FontFooter, Brushes.Black, (a_x11 + a_x1) / 2 + szSimbolo.Width / 2, y + szSimbolo.Height \ 2, sf)

                        e.Graphics.DrawString(tblEcodesign(2, contatore1).Value, FontNormal, Brushes.Black, (a_x11 + a_x22) / 2, y, sf)
                        e.Graphics.DrawString(tblEcodesign(3, contatore1).Value, FontNormal, Brushes.Black, (a_x22 + a_x3) / 2, y, sf)
                        e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontNormal, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                        contatore1 += 1
                    Next

                    y += (wDoc)

                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_x, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x1, y, a_x1, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x22, y, a_x22, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_X2, y, a_X2, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                    contatore1 += 1
                    contatore1 += 1


                    ' The 15°C and 5°C tables, with subscripts C and D, exist only in the
                    ' five-condition layout. Each consumes three rows plus the two-row skip.
                    If cinqueCondizioni Then


                        'Quarta Tabella


                        y += (wDoc)
                        startLine = y + w

                        e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, w)
                        e.Graphics.DrawRectangle(Pens.SteelBlue, a_x, y, a_X2 - a_x, w)
                        sf.Alignment = StringAlignment.Near
                        e.Graphics.DrawString(.gbDizionario(710) & " 15°C (" & .gbDizionario(711) & " C)", FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)

                        For j = 0 To 2
                            If j = 2 Then
                                FontNormal = FontTitle1
                                FontFooter = New Font("Arial", 5, FontStyle.Bold)
                            Else
                                FontFooter = New Font("Arial", 5, FontStyle.Regular)
                                FontNormal = FontTitle0
                            End If
                            y += (wDoc)
                            e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                            sf.Alignment = StringAlignment.Near
                            e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontNormal, Brushes.Black, a_x + DimSymbolStr, y, sf)
                            sf.Alignment = StringAlignment.Center
                            Temp1 = PotenzeRef(j)
                            Temp2 = "C"
                            Dim szSimbolo As Size = Size.Round(e.Graphics.MeasureString(Temp1, FontNormal, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                            Dim szPedice As Size = Size.Round(e.Graphics.MeasureString(Temp2, FontFooter, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                            e.Graphics.DrawString(Temp1, FontNormal, Brushes.Black, (a_x11 + a_x1) / 2 - szPedice.Width / 2, y, sf)
                            e.Graphics.DrawString(Temp2, FontFooter, Brushes.Black, (a_x11 + a_x1) / 2 + szSimbolo.Width / 2, y + szSimbolo.Height \ 2, sf)

                            e.Graphics.DrawString(tblEcodesign(2, contatore1).Value, FontNormal, Brushes.Black, (a_x11 + a_x22) / 2, y, sf)
                            e.Graphics.DrawString(tblEcodesign(3, contatore1).Value, FontNormal, Brushes.Black, (a_x22 + a_x3) / 2, y, sf)
                            e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontNormal, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                            contatore1 += 1
                        Next

                        y += (wDoc)

                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_x, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x1, y, a_x1, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x22, y, a_x22, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_X2, y, a_X2, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                        contatore1 += 1
                        contatore1 += 1


                        'Quinta Tabella

                        y += (wDoc)
                        startLine = y + w

                        e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, w)
                        e.Graphics.DrawRectangle(Pens.SteelBlue, a_x, y, a_X2 - a_x, w)
                        sf.Alignment = StringAlignment.Near
                        e.Graphics.DrawString(.gbDizionario(710) & " 5°C (" & .gbDizionario(711) & " D)", FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)

                        For j = 0 To 2
                            If j = 2 Then
                                FontNormal = FontTitle1
                                FontFooter = New Font("Arial", 5, FontStyle.Bold)
                            Else
                                FontFooter = New Font("Arial", 5, FontStyle.Regular)
                                FontNormal = FontTitle0
                            End If
                            y += (wDoc)
                            e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                            sf.Alignment = StringAlignment.Near
                            e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontNormal, Brushes.Black, a_x + DimSymbolStr, y, sf)
                            sf.Alignment = StringAlignment.Center
                            Temp1 = PotenzeRef(j)
                            Temp2 = "D"
                            Dim szSimbolo As Size = Size.Round(e.Graphics.MeasureString(Temp1, FontNormal, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                            Dim szPedice As Size = Size.Round(e.Graphics.MeasureString(Temp2, FontFooter, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                            e.Graphics.DrawString(Temp1, FontNormal, Brushes.Black, (a_x11 + a_x1) / 2 - szPedice.Width / 2, y, sf)
                            e.Graphics.DrawString(Temp2, FontFooter, Brushes.Black, (a_x11 + a_x1) / 2 + szSimbolo.Width / 2, y + szSimbolo.Height \ 2, sf)

                            e.Graphics.DrawString(tblEcodesign(2, contatore1).Value, FontNormal, Brushes.Black, (a_x11 + a_x22) / 2, y, sf)
                            e.Graphics.DrawString(tblEcodesign(3, contatore1).Value, FontNormal, Brushes.Black, (a_x22 + a_x3) / 2, y, sf)
                            e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontNormal, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                            contatore1 += 1
                        Next

                        y += (wDoc)

                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_x, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x1, y, a_x1, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x22, y, a_x22, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_X2, y, a_X2, startLine)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                        contatore1 += 1
                        contatore1 += 1

                    End If


                    'Penultima Tabella


                    y += (wDoc)
                    startLine = y + w

                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, w)
                    e.Graphics.DrawRectangle(Pens.SteelBlue, a_x, y, a_X2 - a_x, w)
                    sf.Alignment = StringAlignment.Near
                    ' The 43°C table with subscript 3 prints in both layouts, right after the 25°C
                    ' table or after the 5°C one.
                    e.Graphics.DrawString(.gbDizionario(709) & " 43°C (" & .gbDizionario(711) & " 3)", FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)

                    For j = 0 To 2
                        If j = 2 Then
                            FontNormal = FontTitle1
                            FontFooter = New Font("Arial", 5, FontStyle.Bold)
                        Else
                            FontFooter = New Font("Arial", 5, FontStyle.Regular)
                            FontNormal = FontTitle0
                        End If
                        y += (wDoc)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                        sf.Alignment = StringAlignment.Near
                        e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontNormal, Brushes.Black, a_x + DimSymbolStr, y, sf)
                        sf.Alignment = StringAlignment.Center
                        Temp1 = PotenzeRef(j)
                        Temp2 = "3"
                        Dim szSimbolo As Size = Size.Round(e.Graphics.MeasureString(Temp1, FontNormal, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        Dim szPedice As Size = Size.Round(e.Graphics.MeasureString(Temp2, FontFooter, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))
                        e.Graphics.DrawString(Temp1, FontNormal, Brushes.Black, (a_x11 + a_x1) / 2 - szPedice.Width / 2, y, sf)
                        e.Graphics.DrawString(Temp2, FontFooter, Brushes.Black, (a_x11 + a_x1) / 2 + szSimbolo.Width / 2, y + szSimbolo.Height \ 2, sf)

                        e.Graphics.DrawString(tblEcodesign(2, contatore1).Value, FontNormal, Brushes.Black, (a_x11 + a_x22) / 2, y, sf)
                        e.Graphics.DrawString(tblEcodesign(3, contatore1).Value, FontNormal, Brushes.Black, (a_x22 + a_x3) / 2, y, sf)
                        e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontNormal, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                        contatore1 += 1
                    Next

                    y += (wDoc)

                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_x, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x1, y, a_x1, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x22, y, a_x22, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_X2, y, a_X2, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                    contatore1 += 1
                    contatore1 += 1


                    'Ultima Tabella


                    y += (wDoc)
                    startLine = y + w

                    e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, w)
                    e.Graphics.DrawRectangle(Pens.SteelBlue, a_x, y, a_X2 - a_x, w)
                    sf.Alignment = StringAlignment.Near
                    e.Graphics.DrawString(.gbDizionario(702), FontTitle1, Brushes.White, a_x + DimSymbolStr, y, sf)

                    ' indRumorosita steps through Rumorosita one entry per row. Without five
                    ' conditions entry 1 is skipped, so the rows read entries 0, 2, 3 and so on.
                    ' Rumorosita has seven entries, so this table can take at most seven rows, or
                    ' six in the three-condition layout, before the index runs past the end.
                    Dim indRumorosita As Integer = 0
                    For riga = contatore1 To tblEcodesign.Rows.Count - 1
                        If indRumorosita = 1 And cinqueCondizioni = False Then indRumorosita = indRumorosita + 1
                        ' At this point y still holds the previous row's top, so these w-long
                        ' a_x11 and a_x3 rules fall in the band of the row drawn just before (the
                        ' header band for the first row). They are drawn when the cursor is three
                        ' rows from the end, or five rows from the end with five conditions.
                        If contatore1 = tblEcodesign.RowCount - 3 Or (contatore1 = tblEcodesign.RowCount - 5 And cinqueCondizioni = True) Then e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, y + w)
                        If contatore1 = tblEcodesign.RowCount - 3 Or (contatore1 = tblEcodesign.RowCount - 5 And cinqueCondizioni = True) Then e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, y + w)
                        FontNormal = FontTitle0
                        y += (wDoc)
                        e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                        sf.Alignment = StringAlignment.Near
                        e.Graphics.DrawString(tblEcodesign(0, contatore1).Value, FontNormal, Brushes.Black, a_x + DimSymbolStr, y, sf)
                        sf.Alignment = StringAlignment.Center
                        e.Graphics.DrawString(tblEcodesign(1, contatore1).Value, FontNormal, Brushes.Black, (a_x11 + a_x1) / 2, y, sf)

                        ' The middle value comes from Rumorosita and is centred on a_x22 across
                        ' two columns; grid columns 2 and 3 are not read here.
                        e.Graphics.DrawString(Rumorosita(indRumorosita), FontNormal, Brushes.Black, a_x22, y, sf)

                        e.Graphics.DrawString(tblEcodesign(4, contatore1).Value, FontNormal, Brushes.Black, (a_x3 + a_X2) / 2, y, sf)

                        contatore1 += 1
                        indRumorosita += 1
                    Next

                    y += (wDoc)

                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_x, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x1, y, a_x1, startLine)
                    ' Only the last two rows, from y - 2 * w down to y, get the a_x11 and a_x3
                    ' rules here; no a_x22 rule is drawn for this table.
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x11, y, a_x11, y - 2 * w)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x3, y, a_x3, y - 2 * w)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_X2, y, a_X2, startLine)
                    e.Graphics.DrawLine(Pens.SteelBlue, a_x, y, a_X2, y)

                    y += w

                    sf.Alignment = StringAlignment.Near

                    Dim codiceDocumento As Integer
                    ' The first letter of the unit name picks the document. codiceDocumento is the
                    ' index for ComboManuals.DocumentName and, plus 30000, the dictionary key
                    ' of its caption.
                    If (.box_Unit.SelectedItem.ToString)(0) = "E" Then
                        codiceDocumento = 64
                    Else
                        codiceDocumento = 92
                    End If

                    e.Graphics.DrawString(.gbDizionario(30000 + codiceDocumento) & ": " & ComboManuals.DocumentName(codiceDocumento), FontTitle0, Brushes.Black, a_x, y, sf)

                End With

            End If
            ' Ecodesign takes the page when ck_EcoD is set; otherwise the performance section, if
            ' still pending, draws on this page.
            If frm_printTech.ck_EcoD.Checked = True Then
                gbIndexPage += 1
            Else
                gbIndexGroup += 1
            End If
        End If

        ' FINE GRUPPO ECODESIGN

        ' GRUPPO PERFORMANCE
        If gbIndexGroup > 5 And gbStampaPerformance Then
            ' The performance section repeats on every call while gbStampaPerformance is True,
            ' because gbIndexGroup only grows past 5. Each page prints the current gbP* window of
            ' tblPerformanceDetails and then moves the window.
            If frm_printTech.ck_perf.Checked Then

                y += (w)
                e.Graphics.FillRectangle(Brushes.SteelBlue, a_x, y, a_X2 - a_x, 18)
                e.Graphics.DrawString(frmMainScreen.gbDizionario.Desc2(111) & ":", FontTitle1Big, Brushes.White, a_x, y)
                y += 18

                Dim frmMain As frmMainScreen = frmMainScreen

                Dim Compressore As Compressor


                If Not frmMain.gbIsAirCondUnit Then
                    Compressore = frmMain.Compressori(gbComp, "index")
                Else
                    Compressore = frmMain.gbUnitàCondensantiAria.Compressori(gbComp, "index")
                End If

                ' cbEco is looked up by name, box_Eco_ followed by the compressor number, among
                ' frmMain.Panel2's controls. If no control has that name the lookup gives Nothing,
                ' and reading SelectedIndex below throws.
                Dim cbEco As ComboBox = frmMain.Panel2.Controls.Item("box_Eco_" & frmMain.gNumeroCompressore)

                ' Stepper qualifies the compressor line. Inverter units get dictionary text 2082.
                ' Others get the step value and dictionary 2117, plus dictionary 2200 for RSH at
                ' any step other than 100.
                gbStep = perf.StepValue
                Dim Stepper As String
                If gbInv Then
                    Stepper = "," & frmMain.gbDizionario.Desc2(2082)
                Else
                    If frmMainScreen.isRSH = True And gbStep <> 100 Then
                        Stepper = ", " & gbStep & " " & frmMain.gbDizionario.Desc2(2117) & " " & frmMainScreen.gbDizionario.Desc2(2200)
                    Else
                        Stepper = ", " & gbStep & " " & frmMain.gbDizionario.Desc2(2117)
                    End If

                End If

                ' Economiser index 0 prints the plain line; any other index appends ", with ECO".
                If cbEco.SelectedIndex = 0 Then
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(84), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(box_SkTk.SelectedItem & Stepper, FontTitle0, Brushes.Black, a_X2, y, sf)
                Else
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(84), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(box_SkTk.SelectedItem & Stepper & ", with ECO", FontTitle0, Brushes.Black, a_X2, y, sf)
                End If

                y += w
                e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                'SC

                If cbEco.SelectedIndex = 0 Then

                    ' Without an economiser, the SC caption depends on box_SC: dictionary 102 or
                    ' 103 by its index, or 2091 when it is hidden; the value is always ud_SC with
                    ' its unit. With an economiser, caption 102 is printed with dictionary text 66
                    ' as its value.
                    If box_SC.Visible Then

                        If box_SC.SelectedIndex = 0 Then

                            e.Graphics.DrawString(frmMain.gbDizionario.Desc2(102), FontTitle0, Brushes.Black, a_x, y)
                            e.Graphics.DrawString(ud_SC.Value & " " & lbl_SC_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)

                        Else
                            e.Graphics.DrawString(frmMain.gbDizionario.Desc2(103), FontTitle0, Brushes.Black, a_x, y)
                            e.Graphics.DrawString(ud_SC.Value & " " & lbl_SC_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                        End If

                    Else

                        e.Graphics.DrawString(frmMain.gbDizionario.Desc2(2091), FontTitle0, Brushes.Black, a_x, y)
                        e.Graphics.DrawString(ud_SC.Value & " " & lbl_SC_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)

                    End If
                Else
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(102), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(66), FontTitle0, Brushes.Black, a_X2, y, sf)
                End If

                y += w
                e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                'OH

                If box_OH.SelectedIndex = 0 Then

                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(95), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(ud_OH.Value & " " & lbl_OH_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)

                Else
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(96), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(ud_OH.Value & " " & lbl_OH_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                End If

                y += w
                e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                'EOH

                If box_EvOH.SelectedIndex = 0 Then

                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(93), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(ud_EvOH.Value & " " & lbl_EvOH_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)

                Else
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(105), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(ud_EvOH.Value & " " & lbl_EvOH_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                End If

                y += w
                e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)

                ' MotorCk receives power_supply before MotorFactor is read. There are four cases.
                ' A motor without ck_freq prints 50 × MotorFactor, so a factor of 1.2 gives 60; no
                ' motor without ck_freq prints NomSpeed; with ck_freq both print ud_F. Motor rows
                ' use caption 138 and the others caption 81.
                Compressore.MotorCk(power_supply)
                If frmMain.Ciclo.PTotalComp.WithMotor And Not ck_freq.Checked Then
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(138), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(50 * Compressore.MotorFactor & " " & lbl_F_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                ElseIf Not frmMain.Ciclo.PTotalComp.WithMotor And Not ck_freq.Checked Then
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(81), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(Compressore.NomSpeed & " " & lbl_F_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                ElseIf frmMain.Ciclo.PTotalComp.WithMotor And ck_freq.Checked Then
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(138), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(ud_F.Value & " " & lbl_F_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                Else
                    e.Graphics.DrawString(frmMain.gbDizionario.Desc2(81), FontTitle0, Brushes.Black, a_x, y)
                    e.Graphics.DrawString(ud_F.Value & " " & lbl_F_UM.Text, FontTitle0, Brushes.Black, a_X2, y, sf)
                End If

                y += w
                e.Graphics.DrawLine(Pens.LightSteelBlue, a_x, y, a_X2, y)
                e.Graphics.DrawString(frmMain.gbDizionario(146), FontTitle0, Brushes.Black, a_x, y)
                ' This LightSteelBlue swatch, a tenth of the row wide and flush right, sits beside
                ' caption 146. It matches the fill given below to grid cells whose BackColor is
                ' LightSteelBlue.
                e.Graphics.FillRectangle(Brushes.LightSteelBlue, New Rectangle((a_X2 - (a_X2 - a_x) / 10), y + 2, (a_X2 - a_x) / 10, w))
                y += (w * 1.5)
                e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)
                y += (w * 0.5)

                '------------------------------------
                '	TABELLA RISULTATI
                '------------------------------------

                'Creazione dell'intestazione

                Dim Intestazione(11) As String
                ' Intestazione and UMIntestazione have 12 slots each and hold the header text and
                ' unit per grid column. Slots 0 and 1 are fixed, and each checked ck_v option
                ' takes the next slot in ck_v1..ck_v10 order. With only ck_v1 and ck_v5 checked,
                ' slot 2 holds dictionary 3005 and slot 3 holds dictionary 79; since ck_v10 is
                ' last, it does not move bt, and 2 + 10 slots fill all 12.
                Dim UMIntestazione(11) As String

                bt = 0
                UMIntestazione(bt) = "[" & frmMainScreen.gbUM(5).Unità & "]"
                Intestazione(bt) = "T.Evap"

                bt += 1
                UMIntestazione(bt) = "[" & frmMainScreen.gbUM(5).Unità & "]"
                Intestazione(bt) = "T.Cond"

                bt += 1
                If ck_v1.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(0).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(3005) 'P.Evap

                    bt += 1
                End If
                If ck_v2.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(1).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(75) 'P.Cond

                    bt += 1
                End If
                If ck_v3.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(15).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(78) 'Power

                    bt += 1
                End If
                If ck_v4.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(10).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(77) 'Power refri.

                    bt += 1
                End If
                If ck_v5.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(2).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(79) 'W/L Real

                    bt += 1
                End If
                If ck_v6.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(5).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(3004) 'Texit Gas

                    bt += 1
                End If
                If ck_v7.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(0).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(3007) 'Wratio

                    bt += 1
                End If
                If ck_v8.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(0).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(3006) 'SST

                    bt += 1
                End If
                If ck_v9.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(5).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(287) 'SC

                    bt += 1
                End If

                If ck_v10.Checked Then
                    UMIntestazione(bt) = "[" & frmMainScreen.gbUM(0).Unità & "]"
                    Intestazione(bt) = frmMainScreen.gbDizionario.Desc2(288) 'P.Eco
                End If

                ' Slot 1 is relabelled for TK compressors in box_SkTk mode 1 and for air
                ' conditioning units. The air conditioning test runs second, so it wins when both
                ' apply.
                If Compressore.Type = "TK" And frmMainScreen.box_SkTk.SelectedIndex = 1 Then
                    'Cambio P.Cond con P.GasCool
                    UMIntestazione(1) = "[" & frmMainScreen.gbUM(7).Unità & "]"
                    Intestazione(1) = "p.GasCool"
                End If

                If frmMainScreen.gbIsAirCondUnit Then
                    'Cambio P.Cond con Tamb
                    UMIntestazione(1) = "[" & frmMainScreen.gbUM(5).Unità & "]"
                    Intestazione(1) = "T.Amb"
                End If

                ' opt_1 lays grid rows down the page and grid columns across. Columns 0 and 1 sit
                ' at steps of width / (gbMax_c + 4), while columns gbP1_c..gbP2_c are
                ' right-aligned at a_x + width × (i - gbP1_c + 2) / (gbMax_c + 1). With a 710 row
                ' and gbMax_c = 6, the first value column ends at 202.86 and each next one 101.43
                ' further right.
                If opt_1.Checked Then

                    '------------------------------------
                    '	TABELLA RISULTATI DESTRA
                    '------------------------------------

                    sf.Alignment = StringAlignment.Near

                    For i = 0 To 1
                        Dim arr() As String = Split(Intestazione(i))

                        e.Graphics.DrawString(arr(0), FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / (gbMax_c + 4) * i, y, sf)

                        Try
                            e.Graphics.DrawString(arr(1), FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / (gbMax_c + 4) * i, y + w, sf)

                        Catch ex As Exception

                        End Try
                        e.Graphics.DrawString(UMIntestazione(i), FontTitle3, Brushes.Black, a_x + (a_X2 - a_x) / (gbMax_c + 4) * i, y + w * 2, sf)

                    Next

                    sf.Alignment = StringAlignment.Far

                    For i = gbP1_c To gbP2_c
                        Dim arr() As String = Split(Intestazione(i))
                        If arr.Length > 1 Then
                            If arr(0).Length + 1 + arr(1).Length <= 10 Then
                                e.Graphics.DrawString(arr(0) & " " & arr(1), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (i - gbP1_c + 2), y, sf)
                            Else
                                e.Graphics.DrawString(arr(0), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (i - gbP1_c + 2), y, sf)
                            End If

                        Else
                            e.Graphics.DrawString(arr(0), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (i - gbP1_c + 2), y, sf)
                        End If


                        Try
                            If arr.Length > 1 Then
                                If arr(0).Length + 1 + arr(1).Length <= 10 Then
                                    e.Graphics.DrawString(arr(2) & " " & arr(3), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (i - gbP1_c + 2), y + w, sf)
                                Else
                                    e.Graphics.DrawString(arr(1), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (i - gbP1_c + 2), y + w, sf)
                                End If
                            Else
                                e.Graphics.DrawString(arr(1), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (i - gbP1_c + 2), y + w, sf)
                            End If
                        Catch ex As Exception

                        End Try
                        e.Graphics.DrawString(UMIntestazione(i), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (i - gbP1_c + 2), y + w * 2, sf)

                    Next

                    ' The header used three rows; the fourth is spacing before the data.
                    y += (w * 4)

                    ' These are rows gbP1_r..gbP2_r of the current window. A cell whose BackColor
                    ' is LightSteelBlue gets a box one column wide, from step (j - gbP1_c + 1) to
                    ' step (j - gbP1_c + 2), so its right edge meets the right-aligned text.
                    For i = gbP1_r To gbP2_r

                        sf.Alignment = StringAlignment.Near

                        For j = 0 To 1
                            e.Graphics.DrawString(tblPerformanceDetails(j, i).Value, FontTitle9, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 4)) * j, y, sf)
                        Next
                        sf.Alignment = StringAlignment.Far

                        For j = gbP1_c To gbP2_c
                            If tblPerformanceDetails(j, i).Style.BackColor = Color.LightSteelBlue Then
                                e.Graphics.FillRectangle(Brushes.LightSteelBlue, New Rectangle(a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (j - gbP1_c + 1), y, (a_X2 - a_x) / (gbMax_c + 1), w))
                            End If
                            e.Graphics.DrawString(tblPerformanceDetails(j, i).Value, FontTitle9, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 1)) * (j - gbP1_c + 2), y, sf)
                        Next
                        y += (w)
                    Next
                    e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)


                Else

                    '------------------------------------
                    '	TABELLA RISULTATI BASSO
                    '------------------------------------

                    sf.Alignment = StringAlignment.Near
                    ' opt_2 prints blocks of rows as a matrix with a column step of width /
                    ' (gbMax_c + 2). It starts with a caption from column 1 of the row just above
                    ' the block (gbP3_r - 1). Then come slot 0's text centred over half a column,
                    ' the column headers with the temperature unit, and slot 1's text.
                    e.Graphics.DrawString(tblPerformanceDetails(1, gbP3_r - 1).Value, FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * 0, y, sf)
                    y += (w)
                    sf.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(Intestazione(0), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * 0.5, y, sf)
                    sf.Alignment = StringAlignment.Near

                    For i = gbP1_c To gbP2_c
                        e.Graphics.DrawString(tblPerformanceDetails.Columns(i).HeaderText & " " & frmMainScreen.gbUM(5).Unità, FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * (i - gbP1_c + 1), y, sf)
                    Next

                    y += (w)

                    sf.Alignment = StringAlignment.Near
                    e.Graphics.DrawString(Intestazione(1), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * 0, y, sf)
                    y += (w)
                    sf.Alignment = StringAlignment.Near

                    ' The loop stops one row before gbP2_r. A row whose column 0 reads T.Cond,
                    ' p.GasCool or T.Amb starts a new sub-block: its column 1 becomes a caption
                    ' and the headers repeat. Other rows print column 0 with the pressure unit
                    ' (gbUM(7)) in box_SkTk mode 1, and with the temperature unit otherwise.
                    For i = gbP1_r To gbP2_r - 1

                        Dim colonna As Integer = 0


                        If (tblPerformanceDetails(colonna, i).Value.ToString = "T.Cond") Or (tblPerformanceDetails(colonna, i).Value.ToString = "p.GasCool") Or (tblPerformanceDetails(colonna, i).Value.ToString = "T.Amb") Then
                            y += w
                            e.Graphics.DrawString(tblPerformanceDetails(colonna + 1, i).Value, FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * colonna, y, sf)
                            y += (w)
                            sf.Alignment = StringAlignment.Center
                            e.Graphics.DrawString(Intestazione(0), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * 0.5, y, sf)
                            sf.Alignment = StringAlignment.Near
                            For j = gbP1_c To gbP2_c
                                e.Graphics.DrawString(tblPerformanceDetails.Columns(j).HeaderText & " " & frmMainScreen.gbUM(5).Unità, FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * (j - gbP1_c + 1), y, sf)
                            Next
                            y += (w)

                            e.Graphics.DrawString(Intestazione(1), FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * 0, y, sf)
                        Else
                            If frmMainScreen.box_SkTk.SelectedIndex = 1 Then
                                e.Graphics.DrawString(tblPerformanceDetails(colonna, i).Value & " " & frmMainScreen.gbUM(7).Unità, FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * colonna, y, sf)
                            Else
                                e.Graphics.DrawString(tblPerformanceDetails(colonna, i).Value & " " & frmMainScreen.gbUM(5).Unità, FontTitle3, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * colonna, y, sf)
                            End If

                        End If

                        For j = gbP1_c To gbP2_c
                            If tblPerformanceDetails(j, i).Style.BackColor = Color.LightSteelBlue Then
                                ' Floor on x and Ceiling on width keep neighbouring highlight
                                ' boxes touching when the column step is fractional. Here the text
                                ' is left-aligned at the box start.
                                e.Graphics.FillRectangle(Brushes.LightSteelBlue, New Rectangle(Math.Floor(a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * (j - gbP1_c + 1)), y, Math.Ceiling((a_X2 - a_x) / (gbMax_c + 2)), w))
                            End If
                            e.Graphics.DrawString(tblPerformanceDetails(j, i).Value, FontTitle9, Brushes.Black, a_x + ((a_X2 - a_x) / (gbMax_c + 2)) * (j - gbP1_c + 1), y, sf)
                        Next
                        y += (w)

                    Next
                    e.Graphics.DrawLine(PenBlueGrid, a_x, y, a_X2, y)

                End If

                ' In opt_1 the window moves down the rows first, gbMax_r at a time, then returns
                ' to row 0 for the next gbMax_c columns, then stops. With rows 0-49, gbMax_r = 20
                ' and a window ending at row 20, the next windows are rows 21-40, then 41-49.
                ' After that, if gbP2_c = 6 and the last column is 9, the window becomes rows 0-20
                ' with columns 7-9.
                If opt_1.Checked Then

                    If gbP2_r < (tblPerformanceDetails.RowCount - 1) Then
                        gbP1_r = gbP2_r + 1
                        gbP1_c = gbP1_c
                        gbP2_r = Math.Min(gbMax_r + gbP2_r, tblPerformanceDetails.RowCount - 1)
                        gbP2_c = gbP2_c
                    Else

                        If gbP2_c < (tblPerformanceDetails.ColumnCount - 1) Then

                            gbP1_r = 0
                            gbP1_c = gbP2_c + 1
                            gbP2_r = Math.Min(gbMax_r, tblPerformanceDetails.RowCount - 1)
                            gbP2_c = Math.Min(gbMax_c + gbP2_c, tblPerformanceDetails.ColumnCount - 1)

                        Else

                            gbStampaPerformance = False

                        End If

                    End If

                Else 'calcolo se opt_2.Checked

                    ' opt_2 pages inside the block gbP3_r..gbP4_r by rows, then by columns,
                    ' restarting at gbP3_r. When the block is done and the grid still has rows or
                    ' columns, the next block starts at gbP4_r + 1 and column 2, with columns
                    ' 2..gbMax_c + 1 first. It reaches at most gbRigheParametro × Floor(gbMax_r /
                    ' gbRigheParametro) rows further, so gbMax_r = 20 with gbRigheParametro = 6
                    ' gives blocks of 18 rows.
                    If gbP2_r < gbP4_r Then
                        gbP1_r = (gbP2_r + 1)
                        gbP1_c = gbP1_c
                        gbP2_r = Math.Min((gbMax_r + gbP2_r), gbP4_r)
                        gbP2_c = gbP2_c
                    Else
                        If gbP2_c < gbP4_c Then
                            gbP1_r = gbP3_r
                            gbP1_c = (gbP2_c + 1)
                            gbP2_r = Math.Min(gbP4_r, (gbMax_r + gbP3_r))
                            gbP2_c = Math.Min(gbP2_c + gbMax_c, gbP4_c)
                        Else
                            If gbP2_r < (tblPerformanceDetails.RowCount - 1) Or gbP2_c < (tblPerformanceDetails.ColumnCount - 1) Then
                                gbP3_r = gbP4_r + 1
                                gbP3_c = 2
                                gbP4_r = Math.Min(tblPerformanceDetails.RowCount - 1, gbRigheParametro * Math.Floor(gbMax_r / gbRigheParametro) + gbP4_r)
                                gbP4_c = tblPerformanceDetails.ColumnCount - 1
                                gbP1_r = gbP3_r
                                gbP1_c = gbP3_c
                                gbP2_r = Math.Min(gbP4_r, gbMax_r + gbP3_r)
                                gbP2_c = Math.Min(gbP4_c, gbMax_c + 2 - 1)
                            Else
                                gbStampaPerformance = False
                            End If
                        End If
                    End If

                End If
                ' Each page that leaves more to print adds one to gbTotPage, so HasMorePages below
                ' stays True until the window runs out.
                If gbStampaPerformance Then gbTotPage += 1
                gbIndexPage += 1
            End If
        End If

        ' Printing continues only while gbIndexPage is below gbTotPage. gbTotPage must therefore
        ' count every page, including those added by the dimensional split and the performance
        ' windows.
        If gbIndexPage < gbTotPage Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

        ' After a dimensional split, aggiungiPag is True and the group is held so the next call
        ' prints the legend; otherwise the next call starts at the following group. The
        ' performance section still runs on later calls, because any value above 5 keeps it
        ' active.
        If aggiungiPag = False Then gbIndexGroup += 1

        FontTitle9.Dispose()
        FontTitle0.Dispose()
        FontTitle1.Dispose()
        FontTitle2.Dispose()
        PenBlack.Dispose()
        sf.Dispose()

    End Sub
End Class
