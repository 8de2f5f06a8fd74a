''' <summary>
''' I risultati di Calculate: in tblPerformanceDetails una colonna per ogni elemento di Ciclo e,
''' con più elementi, quella del totale; le grandezze sono le intestazioni delle righe, così il
''' numero di colonne è il numero di risultati (la stampa P&amp;I lo legge).
''' </summary>
Public Class frm_info
    Inherits Form
    Friend WithEvents tblPerformanceDetails As New DataGridView

    Public Sub New()
        With tblPerformanceDetails
            .Name = "tblPerformanceDetails"
            .Dock = DockStyle.Fill
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .RowHeadersWidth = 230
            .BackgroundColor = Color.White
            .SelectionMode = DataGridViewSelectionMode.CellSelect
        End With
        Controls.Add(tblPerformanceDetails)
        ClientSize = New Size(760, 300)
        StartPosition = FormStartPosition.CenterParent
        Name = "frm_info"
    End Sub

    ''' <summary>Senza cella corrente: nessuna evidenza e nessuna freccia sulle intestazioni.</summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        tblPerformanceDetails.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Ogni elemento con le sue unità (valore per unità × FS + × VS, come DefineTotal li somma),
    ''' nelle unità mostrate; un punto fuori dai limiti mostra l'errore invece dei numeri.
    ''' </summary>
    Friend Sub MostraRisultati(ByVal c As PerformanceTOT)
        Dim d As GestioneLingua = frmMainScreen.gbDizionario
        Text = d.Desc2(111)
        With tblPerformanceDetails
            .Columns.Clear()
            .Rows.Clear()
            For i As Integer = 1 To c.CountSingleComp
                .Columns.Add("col_" & i, c(i).CName)
            Next
            If c.CountSingleComp > 1 Then .Columns.Add("col_tot", c.PTotalComp.CName)
            For Each col As DataGridViewColumn In .Columns
                col.Width = 160
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            Dim titoli() As String = {d.Desc2(6025), d.Desc2(72), d.Desc2(74), d.Desc2(76), d.Desc2(75), d.Desc2(77), d.Desc2(78), d.Desc2(79), d.Desc2(98), d.Desc2(6026)}
            .Rows.Add(titoli.Length)
            For r As Integer = 0 To titoli.Length - 1
                .Rows(r).HeaderCell.Value = titoli(r)
            Next
            Dim unità As Integer = 0
            For i As Integer = 1 To c.CountSingleComp
                Colonna(i - 1, c(i), c(i).FS, c(i).VS, c(i).FS + c(i).VS, Errore(c(i)))
                unità += c(i).FS + c(i).VS
            Next
            If c.CountSingleComp > 1 Then Colonna(c.CountSingleComp, c.PTotalComp, 1, 0, unità, ErroreTotale(c.PTotalComp))
            .CurrentCell = Nothing
        End With
    End Sub

    ''' <summary>
    ''' La colonna col di p con fs unità a velocità fissa e vs a velocità variabile (il totale ha
    ''' già tutto sommato nei campi _FS: fs 1, vs 0) e il numero di unità mostrato. Con un errore
    ''' le grandezze restano "-" e la nota lo dice; un avviso va nella nota accanto ai numeri.
    ''' </summary>
    Private Sub Colonna(ByVal col As Integer, ByVal p As Performance, ByVal fs As Integer, ByVal vs As Integer, ByVal unità As Integer, ByVal nota As (Testo As String, Blocca As Boolean))
        Dim um() As UnitaMisura = frmMainScreen.gbUM
        Dim v(9) As String
        v(0) = unità.ToString
        If nota.Blocca Then
            For r As Integer = 1 To 8
                v(r) = "-"
            Next
        Else
            Dim potenza As Double = p.PowerInput_FS * fs + p.PowerInput_VS * vs
            Dim evaporatore As Double = p.EvaporatorCapacity_FS * fs + p.EvaporatorCapacity_VS * vs
            Dim condensatore As Double = p.CondenserCapacity_FS * fs + p.CondenserCapacity_VS * vs
            v(1) = um(0).CustomUMs(p.CoolingCapacity_FS * fs + p.CoolingCapacity_VS * vs)
            v(2) = um(0).CustomUMs(evaporatore)
            v(3) = um(0).CustomUMs(condensatore)
            v(4) = um(1).CustomUMs(potenza)
            v(5) = um(10).CustomUMs(p.Current_FS * fs + p.Current_VS * vs)
            ' COP come DefineTotal: evaporatore in raffreddamento, condensatore in riscaldamento.
            v(6) = um(15).CustomUMs(If(p.Mode = enuMode.Cooling, evaporatore, condensatore) / potenza)
            v(7) = um(2).CustomUMs(p.MassFlow_Asp_FS * fs + p.MassFlow_Asp_VS * vs)
            v(8) = um(5).CustomUMs(If(fs > 0, p.Tdis_FS, p.CalcTdis(p("2VS").H)))
        End If
        v(9) = nota.Testo
        For r As Integer = 0 To 9
            tblPerformanceDetails(col, r).Value = v(r)
        Next
    End Sub

    ''' <summary>ErrorCode "10": fuori dall'inviluppo; Error_I 2: raffreddamento aggiuntivo.</summary>
    Private Function Errore(ByVal p As Performance) As (Testo As String, Blocca As Boolean)
        Dim d As GestioneLingua = frmMainScreen.gbDizionario
        If p.ErrorCode <> "" Then Return (If(p.ErrorCode = "10", d.Desc2(6027), p.ErrorCode), True)
        If (p.FS > 0 And p.Error_I_FS = 2) Or (p.VS > 0 And p.Error_I_VS = 2) Then Return (d.Desc2(146), False)
        Return ("", False)
    End Function

    ''' <summary>
    ''' Il totale porta il testo di DefineTotal; con 2155 / 2156 i totali sono calcolati e il
    ''' testo è solo un avviso.
    ''' </summary>
    Private Function ErroreTotale(ByVal p As Performance) As (Testo As String, Blocca As Boolean)
        Dim d As GestioneLingua = frmMainScreen.gbDizionario
        If p.ErrorCode = "" Then Return ("", False)
        Return (p.ErrorCode, p.ErrorCode <> d.Desc2(2155) And p.ErrorCode <> d.Desc2(2156))
    End Function
End Class
