' Builds the vector geometry for a compressor operating-envelope chart, without painting anything.
' GestisciAppEnvelope copies titles, texts and certification images from frmMainScreen onto this
' form. It picks compressor k, sets a linear mapping from chart values to pixels inside a 40-pixel
' margin, and turns k's limit points into polygons and lines. It also builds grid lines, axis
' labels, the marker for the current Te/Tc selection and the legend. All of this goes into the
' form-level GraphicsPath fields. Each call replaces every list except gbPuntoSelezionato, which
' is reset and refilled in place, so it must already exist. CalcolaX and CalcolaY repeat the same
' mapping for the legend.
Imports System.Drawing.Drawing2D

Partial Public Class TecData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each path list is rebuilt by GestisciAppEnvelope in pixel coordinates. They only match the
    ''' picture box or rectangle size given on that call.
    ''' </summary>
    Private gbGriglia As List(Of GraphicsPath)
    Private gbCampo As List(Of GraphicsPath)
    Private gbCampoCooling As List(Of GraphicsPath)
    Private gbCampoOnlyCooling As List(Of GraphicsPath)
    Private gbLineeParzializzazione As List(Of GraphicsPath)
    Private gbStringhe As List(Of GraphicsPath)
    ''' <summary>
    ''' Not created here. GestisciAppEnvelope calls Reset on it, so it must be assigned before the
    ''' first call.
    ''' </summary>
    Private gbPuntoSelezionato As GraphicsPath
    Private gbStringheLegenda As List(Of GraphicsPath)
    Private gbLineeLegenda As List(Of GraphicsPath)
    Private gbRettangoliLegenda As List(Of GraphicsPath)

    Friend WithEvents lbl_title_Ref As System.Windows.Forms.Label
    Friend WithEvents lbl_conditions_ref As System.Windows.Forms.Label
    Friend WithEvents lbl_cert As System.Windows.Forms.Label
    Friend WithEvents pbox_certification_3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_certification_2 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_cert_title As System.Windows.Forms.Label
    Friend WithEvents pbox_certification_1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' When rect is passed, its width and height set the scale instead of p's bounds. Fonts and the
    ''' point marker also shrink (text 11 instead of 16, marker 5 instead of 10 pixels). Passing an
    ''' empty Rectangle counts as omitting rect, because the comparison is with Nothing, the
    ''' all-zero rectangle.
    ''' </summary>
    Private Sub GestisciAppEnvelope(ByRef p As PictureBox, ByRef SingleComp As Performance, Optional rect As Rectangle = Nothing)

        Dim listaPunti As New List(Of Point)
        lbl_title_Ref.Font = New Font(lbl_title_Ref.Font.FontFamily, 11, FontStyle.Bold)
        lbl_conditions_ref.Font = New Font(lbl_conditions_ref.Font, CType(Me.Font.Size = 12, FontStyle))
        lbl_cert_title.Font = New Font(lbl_title_Ref.Font.FontFamily, 11, FontStyle.Bold)
        lbl_cert.Font = New Font(lbl_conditions_ref.Font, CType(Me.Font.Size = 12, FontStyle))
        ' The visible texts are built from dictionary entries and from labels already filled on
        ' frmMainScreen, so that screen must be loaded first.
        lbl_title_Ref.Text = frmMainScreen.gbDizionario.Desc2(183) & " " & frmMainScreen.gbDizionario.Desc2(186)
        lbl_conditions_ref.Text = frmMainScreen.lbl_OH_ref.Text & vbCrLf & vbCrLf & frmMainScreen.lbl_SC_ref.Text & vbCrLf & vbCrLf & "- 100" & frmMainScreen.gbDizionario.Desc2(2117)
        lbl_cert_title.Text = frmMainScreen.lbl_cert_title.Text
        lbl_cert.Text = frmMainScreen.lbl_cert_1.Text & vbCrLf & vbCrLf &
            frmMainScreen.lbl_cert_2.Text & vbCrLf & vbCrLf &
            frmMainScreen.lbl_cert_3.Text

        Dim bPicture As Bitmap
        Dim Temp, QualeCurva As Integer
        Dim FormatoString As StringFormat

        Dim minX, maxX, minY, maxY, TeLim, TcLim As Double
        Dim k As Compressor
        Dim sngGradoDiLibertà_Y, sngGradoDiLibertà_X As Double

        Dim ScalaTempX, ScalaTempY, InterceptTempX, InterceptTempY As Double
        Dim stepAsseX, stepAsseY As Double
        Dim punto, puntoFine As Point

        Dim ListaComp As ListWelrevioCompressors

        ' A single bitmap variable is passed to all three RecuperaImmagine calls and then assigned
        ' as each picture box's background.
        bPicture = New Bitmap(5, 5)
        LibreriaUtility.RecuperaImmagine(frmMainScreen.pbox_certification_1, bPicture)
        pbox_certification_1.BackgroundImage = bPicture
        pbox_certification_1.BackgroundImageLayout = ImageLayout.Zoom
        LibreriaUtility.RecuperaImmagine(frmMainScreen.pbox_certification_2, bPicture)
        pbox_certification_2.BackgroundImage = bPicture
        pbox_certification_2.BackgroundImageLayout = ImageLayout.Zoom
        LibreriaUtility.RecuperaImmagine(frmMainScreen.pbox_certification_3, bPicture)
        pbox_certification_3.BackgroundImage = bPicture
        pbox_certification_3.BackgroundImageLayout = ImageLayout.Zoom

        gbGriglia = New List(Of GraphicsPath)
        gbCampo = New List(Of GraphicsPath)
        gbStringhe = New List(Of GraphicsPath)

        With frmMainScreen
            ' Air-condensing units keep their own compressor list. The list chosen here also
            ' supplies ModelDef, which later picks the legend wording.
            If Not .gbIsAirCondUnit Then
                k = .Compressori(SingleComp.Compressor, "index")
                ListaComp = .Compressori
            Else
                k = .gbUnitàCondensantiAria.Compressori(SingleComp.Compressor, "index")
                ListaComp = .gbUnitàCondensantiAria.Compressori
            End If

            k.CalcLimEstremi(minX, maxX, minY, maxY)
            minX = .gbUM(5).CustomUM(minX)
            maxX = .gbUM(5).CustomUM(maxX)
            ' For SK compressors the Y axis uses the same gbUM(5) conversion as X. Every other
            ' type uses gbUM(7). This same split recurs for every limit point and axis label
            ' below.
            If k.Type = "SK" Then
                minY = .gbUM(5).CustomUM(minY)
                maxY = .gbUM(5).CustomUM(maxY)
            Else
                minY = .gbUM(7).CustomUM(minY)
                maxY = .gbUM(7).CustomUM(maxY)
            End If
        End With

        sngGradoDiLibertà_X = 40
        sngGradoDiLibertà_Y = 40
        ' Grid spacing is 10 units when gbUM(5) is in °F and 5 otherwise. For TK compressors the Y
        ' step is 10 passed through gbUM(7).CustomUM.
        If frmMainScreen.gbUM(5).Unità = "°F" Then
            stepAsseX = 10
            stepAsseY = 10
        Else
            stepAsseX = 5
            stepAsseY = 5
        End If
        With frmMainScreen
            If k.Type = "TK" Then stepAsseY = .gbUM(7).CustomUM(10)
        End With

        ' The axis range actually used for scaling, grid and labels is the shared LibreriaGrafica
        ' bounds read here.
        minY = LibreriaGrafica.gbMinY
        maxY = LibreriaGrafica.gbMaxY

        minX = LibreriaGrafica.gbMinX
        maxX = LibreriaGrafica.gbMaxX

        If rect = Nothing Then
            ' Linear mapping that leaves sngGradoDiLibertà pixels on every side. Example: width
            ' 600, minX −40, maxX 20 gives scale 520/60 ≈ 8.667 and intercept 40 + 40·8.667 ≈
            ' 386.7. So −40 maps to 40 px and 20 maps to 560 px. maxX equal to minX would divide
            ' by zero.
            ScalaTempX = (p.Bounds.Width - 2 * sngGradoDiLibertà_X) / (maxX - minX)
            ScalaTempY = (p.Bounds.Height - 2 * sngGradoDiLibertà_Y) / (maxY - minY)
            InterceptTempX = sngGradoDiLibertà_X - minX * ScalaTempX
            ' Y is negated later so that larger values sit higher on screen. Example: height 400,
            ' minY 20, maxY 60 gives scale 8 and intercept 400 − 40 + 160 = 520. So 20 maps to 360
            ' px and 60 maps to 40 px.
            InterceptTempY = p.Bounds.Height - sngGradoDiLibertà_Y + minY * ScalaTempY
        Else
            ScalaTempX = (rect.Width - 2 * sngGradoDiLibertà_X) / (maxX - minX)
            ScalaTempY = (rect.Height - 2 * sngGradoDiLibertà_Y) / (maxY - minY)
            InterceptTempX = sngGradoDiLibertà_X - minX * ScalaTempX
            InterceptTempY = rect.Height - sngGradoDiLibertà_Y + minY * ScalaTempY
        End If


        ' Temp is an Integer, so the loop bounds and step are converted to whole numbers. Vertical
        ' grid lines run from the bottom (minY) to the top (maxY) of the plot area.
        For Temp = minX To maxX Step stepAsseX
            gbGriglia.Add(New GraphicsPath())
            punto.X = Temp * ScalaTempX + InterceptTempX
            puntoFine.X = punto.X
            punto.Y = -minY * ScalaTempY + InterceptTempY
            puntoFine.Y = -maxY * ScalaTempY + InterceptTempY
            gbGriglia.Last.AddLine(punto, puntoFine)
        Next
        ' Horizontal grid lines, one per Y step, spanning minX to maxX. The Double pixel values
        ' are rounded when stored into the integer Point fields.
        For Temp = minY To maxY Step stepAsseY
            gbGriglia.Add(New GraphicsPath())
            punto.X = minX * ScalaTempX + InterceptTempX
            puntoFine.X = maxX * ScalaTempX + InterceptTempX

            punto.Y = -Temp * ScalaTempY + InterceptTempY
            puntoFine.Y = -Temp * ScalaTempY + InterceptTempY
            gbGriglia.Last.AddLine(punto, puntoFine)
        Next

        With frmMainScreen
            listaPunti.Clear()
            ' The main envelope takes the standard or the eco limit arrays depending on
            ' SingleComp.isEco. Its point count comes from k.Te_limit.Count, so the Tc and eco
            ' arrays must be at least that long.
            For Temp = 0 To k.Te_limit.Count - 1
                If SingleComp.isEco = 0 Then
                    TeLim = k.Te_limit(Temp)
                    TcLim = k.Tc_limit(Temp)
                Else
                    TeLim = k.Te_eco_limit(Temp)
                    TcLim = k.Tc_eco_limit(Temp)
                End If
                'Potrebbe non esserci un Te_limite, vai avanti questo è solo un esempio
                If TeLim <> TcLim Then
                    If k.Type = "SK" Then
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(5).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    Else
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(7).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    End If

                End If
            Next
            ' The outer envelope is always added, even with few or no points. The two zones below
            ' are added only when at least three points survive.
            gbCampo.Add(New GraphicsPath())
            gbCampo.Last.AddPolygon(listaPunti.ToArray)
            listaPunti.Clear()

            gbCampoCooling = New List(Of GraphicsPath)
            ' The additional-cooling zone uses the same filtering and conversions as the main
            ' envelope. The "Additional cooling required" legend entry refers to this zone.
            For Temp = 0 To k.Cooling_Limit_Count - 1
                If SingleComp.isEco = 0 Then
                    TeLim = k.Te_Cooling_limit(Temp)
                    TcLim = k.Tc_Cooling_limit(Temp)
                Else
                    TeLim = k.Te_eco_Cooling_limit(Temp)
                    TcLim = k.Tc_eco_Cooling_limit(Temp)
                End If
                'non è detto che ci sia un punto per questo limite da mostrare adesso quindi va controllato
                If TeLim <> TcLim Then
                    If k.Type = "SK" Then
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(5).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    Else
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(7).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    End If
                End If
            Next
            ' With fewer than three points the list stays empty, so drawing code must allow
            ' gbCampoCooling to have no entries.
            If listaPunti.Count > 2 Then
                gbCampoCooling.Add(New GraphicsPath())
                gbCampoCooling.Last.AddPolygon(listaPunti.ToArray)
            End If
            listaPunti.Clear()

            gbCampoOnlyCooling = New List(Of GraphicsPath)
            ' A second optional zone is built from the injection limit arrays, with the same
            ' rules.
            For Temp = 0 To k.Inj_Limit_Count - 1
                If SingleComp.isEco = 0 Then
                    TeLim = k.Te_Inj_limit(Temp)
                    TcLim = k.Tc_Inj_limit(Temp)
                Else
                    TeLim = k.Te_eco_Inj_limit(Temp)
                    TcLim = k.Tc_eco_Inj_limit(Temp)
                End If
                'non è detto che ci sia un punto per questo limite da mostrare adesso quindi va controllato
                If TeLim <> TcLim Then
                    If k.Type = "SK" Then
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(5).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    Else
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(7).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    End If
                End If
            Next
            If listaPunti.Count > 2 Then
                gbCampoOnlyCooling.Add(New GraphicsPath())
                gbCampoOnlyCooling.Last.AddPolygon(listaPunti.ToArray)
            End If
            gbLineeParzializzazione = New List(Of GraphicsPath)
            listaPunti.Clear()
            ' Each of the three part-load curves (Purple, Green, Maroon, in that order) is a
            ' straight segment between two limit points. It is added only if both endpoints pass
            ' the Te ≠ Tc filter.
            For QualeCurva = 0 To 1
                If SingleComp.isEco = 0 Then
                    TeLim = k.Te_Purple_limit(QualeCurva)
                    TcLim = k.Tc_Purple_limit(QualeCurva)
                Else
                    TeLim = k.Te_eco_Purple_limit(QualeCurva)
                    TcLim = k.Tc_eco_Purple_limit(QualeCurva)
                End If
                If TeLim <> TcLim Then
                    If k.Type = "SK" Then
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(5).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    Else
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(7).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    End If
                End If
            Next
            ' A skipped curve leaves no entry, so later curves move down in
            ' gbLineeParzializzazione. Index 1 is the Green line only if the Purple one was added.
            If listaPunti.Count > 1 Then
                gbLineeParzializzazione.Add(New GraphicsPath())
                gbLineeParzializzazione.Last.AddLine(listaPunti(0), listaPunti(1))
            End If
            listaPunti.Clear()
            For QualeCurva = 0 To 1
                If SingleComp.isEco = 0 Then
                    TeLim = k.Te_Green_limit(QualeCurva)
                    TcLim = k.Tc_Green_limit(QualeCurva)
                Else
                    TeLim = k.Te_eco_Green_limit(QualeCurva)
                    TcLim = k.Tc_eco_Green_limit(QualeCurva)
                End If
                If TeLim <> TcLim Then
                    If k.Type = "SK" Then
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(5).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    Else
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(7).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    End If
                End If
            Next
            If listaPunti.Count > 1 Then
                gbLineeParzializzazione.Add(New GraphicsPath())
                gbLineeParzializzazione.Last.AddLine(listaPunti(0), listaPunti(1))
            End If
            listaPunti.Clear()
            For QualeCurva = 0 To 1
                If SingleComp.isEco = 0 Then
                    TeLim = k.Te_Maroon_limit(QualeCurva)
                    TcLim = k.Tc_Maroon_limit(QualeCurva)
                Else
                    TeLim = k.Te_eco_Maroon_limit(QualeCurva)
                    TcLim = k.Tc_eco_Maroon_limit(QualeCurva)
                End If
                If TeLim <> TcLim Then
                    If k.Type = "SK" Then
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(5).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    Else
                        listaPunti.Add(New Point(.gbUM(5).CustomUM(TeLim) * ScalaTempX + InterceptTempX, -.gbUM(7).CustomUM(TcLim) * ScalaTempY + InterceptTempY))
                    End If
                End If
            Next
            If listaPunti.Count > 1 Then
                gbLineeParzializzazione.Add(New GraphicsPath())
                gbLineeParzializzazione.Last.AddLine(listaPunti(0), listaPunti(1))
            End If
        End With

        FormatoString = New StringFormat
        Dim fontString As New FontFamily("Arial")
        Dim StileString As Integer = 0
        Dim Dimensione As Integer = 16
        ' Labels are 16-point in the picture box and 11-point when drawing into a rectangle.
        If rect <> Nothing Then Dimensione = 11
        FormatoString.Alignment = StringAlignment.Center
        FormatoString.LineAlignment = StringAlignment.Center
        gbStringhe.Add(New GraphicsPath())
        ' gbStringhe[0] holds the X tick values, centred 10 px below the plot's bottom edge, plus
        ' the X axis title 30 px below it at mid-range.
        For Temp = minX To maxX Step stepAsseX
            punto.X = Temp * ScalaTempX + InterceptTempX
            punto.Y = -minY * ScalaTempY + InterceptTempY + 10
            gbStringhe.Last.AddString(CStr(Temp), fontString, StileString, Dimensione, punto, FormatoString)
        Next
        punto.X = (minX + maxX) / 2 * ScalaTempX + InterceptTempX
        punto.Y = -minY * ScalaTempY + InterceptTempY + 30
        gbStringhe.Last.AddString(frmMainScreen.gbDizionario.Desc2(143) & " [" & frmMainScreen.gbUM(5).Unità & "]", fontString, StileString, Dimensione, punto, FormatoString)

        ' gbStringhe[1] holds the Y tick values, centred 12 px left of the plot's left edge.
        gbStringhe.Add(New GraphicsPath()) ''ADESSO ASSE Y
        For Temp = minY To maxY Step stepAsseY
            punto.X = minX * ScalaTempX + InterceptTempX - 12
            punto.Y = -Temp * ScalaTempY + InterceptTempY
            gbStringhe.Last.AddString(CStr(Temp), fontString, StileString, Dimensione, punto, FormatoString)
        Next
        ' gbStringhe[2], the Y axis title, is built at (0,0) unlike the other labels, so its final
        ' position is not set here.
        punto.X = 0
        punto.Y = 0

        gbStringhe.Add(New GraphicsPath())
        If k.Type = "SK" Then
            gbStringhe.Last.AddString(frmMainScreen.gbDizionario.Desc2(144) & " [" & frmMainScreen.gbUM(5).Unità & "]", fontString,
                                      StileString, Dimensione, punto, FormatoString)
        Else
            gbStringhe.Last.AddString(frmMainScreen.gbDizionario.Desc2(2092) & " [" & frmMainScreen.gbUM(7).Unità & "]", fontString,
                                      StileString, Dimensione, punto, FormatoString)

        End If

        'Disegna il punto selezionato
        Dim posizionePunto As Point = Nothing
        Dim larghezzaPunto As Integer = 10
        If rect <> Nothing Then larghezzaPunto = 5
        With frmMainScreen
            ' The marker's X comes straight from the evaporating-temperature control. Only Y
            ' depends on which quantity the condensing axis shows.
            posizionePunto.X = .ud_Te.Value * ScalaTempX + InterceptTempX
            ' With index 1 the ud_SC value is plotted directly. With the selector hidden, ud_Tc is
            ' used directly. Otherwise ud_Tc is converted back from gbUM(5) and raised to kelvin
            ' (+273.15). It then goes through p_D for R744, is divided by 100000 and is converted
            ' with gbUM(7).
            If .box_SkTk.SelectedIndex = 1 Then
                posizionePunto.Y = -.ud_SC.Value * ScalaTempY + InterceptTempY
            ElseIf Not .box_SkTk.Visible Then
                posizionePunto.Y = -.ud_Tc.Value * ScalaTempY + InterceptTempY
            Else
                posizionePunto.Y = -(.gbUM(7).CustomUM(LibreriaRefrigerante.p_D("R744", .gbUM(5).ReverseCustomUM(.ud_Tc.Value) + 273.15)) / 100000) * ScalaTempY + InterceptTempY
            End If
        End With

        gbPuntoSelezionato.Reset()
        ' The ellipse is centred on the point. Example: centre (200,150) and width 10 give the
        ' square (195,145)–(205,155).
        gbPuntoSelezionato.AddEllipse(CInt(posizionePunto.X - larghezzaPunto / 2), CInt(posizionePunto.Y - larghezzaPunto / 2), larghezzaPunto, larghezzaPunto)

        ' Legend text is left-aligned from its anchor. The axis labels above were centred on
        ' theirs.
        FormatoString.Alignment = StringAlignment.Near

        gbStringheLegenda = New List(Of GraphicsPath)

        ' When ModelDef is 166 the three part-load legend labels show frequencies instead of
        ' percentages. Positions are the same in both branches.
        If Not ListaComp.ModelDef = 166 Then
            'To draw Limit 25/50/75%
            gbStringheLegenda.Add(New GraphicsPath())
            ' The labels start at the 0, 1/4 and 2/4 points of the X range plus 15 px, and sit 15
            ' px above the top edge of the plot. Example: a plot from 40 to 560 px gives x = 55,
            ' 185 and 315.
            punto.X = CalcolaX(minX + (maxX - minX) / 4 * 0, ScalaTempX, InterceptTempX) + 15
            punto.Y = CalcolaY(maxY, ScalaTempY, InterceptTempY) - 15
            gbStringheLegenda.Last.AddString("Limit at " & "25" & "%", fontString,
                                      StileString, Dimensione, punto, FormatoString)
            gbStringheLegenda.Add(New GraphicsPath())
            punto.X = CalcolaX(minX + (maxX - minX) / 4 * 1, ScalaTempX, InterceptTempX) + 15
            punto.Y = CalcolaY(maxY, ScalaTempY, InterceptTempY) - 15
            gbStringheLegenda.Last.AddString("Limit at " & "50" & "%", fontString,
                                      StileString, Dimensione, punto, FormatoString)
            gbStringheLegenda.Add(New GraphicsPath())
            punto.X = CalcolaX(minX + (maxX - minX) / 4 * 2, ScalaTempX, InterceptTempX) + 15
            punto.Y = CalcolaY(maxY, ScalaTempY, InterceptTempY) - 15
            gbStringheLegenda.Last.AddString("Limit at " & "75" & "%", fontString,
                                      StileString, Dimensione, punto, FormatoString)
        Else
            'To draw Limit 60/65/70 Hz
            gbStringheLegenda.Add(New GraphicsPath())
            punto.X = CalcolaX(minX + (maxX - minX) / 4 * 0, ScalaTempX, InterceptTempX) + 15
            punto.Y = CalcolaY(maxY, ScalaTempY, InterceptTempY) - 15
            gbStringheLegenda.Last.AddString("Limit at " & "60Hz", fontString,
                                      StileString, Dimensione, punto, FormatoString)
            gbStringheLegenda.Add(New GraphicsPath())
            punto.X = CalcolaX(minX + (maxX - minX) / 4 * 1, ScalaTempX, InterceptTempX) + 15
            punto.Y = CalcolaY(maxY, ScalaTempY, InterceptTempY) - 15
            gbStringheLegenda.Last.AddString("Limit at " & "65Hz", fontString,
                                      StileString, Dimensione, punto, FormatoString)
            gbStringheLegenda.Add(New GraphicsPath())
            punto.X = CalcolaX(minX + (maxX - minX) / 4 * 2, ScalaTempX, InterceptTempX) + 15
            punto.Y = CalcolaY(maxY, ScalaTempY, InterceptTempY) - 15
            gbStringheLegenda.Last.AddString("Limit at " & "70Hz", fontString,
                                      StileString, Dimensione, punto, FormatoString)
        End If

        ' The additional-cooling caption sits above the first part-load label, 30 px above the
        ' plot's top edge.
        gbStringheLegenda.Add(New GraphicsPath())
        punto.X = CalcolaX(minX + (maxX - minX) / 4 * 0, ScalaTempX, InterceptTempX) + 15
        punto.Y = CalcolaY(maxY, ScalaTempY, InterceptTempY) - 30
        gbStringheLegenda.Last.AddString("Additional cooling required", fontString,
                                          StileString, Dimensione, punto, FormatoString)

        'Disegno le linee della legenda
        gbLineeLegenda = New List(Of GraphicsPath)
        ' One sample line under each part-load label, 5 px above the top edge, from quarter Temp +
        ' 15 px to quarter Temp+1 − 10 px. Example: on a 40–560 px plot the first segment runs
        ' from x 55 to 160. The three paths follow the Purple, Green, Maroon order of the curves.
        For Temp = 0 To 2
            listaPunti.Clear()
            listaPunti.Add(New Point(CalcolaX(gbMinX + (gbMaxX - gbMinX) / 4 * Temp, ScalaTempX, InterceptTempX) + 15,
                                  CalcolaY(gbMaxY, ScalaTempY, InterceptTempY) - 5))
            listaPunti.Add(New Point(CalcolaX(gbMinX + (gbMaxX - gbMinX) / 4 * (Temp + 1), ScalaTempX, InterceptTempX) - 10,
                                  CalcolaY(gbMaxY, ScalaTempY, InterceptTempY) - 5))
            gbLineeLegenda.Add(New GraphicsPath())
            gbLineeLegenda.Last.AddLine(listaPunti(0), listaPunti(1))
        Next
        'Disegno i rettangoli della Legenda della zona AHRI
        listaPunti.Clear()

        gbRettangoliLegenda = New List(Of GraphicsPath)
        gbRettangoliLegenda.Add(New GraphicsPath())
        ' A swatch 10 px tall, between 25 and 35 px above the top edge, from the 2/8 point + 95 px
        ' to the 3/8 point + 85 px. Example: on a 40–560 px plot that is x 265 to 320, to the
        ' right of the additional-cooling caption.
        listaPunti.Add(New Point(CalcolaX(gbMinX + (gbMaxX - gbMinX) / 8 * 2, ScalaTempX, InterceptTempX) + 15 + 80,
                              CalcolaY(gbMaxY, ScalaTempY, InterceptTempY) - 25))

        listaPunti.Add(New Point(CalcolaX(gbMinX + (gbMaxX - gbMinX) / 8 * 3, ScalaTempX, InterceptTempX) - 10 + 15 + 80,
                              CalcolaY(gbMaxY, ScalaTempY, InterceptTempY) - 25))

        listaPunti.Add(New Point(CalcolaX(gbMinX + (gbMaxX - gbMinX) / 8 * 3, ScalaTempX, InterceptTempX) - 10 + 15 + 80,
                              CalcolaY(gbMaxY, ScalaTempY, InterceptTempY) - 35))

        listaPunti.Add(New Point(CalcolaX(gbMinX + (gbMaxX - gbMinX) / 8 * 2, ScalaTempX, InterceptTempX) + 15 + 80,
                              CalcolaY(gbMaxY, ScalaTempY, InterceptTempY) - 35))

        gbRettangoliLegenda.Last.AddPolygon(listaPunti.ToArray)
        listaPunti.Clear()

    End Sub

    ''' <summary>
    ''' The same X mapping as the inline code, using the scale and intercept computed for the
    ''' current target size.
    ''' </summary>
    Private Function CalcolaX(ByVal Value As Double, ByVal Scala As Double, ByVal Intercetta As Double) As Double
        CalcolaX = Value * Scala + Intercetta
    End Function
    ''' <summary>
    ''' Negated like the inline Y mapping, so a larger value gives a smaller pixel row, which is
    ''' higher on screen.
    ''' </summary>
    Private Function CalcolaY(ByVal Value As Double, ByVal Scala As Double, ByVal Intercetta As Double) As Double
        CalcolaY = -Value * Scala + Intercetta
    End Function

End Class
