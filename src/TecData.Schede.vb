Imports System.Drawing.Drawing2D

Partial Public Class TecData
    Friend WithEvents tblEcodesign As System.Windows.Forms.DataGridView
    ' Indice dei cicli della stampa.
    Private bt As Integer
    ' True mentre il gruppo dimensioni della stampa continua sulla pagina seguente.
    Private aggiungiPag As Boolean
    ' 0 altri modelli, 1 bistadio senza eco, 2 bistadio con eco.
    Private is2stageECO As Integer
    Public gbBoxUnitIndex As Integer
    ' Lo schema dei collegamenti elettrici, per la stampa.
    Private gbConn As Image
    ' I documenti del compressore o dell'unità.
    Private ComboManuals As New Documentazione

    Public Sub New()
        InitializeComponent()

        ' La tabella dell'EcoDesign non è nel designer: la crea qui, sotto le etichette della
        ' scheda, e GestisciEcodesign la riempie.
        tblEcodesign = New DataGridView
        With tblEcodesign
            .Name = "tblEcodesign"
            .Location = New Point(47, 90)
            .Size = New Size(tabEcoDesign.Width - 94, tabEcoDesign.Height - 100)
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .ReadOnly = True
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.SelectionBackColor = Color.White
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.None
            .GridColor = Color.SteelBlue
        End With
        tabEcoDesign.Controls.Add(tblEcodesign)

        ' GestisciAppEnvelope azzera e riusa il punto selezionato, che deve quindi già esistere.
        gbPuntoSelezionato = New GraphicsPath
    End Sub

    ''' <summary>
    ''' Aggiunge in fondo a grid una riga testo / valore; con stile "0_Bold" la riga è in grassetto.
    ''' </summary>
    Private Sub AddRow(ByVal grid As DataGridView, ByVal testo As String, ByVal valore As String, Optional ByVal stile As String = "")
        Dim i As Integer = grid.Rows.Add(testo, valore)
        With grid.Rows(i)
            .Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            If stile = "0_Bold" Then .DefaultCellStyle.Font = New Font(grid.Font, FontStyle.Bold)
        End With
    End Sub

    ''' <summary>
    ''' Riempie tblPoly_EN con i coefficienti EN 12900 del compressore di c: colonna 0 C1…C10,
    ''' poi una colonna per grandezza con l'unità nell'intestazione. Le etichette delle condizioni
    ''' di riferimento restano nella forma "testo = valore" che la stampa divide.
    ''' </summary>
    Private Sub RecuperaPolyEN(ByVal c As Performance)
        Dim k As Compressor = CompressoreSelezionato(c)
        Dim coeff(3)() As Double
        For g As Integer = 0 To 3
            coeff(g) = k.Coefficienti(c.Refrigerant, g, c.isEco = 1)
        Next
        ScriviPoly(tblPoly_EN, k, c, coeff)

        With frmMainScreen
            ' Colonne strette a sinistra del pannello delle condizioni, intestazioni su tre righe
            ' come nella stampa.
            For Each col As DataGridViewColumn In tblPoly_EN.Columns
                col.Width = If(col.Index = 0, 40, 88)
            Next
            tblPoly_EN.ColumnHeadersHeight = 46

            ' Per i transcritici D è la pressione al gas cooler.
            If k.Type = "SK" Then
                lbl_legendSD.Text = "S= Tevap    ; D= Tcond"
                lbl_SC.Text = .gbDizionario.Desc2(124) & " = " & .gbUM(6).CustomUMs(k.PolySC)
            Else
                lbl_legendSD.Text = "S= Tevap    ; D= p Cond"
                lbl_formula_poly.Text = lbl_formula_poly.Text.Replace("D=Tcond", "D=p Cond")
                ' Senza "=" la stampa salta la riga del sottoraffreddamento.
                lbl_SC.Text = ""
            End If
            lbl_legendSD.Visible = k.Type <> "SK"
            lbl_Tasp.Text = .gbDizionario.Desc2(95) & " = " & .gbUM(6).CustomUMs(k.PolySH)
        End With
    End Sub

    ''' <summary>
    ''' Scrive in grid i coefficienti EN 12900 coeff(g): colonna 0 C1…C10, poi una colonna per
    ''' grandezza (0…3 di Compressor.Coefficienti: resa e potenza in W, corrente in A, portata in
    ''' kg/h) che il compressore ha per il refrigerante; "-" dove coeff(g) manca.
    ''' </summary>
    Private Sub ScriviPoly(ByVal grid As DataGridView, ByVal k As Compressor, ByVal c As Performance, ByVal coeff()() As Double)
        With frmMainScreen.gbDizionario
            Dim nomi() As String = {.Desc2(72) & " [W]", .Desc2(75) & " [W]", .Desc2(77) & " [A]", .Desc2(79) & " [kg/h]"}
            grid.Columns.Clear()
            For g As Integer = 0 To nomi.Length - 1
                ' Una grandezza senza dati per il refrigerante non ha colonna.
                If k.Coefficienti(c.Refrigerant, g, c.isEco = 1) IsNot Nothing Then
                    If grid.Columns.Count = 0 Then
                        grid.Columns.Add("C", "")
                        grid.Rows.Add(10)
                        For i As Integer = 0 To 9
                            grid(0, i).Value = "C" & (i + 1)
                        Next
                    End If
                    Dim col As Integer = grid.Columns.Add("G" & g, nomi(g))
                    For i As Integer = 0 To 9
                        grid(col, i).Value = If(coeff(g) Is Nothing, "-", coeff(g)(i).ToString("G6"))
                    Next
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Carica i documenti del compressore (o dell'unità) e li elenca in LinkLabel1, un link per
    ''' documento.
    ''' </summary>
    Private Sub GestisciDocumentazione()
        Dim nome As String
        With frmMainScreen
            If Not .gbIsAirCondUnit Then
                nome = .Compressori(gbComp, "index").CName
            Else
                nome = .gbUnitàCondensantiAria(.box_Unit.SelectedIndex).Nome
            End If
        End With

        ComboManuals = New Documentazione
        ComboManuals.Carica(My.Application.Info.DirectoryPath & "/DB/", nome)

        LinkLabel1.Text = ""
        LinkLabel1.Links.Clear()
        ' Il codice del documento dà anche la didascalia: chiave 30000 + codice del dizionario.
        For code As Integer = 0 To ComboManuals.DocumentName.Length - 1
            If ComboManuals.DocumentName(code) <> "" Then
                Dim testo As String = frmMainScreen.gbDizionario(30000 + code) & ": "
                Dim inizio As Integer = LinkLabel1.Text.Length + testo.Length
                LinkLabel1.Text &= testo & ComboManuals.DocumentName(code) & vbCrLf
                LinkLabel1.Links.Add(inizio, ComboManuals.DocumentName(code).Length, ComboManuals.DocumentName(code))
            End If
        Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Process.Start(My.Application.Info.DirectoryPath & "/doc/" & e.Link.LinkData)
        Catch
            MsgBox("PDF " & My.Forms.frmMainScreen.gbDizionario.Desc2(281), MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Passa tra le due viste del disegno (pbox_Drawing_Paint sceglie per SelectedIndex). Per il
    ''' bistadio la legenda segue: indice 0 senza eco, 1 con eco.
    ''' </summary>
    Private Sub box_DrawingsUnitsOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If is2stageECO > 0 And box_DrawingsOption.SelectedIndex >= 0 Then
            is2stageECO = box_DrawingsOption.SelectedIndex + 1
            ' Le stesse righe che GestisciDatiTecnici mostra per un solo dei due modi.
            For Each r As DataGridViewRow In tblLegend.Rows
                Select Case CStr(r.Cells(0).Value).Split(" "c)(0)
                    Case "18:"
                        r.Visible = is2stageECO = 1
                    Case "19:", "SC:", "LI:", "LO:"
                        r.Visible = is2stageECO = 2
                End Select
            Next
        End If
        pbox_Drawing.Refresh()
    End Sub

    ''' <summary>
    ''' Lo schema d'impianto con i valori di funzionamento, posti come nel gruppo 3 della stampa
    ''' ma scalati su pBox_PI.
    ''' </summary>
    Private Sub pBox_PI_Paint(sender As Object, e As PaintEventArgs) Handles pBox_PI.Paint
        Dim FontTitle1Big As New Font("Arial", 10, FontStyle.Bold)
        Dim Txt As String
        Dim sf As New StringFormat
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality

        With frmMainScreen
            ' L'immagine riempie pBox_PI senza deformarsi, centrata in orizzontale.
            Dim x As Double = Math.Min(pBox_PI.Width / .ImgSystem.Width, pBox_PI.Height / .ImgSystem.Height)
            Dim RectOriginDraw As New Rectangle((pBox_PI.Width - .ImgSystem.Width * x) \ 2, 0, .ImgSystem.Width * x, .ImgSystem.Height * x)
            e.Graphics.DrawImage(.ImgSystem, RectOriginDraw)

            ' Le stesse coordinate della stampa: x in pixel di pBox_PI, y su un'altezza di 330.
            Dim conv As Double = RectOriginDraw.Width / .pBox_PI.Width
            Dim convH As Double = RectOriginDraw.Height / 330
            Dim Scrivi = Sub(testo As String, px As Integer, py As Integer) e.Graphics.DrawString(testo, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + px * conv, RectOriginDraw.Y + py * convH))

            With .Ciclo.PTotalComp
                Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.Tasp), 1) & " " & frmMainScreen.gbUM(5).Unità, 360, 208)
                If .TransMode = 0 Then
                    Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.Tc), 1) & " " & frmMainScreen.gbUM(5).Unità, 185, 6)
                Else
                    Scrivi(Math.Round(frmMainScreen.gbUM(7).CustomUM(.Pgc), 1) & " " & frmMainScreen.gbUM(7).Unità, 180, 6)
                    Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.TgcOut), 1) & " " & frmMainScreen.gbUM(5).Unità, 95, 42)
                End If
                Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.Te), 2) & " " & frmMainScreen.gbUM(5).Unità, 189, 303)
                Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(LibreriaRefrigerante.T_D(.Refrigerant, .pEvap * 100000#) - 273.15 + .EvOH), 2) & " " & frmMainScreen.gbUM(5).Unità, 279, 300)

                ' Con un codice d'errore resta solo n/a; con più colonne in frm_info anche.
                If .ErrorCode = "" Then
                    If .OilCoolingCapacity_FS > 0 Then
                        Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.OilMaxTemp), 1) & " " & frmMainScreen.gbUM(5).Unità, 360, 107)
                        If frm_info.tblPerformanceDetails.ColumnCount = 1 Then
                            Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.OilCoolerOutletTemp_FS), 1) & " " & frmMainScreen.gbUM(5).Unità, 230, 150)
                        Else
                            Scrivi("n/a", 250, 150)
                        End If
                    ElseIf frm_info.tblPerformanceDetails.ColumnCount = 1 Then
                        Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.Tdis_FS), 1) & " " & frmMainScreen.gbUM(5).Unità, 360, 107)
                    Else
                        Scrivi("n/a", 360, 107)
                    End If
                Else
                    Scrivi("n/a", 362, 107)
                End If

                If frmMainScreen.ud_SC_Eco.Visible Then
                    Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(LibreriaRefrigerante.T_B(.Refrigerant, .pCond * 100000#) - 273.15 - .SC), 1) & " " & frmMainScreen.gbUM(5).Unità, 5, 219)
                    Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.TEco_Sat), 1) & " " & frmMainScreen.gbUM(5).Unità, 130, 195)
                    Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.Tliq), 1) & " " & frmMainScreen.gbUM(5).Unità, 83, 297)
                ElseIf .TransMode = 0 Then
                    Scrivi(Math.Round(frmMainScreen.gbUM(5).CustomUM(.Tliq), 1) & " " & frmMainScreen.gbUM(5).Unità, 5, 219)
                End If
            End With

            If .gbIsAirCondUnit Then
                Txt = .gbDizionario.Desc2(199) & vbCrLf & Math.Round(.ud_Ta.Value, 2) & " " & .gbUM(5).Unità
                sf.LineAlignment = StringAlignment.Center
                sf.Alignment = StringAlignment.Center
                e.Graphics.DrawString(Txt, FontTitle1Big, Brushes.Black, New Point(RectOriginDraw.X + RectOriginDraw.Width / 2, RectOriginDraw.Y + RectOriginDraw.Height / 2), sf)
            End If
        End With
    End Sub

    Private Sub panel_modifica_poly_Paint(sender As Object, e As PaintEventArgs) Handles panel_modifica_poly.Paint
        With panel_modifica_poly
            e.Graphics.DrawRectangle(Pens.SteelBlue, .ClientRectangle.X, .ClientRectangle.Y, .Width - 1, .Height - 1)
        End With
    End Sub
End Class
