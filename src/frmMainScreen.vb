''' <summary>
''' La schermata principale: carica i dati, raccoglie la selezione (famiglia, refrigerante,
''' condizioni, alimentazione, due righe di compressori o un'unità condensante), la calcola in
''' Ciclo e apre i dati tecnici di una riga. TecData la legge attraverso l'istanza predefinita.
''' </summary>
Public Class frmMainScreen

    Public gbDizionario As GestioneLingua
    Public gbUM(16) As UnitaMisura
    Public Famiglie As ListFamiglie
    Public Compressori As ListWelrevioCompressors
    Public gbFamiglieUnità As List(Of FamigliaUnità)
    Public gbUnitàCondensantiAria As ListAirCondensingUnits
    Public Ciclo As New PerformanceTOT
    Public gbFamigliaSelezionata As Integer
    Public gNumeroCompressore As Integer
    Public gbIsAirCondUnit As Boolean
    Public contaCompName As Integer
    Public automaticConn As Boolean
    Public gbSbloccaCampo As Boolean
    Public gbMotoreSelezionato As String = "0"
    Public stampaTecData As Boolean
    Public Shared isRSH As Boolean
    Public isCina As Boolean
    Public Show_catalogButton As Boolean
    Public Show_polyCatalogButton As Boolean
    Public EcoDesignCert As Welrevio.ErpCertification
    Public gbCustomerLines() As String = {"", "", ""}
    Public ImgSystem As Image

    ' Vero mentre Load riempie le caselle, così i cambi a catena non ricalcolano a metà.
    Private xCaricamento As Boolean

    Private ReadOnly Property dbFolder As String
        Get
            Return My.Application.Info.DirectoryPath & "/DB/"
        End Get
    End Property

#Region "Avvio"

    Private Sub frmMainScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        xCaricamento = True
        gbDizionario = New GestioneLingua(dbFolder)
        gbUM = UnitaMisura.Carica(dbFolder)
        Famiglie = New ListFamiglie
        Famiglie.Carica(dbFolder)
        gbFamiglieUnità = FamigliaUnità.Carica(dbFolder)

        AggiornaTesti()

        With gbDizionario
            Riempi(box_Mode, .Desc2(6002), .Desc2(6003))      'enuMode: Cooling, Heating
            Riempi(box_ReferenceT, .Desc2(6005), .Desc2(6006))
            Riempi(box_OH, .Desc2(95), .Desc2(96))           'surriscaldamento K / temperatura di aspirazione
            Riempi(box_EvOH, .Desc2(93), .Desc2(105))        'surriscaldamento all'evaporatore K / %
            Riempi(box_SC, .Desc2(124), .Desc2(125))         'sottoraffreddamento K / temperatura del liquido
            Riempi(box_SkTk, .Desc2(2099), .Desc2(2100))     'subcritico / transcritico
            Riempi(box_AdditionalOilCooler, .Desc2(6009), .Desc2(6010))
            Riempi(box_speedDisp, "50 Hz", "60 Hz")
            For n As Integer = 1 To 2
                Riempi(Riga(Of ComboBox)("box_Step_", n), "100 %", "75 %", "50 %")
                Riempi(Riga(Of ComboBox)("box_Eco_", n), .Desc2(6017), .Desc2(6018))
            Next
            For Each f As FamigliaUnità In gbFamiglieUnità
                box_FamilyUnits.Items.Add(f.Nome)
            Next
            For i As Integer = 0 To Famiglie.Count - 1
                box_Family.Items.Add(Famiglie(i, "index").Nome)
            Next
        End With

        ' Valori iniziali, dati in unità interne e mostrati nelle unità scelte.
        ud_Te.Value = CDec(gbUM(5).CustomUM(-10))
        ud_Tc.Value = CDec(gbUM(5).CustomUM(45))
        ud_SC.Value = 0
        ud_OH.Value = CDec(gbUM(6).CustomUM(10))
        ud_EvOH.Value = CDec(gbUM(6).CustomUM(5))
        ud_SC_Eco.Value = CDec(gbUM(6).CustomUM(5))
        ud_maxTdis.Value = CDec(gbUM(5).CustomUM(120))
        ud_Ta.Value = CDec(gbUM(5).CustomUM(32))

        ImgSystem = DisegnaImpianto()
        pBox_PI.Image = ImgSystem
        grp_Units.Enabled = False
        Panel3.Visible = False
        lbl_SEPR.Visible = False
        opt_Units.Enabled = gbFamiglieUnità.Count > 0

        If box_FamilyUnits.Items.Count > 0 Then box_FamilyUnits.SelectedIndex = 0
        If box_Family.Items.Count > 0 Then box_Family.SelectedIndex = 0
        AgganciaModifiche(Me)
        xCaricamento = False
        AzzeraCalcolo(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Testi dell'interfaccia dal dizionario; le unità mostrate vanno tra parentesi quadre.
    ''' </summary>
    Private Sub AggiornaTesti()
        With gbDizionario
            grp_Selection.Text = .Desc2(6028)
            opt_Compressors.Text = .Desc2(6019)
            opt_Units.Text = .Desc2(6020)
            lbl_Family.Text = .Desc2(6000)
            lbl_Refrigerant.Text = .Desc2(44)
            lbl_Mode.Text = .Desc2(6001)
            lbl_ReferenceT.Text = .Desc2(6004)
            lbl_powerSup.Text = .Desc2(138)
            lbl_speedDisp.Text = .Desc2(81)
            lbl_pSupDisp.Text = .Desc2(117)

            grp_Units.Text = .Desc2(6020)
            lbl_FamilyUnits.Text = .Desc2(6021)
            lbl_Unit.Text = .Desc2(2)
            lbl_fanSpeed.Text = .Desc2(6022)
            lbl_Ta.Text = .Desc2(199) & " [" & gbUM(5).Unità & "]"
            lbl_SEPR.Text = "SEPR"

            grp_Customer.Text = ""
            lbl_Customer_0.Text = .Desc2(2111)
            lbl_Customer_1.Text = .Desc2(2112)
            lbl_Customer_2.Text = .Desc2(250)

            grp_Certification.Text = .Desc2(6024)
            lbl_cert_title.Text = .Desc2(6024)

            grp_Conditions.Text = .Desc2(42)
            lbl_Te.Text = .Desc2(143) & " [" & gbUM(5).Unità & "]"
            lbl_SkTk.Text = .Desc2(84)
            lbl_Pgc.Text = .Desc2(2092)
            lbl_SC_Eco.Text = .Desc2(6014) & " [" & gbUM(6).Unità & "]"
            lbl_maxTdis.Text = .Desc2(6007) & " [" & gbUM(5).Unità & "]"
            lbl_OilCooler.Text = .Desc2(6008)
            lbl_ref_title.Text = .Desc2(182) & " (" & .Desc2(186) & ")"

            lbl_hComp.Text = .Desc2(191)
            lbl_hConn.Text = .Desc2(189)
            lbl_hFS.Text = .Desc2(6015)
            lbl_hVS.Text = .Desc2(6016)
            lbl_hStep.Text = .Desc2(2125)
            lbl_Eco.Text = .Desc2(66)
            cmd_TecData_1.Text = .Desc2(110)
            cmd_TecData_2.Text = .Desc2(110)
            cmd_Calculate.Text = .Desc2(6023)
        End With
    End Sub

    Private Sub Riempi(ByVal cb As ComboBox, ByVal ParamArray voci() As String)
        cb.Items.Clear()
        cb.Items.AddRange(voci)
        cb.SelectedIndex = 0
    End Sub

    ''' <summary>Il controllo nome & n della riga n di Panel2 (es. "box_Comp_" e 2).</summary>
    Private Function Riga(Of T As Control)(ByVal nome As String, ByVal n As Integer) As T
        Return DirectCast(Panel2.Controls(nome & n), T)
    End Function

    ''' <summary>
    ''' Ogni cambio di un dato toglie il risultato mostrato: i dati tecnici si aprono solo dopo
    ''' un Calculate sulla selezione che si vede.
    ''' </summary>
    Private Sub AgganciaModifiche(ByVal contenitore As Control)
        For Each c As Control In contenitore.Controls
            If TypeOf c Is ComboBox Then
                AddHandler DirectCast(c, ComboBox).SelectedIndexChanged, AddressOf AzzeraCalcolo
            ElseIf TypeOf c Is NumericUpDown Then
                AddHandler DirectCast(c, NumericUpDown).ValueChanged, AddressOf AzzeraCalcolo
            ElseIf TypeOf c Is RadioButton Then
                AddHandler DirectCast(c, RadioButton).CheckedChanged, AddressOf AzzeraCalcolo
            End If
            AgganciaModifiche(c)
        Next
    End Sub

    ''' <summary>
    ''' Dopo un cambio: niente dati tecnici finché non si ricalcola, e Calculate solo con almeno
    ''' una riga che ha unità (DefineTotal vuole almeno un elemento).
    ''' </summary>
    Private Sub AzzeraCalcolo(ByVal sender As Object, ByVal e As EventArgs)
        If xCaricamento Then Exit Sub
        cmd_TecData_1.Enabled = False
        cmd_TecData_2.Enabled = False
        cmd_Calculate.Enabled = RigaUsata(1) Or RigaUsata(2)
    End Sub

    ''' <summary>Una riga senza unità (FS = VS = 0) resta fuori dal calcolo.</summary>
    Private Function RigaUsata(ByVal n As Integer) As Boolean
        Return Riga(Of NumericUpDown)("ud_FS_", n).Value + Riga(Of NumericUpDown)("ud_VS_", n).Value > 0
    End Function

    Private Sub txt_Customer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Customer_0.TextChanged, txt_Customer_1.TextChanged, txt_Customer_2.TextChanged
        Dim t As TextBox = DirectCast(sender, TextBox)
        gbCustomerLines(CInt(t.Name.Substring(t.Name.Length - 1))) = t.Text
    End Sub

    ''' <summary>
    ''' Lo schema dell'impianto su cui TecData e la stampa scrivono i valori: 420 × 330 come
    ''' pBox_PI, con condensatore in alto, compressore e separatore dell'olio a destra,
    ''' evaporatore in basso, economizzatore e valvola di laminazione a sinistra.
    ''' </summary>
    Private Function DisegnaImpianto() As Bitmap
        Dim b As New Bitmap(420, 330)
        Using g As Graphics = Graphics.FromImage(b), p As New Pen(Color.SteelBlue, 2), f As New Font("Arial", 8)
            g.Clear(Color.White)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.DrawRectangle(p, 120, 28, 180, 24)            'condensatore
            g.DrawRectangle(p, 120, 276, 180, 22)           'evaporatore
            g.DrawEllipse(p, 300, 140, 56, 56)              'compressore
            g.DrawRectangle(p, 322, 76, 34, 26)             'separatore / raffreddatore dell'olio
            g.DrawRectangle(p, 40, 170, 60, 22)             'economizzatore
            g.DrawLines(p, New Point() {New Point(328, 140), New Point(328, 102)})
            g.DrawLines(p, New Point() {New Point(340, 76), New Point(340, 40), New Point(300, 40)})
            g.DrawLines(p, New Point() {New Point(120, 40), New Point(30, 40), New Point(30, 260)})
            g.DrawPolygon(p, New Point() {New Point(22, 260), New Point(38, 260), New Point(22, 276), New Point(38, 276)})
            g.DrawLines(p, New Point() {New Point(30, 276), New Point(30, 288), New Point(120, 288)})
            g.DrawLines(p, New Point() {New Point(300, 288), New Point(400, 288), New Point(400, 168), New Point(356, 168)})
            g.DrawLines(p, New Point() {New Point(30, 181), New Point(40, 181)})
            g.DrawLines(p, New Point() {New Point(100, 181), New Point(300, 181)})
            g.DrawString("P&I", f, Brushes.SteelBlue, 4, 4)
        End Using
        Return b
    End Function

#End Region

#Region "Famiglia, alimentazione, unità"

    Private Sub box_Family_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_Family.SelectedIndexChanged
        gbFamigliaSelezionata = box_Family.SelectedIndex
        Dim fam As Famiglia = Famiglie(gbFamigliaSelezionata, "index")
        ' Righe vuote finché la lista nuova non c'è: gli indici vecchi non valgono per essa.
        box_Comp_1.Items.Clear()
        box_Comp_2.Items.Clear()
        Compressori = New ListWelrevioCompressors
        Compressori.Carica(dbFolder, fam)

        box_Refrigerant.Items.Clear()
        box_Refrigerant.Items.AddRange(fam.Refrigeranti.ToArray)
        If box_Refrigerant.Items.Count > 0 Then box_Refrigerant.SelectedIndex = 0

        ' Con il motore: frequenza di rete e alimentazioni della famiglia; senza motore (giunto):
        ' la velocità a 50 o 60 Hz. box_powerSup vuota dice a TecData di non scrivere il motore.
        box_powerSup.Items.Clear()
        box_pSupDisp.Items.Clear()
        If fam.WithMotor Then
            For Each s As String In fam.Alimentazioni
                Dim hz As String = s.Split("/"c).Last & " Hz"
                If Not box_powerSup.Items.Contains(hz) Then box_powerSup.Items.Add(hz)
            Next
        End If
        lbl_powerSup.Visible = fam.WithMotor
        box_powerSup.Visible = fam.WithMotor
        lbl_pSupDisp.Visible = fam.WithMotor
        box_pSupDisp.Visible = fam.WithMotor
        lbl_speedDisp.Visible = Not fam.WithMotor
        box_speedDisp.Visible = Not fam.WithMotor
        box_Conn_1.Visible = fam.WithMotor
        box_Conn_2.Visible = fam.WithMotor
        lbl_hConn.Visible = fam.WithMotor
        If box_powerSup.Items.Count > 0 Then
            box_powerSup.SelectedIndex = 0
        Else
            gbUM(16).Unità = CStr(box_speedDisp.SelectedItem)
        End If

        ' Frequenza in Hz per i motori, velocità in rpm per i compressori aperti e la famiglia 157.
        If fam.WithMotor And fam.Key <> 157 Then
            lbl_hF.Text = gbDizionario.Desc2(138) & " [" & gbUM(9).Unità & "]"
        Else
            lbl_hF.Text = gbDizionario.Desc2(81) & " [" & gbUM(8).Unità & "]"
        End If

        ' Il ciclo transcritico vale solo per i compressori R744 di tipo "TK".
        ' TecData legge il selettore nascosto come "Tc in ordinata" nel grafico dei limiti.
        Dim tk As Boolean = Compressori.Count > 0 AndAlso Compressori(0, "index").Type = "TK" AndAlso Not gbIsAirCondUnit
        box_SkTk.Visible = tk
        lbl_SkTk.Visible = tk
        If Not tk Then
            box_SkTk.SelectedIndex = 0
        ElseIf box_SkTk.SelectedIndex = 0 Then
            ' Già subcritico: l'evento non scatta, ma la Tc iniziale del TK vale lo stesso.
            box_SkTk_SelectedIndexChanged(box_SkTk, EventArgs.Empty)
        End If

        RiempiRighe()
    End Sub

    Private Sub box_powerSup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_powerSup.SelectedIndexChanged
        box_pSupDisp.Items.Clear()
        If box_powerSup.SelectedIndex < 0 Then Exit Sub
        Dim hz As String = CStr(box_powerSup.SelectedItem).Split(" "c)(0)
        For Each s As String In Famiglie(gbFamigliaSelezionata, "index").Alimentazioni
            If s.Split("/"c).Last = hz Then box_pSupDisp.Items.Add(s)
        Next
        box_pSupDisp.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' L'alimentazione fissa gbUM(16) ("50 Hz" / "60 Hz") e le connessioni del motore di ogni
    ''' riga, che con l'alimentazione formano la descrizione che MotorCk riceve.
    ''' </summary>
    Private Sub box_pSupDisp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_pSupDisp.SelectedIndexChanged
        If box_pSupDisp.SelectedIndex < 0 Then Exit Sub
        gbUM(16).Unità = CStr(box_pSupDisp.SelectedItem).Split("/"c).Last & " Hz"
        For n As Integer = 1 To 2
            RiempiConnessioni(n)
        Next
    End Sub

    Private Sub box_speedDisp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_speedDisp.SelectedIndexChanged
        If Famiglie Is Nothing OrElse box_Family.SelectedIndex < 0 Then Exit Sub
        If Not Famiglie(gbFamigliaSelezionata, "index").WithMotor Then gbUM(16).Unità = CStr(box_speedDisp.SelectedItem)
    End Sub

    ''' <summary>
    ''' Compressori o unità condensanti: in modo unità la riga 1 porta il compressore dell'unità
    ''' scelta, la riga 2 resta vuota, e la temperatura ambiente prende il posto di quella di
    ''' condensazione.
    ''' </summary>
    Private Sub opt_Units_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles opt_Units.CheckedChanged
        gbIsAirCondUnit = opt_Units.Checked
        grp_Units.Enabled = gbIsAirCondUnit
        box_Family.Enabled = Not gbIsAirCondUnit
        lbl_Tc.Visible = Not gbIsAirCondUnit
        ud_Tc.Visible = Not gbIsAirCondUnit
        If gbIsAirCondUnit Then
            box_SkTk.SelectedIndex = 0
            box_SkTk.Visible = False
            lbl_SkTk.Visible = False
            box_FamilyUnits_SelectedIndexChanged(box_FamilyUnits, EventArgs.Empty)
        Else
            EcoDesignCert = Welrevio.ErpCertification.None
            lbl_SEPR.Visible = False
            AggiornaCertificazioni()
            box_Family_SelectedIndexChanged(box_Family, EventArgs.Empty)
        End If
    End Sub

    Private Sub box_FamilyUnits_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_FamilyUnits.SelectedIndexChanged
        If Not gbIsAirCondUnit OrElse box_FamilyUnits.SelectedIndex < 0 Then Exit Sub
        Dim famU As FamigliaUnità = gbFamiglieUnità(box_FamilyUnits.SelectedIndex)
        gbUnitàCondensantiAria = New ListAirCondensingUnits
        gbUnitàCondensantiAria.Carica(dbFolder, famU)
        EcoDesignCert = famU.Certificazione
        lbl_SEPR.Visible = EcoDesignCert > Welrevio.ErpCertification.None
        AggiornaCertificazioni()

        box_Unit.Items.Clear()
        For i As Integer = 0 To gbUnitàCondensantiAria.Count - 1
            box_Unit.Items.Add(gbUnitàCondensantiAria(i).Nome)
        Next

        ' La famiglia dei compressori delle unità dà ModelDef, il motore e le alimentazioni.
        Dim k As Integer = gbUnitàCondensantiAria.Compressori.ModelDef
        For i As Integer = 0 To Famiglie.Count - 1
            If Famiglie(i, "index").Key = k Then box_Family.SelectedIndex = i
        Next
        box_Family_SelectedIndexChanged(box_Family, EventArgs.Empty)
        If box_Unit.Items.Count > 0 Then box_Unit.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' La riga 1 segue l'unità (i compressori delle unità sono nello stesso ordine); le velocità
    ''' del ventilatore sono i condensatori e i ventilatori con chiavi consecutive da KeyCond_1 e
    ''' KeyVent_1, mostrate con la portata d'aria.
    ''' </summary>
    Private Sub box_Unit_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_Unit.SelectedIndexChanged
        If box_Unit.SelectedIndex < 0 Then Exit Sub
        box_Comp_1.SelectedIndex = box_Unit.SelectedIndex
        ' Il valore lo scrive l'EcoDesign di TecData per l'unità che apre.
        lbl_SEPR.Text = "SEPR"
        Dim u As AirCondensingUnit = gbUnitàCondensantiAria(box_Unit.SelectedIndex)
        box_fanSpeed.Items.Clear()
        Dim v As Integer = 0
        With gbUnitàCondensantiAria
            While .Condensatori(u.KeyCond_1 + v, "key") IsNot Nothing AndAlso .Ventilatori(u.KeyVent_1 + v, "key") IsNot Nothing
                box_fanSpeed.Items.Add(v + 1 & " - " & gbUM(3).CustomUMs(.Ventilatori(u.KeyVent_1 + v, "key").Volume_flow))
                v += 1
            End While
        End With
        If box_fanSpeed.Items.Count > 0 Then box_fanSpeed.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Titolo, righe e loghi delle certificazioni che TecData copia: il logo ErP per le famiglie
    ''' di unità che lo portano.
    ''' </summary>
    Private Sub AggiornaCertificazioni()
        For n As Integer = 1 To 3
            DirectCast(grp_Certification.Controls("lbl_cert_" & n), Label).Text = ""
            DirectCast(grp_Certification.Controls("pbox_certification_" & n), PictureBox).Image = Nothing
        Next
        If EcoDesignCert = Welrevio.ErpCertification.Logo Then
            lbl_cert_1.Text = gbDizionario.Desc2(718)
            Try
                pbox_certification_1.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/figures/logo/ERP.emf")
            Catch
                pbox_certification_1.Image = Nothing
            End Try
        End If
    End Sub

#End Region

#Region "Righe dei compressori"

    Friend Function ListaCompressori() As ListWelrevioCompressors
        If gbIsAirCondUnit Then Return gbUnitàCondensantiAria.Compressori
        Return Compressori
    End Function

    ''' <summary>Il compressore scelto nella riga n (per i compressori di unità, quello dell'unità).</summary>
    Friend Function CompressoreRiga(ByVal n As Integer) As Compressor
        Return ListaCompressori()(Riga(Of ComboBox)("box_Comp_", n).SelectedIndex, "index")
    End Function

    ''' <summary>
    ''' I modelli nello stesso ordine della lista, così SelectedIndex è l'indice del compressore.
    ''' </summary>
    Private Sub RiempiRighe()
        Dim lista As ListWelrevioCompressors = ListaCompressori()
        For Each c As Control In Panel2.Controls
            If c.Name.EndsWith("_2") And c.Name <> "cmd_TecData_2" Then c.Enabled = True
        Next
        For n As Integer = 1 To 2
            Dim cb As ComboBox = Riga(Of ComboBox)("box_Comp_", n)
            cb.Items.Clear()
            For i As Integer = 0 To lista.Count - 1
                cb.Items.Add(lista(i, "index").CName)
            Next
            If lista.Count > 0 Then cb.SelectedIndex = Math.Min(n - 1, lista.Count - 1)
        Next
        ' In modo unità la riga 1 segue box_Unit e la riga 2 non si usa.
        box_Comp_1.Enabled = Not gbIsAirCondUnit
        If gbIsAirCondUnit Then
            ud_FS_2.Value = 0
            ud_VS_2.Value = 0
            For Each c As Control In Panel2.Controls
                If c.Name.EndsWith("_2") Then c.Enabled = False
            Next
            If box_Unit.SelectedIndex >= 0 Then box_Comp_1.SelectedIndex = box_Unit.SelectedIndex
        End If
    End Sub

    Private Sub box_Comp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_Comp_1.SelectedIndexChanged, box_Comp_2.SelectedIndexChanged
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        If cb.SelectedIndex < 0 Then Exit Sub
        Dim n As Integer = CInt(cb.Name.Substring(cb.Name.Length - 1))
        Dim comp As Compressor = CompressoreRiga(n)

        ' Frequenza (Hz) o velocità (rpm) nei limiti del compressore; 50 Hz o la velocità nominale
        ' se ci stanno, altrimenti il limite più vicino. Senza variazione di velocità il campo
        ' vale 0.
        Dim ud As NumericUpDown = Riga(Of NumericUpDown)("ud_F_", n)
        Dim min, max, v As Double
        If comp.FreqEnable Then
            min = comp.MinFrequency : max = comp.MaxFrequency : v = 50
        ElseIf comp.SpeedEnable Then
            min = comp.MinSpeed : max = comp.MaxSpeed : v = comp.NomSpeed
        End If
        ud.Minimum = 0
        ud.Maximum = CDec(max)
        ud.Minimum = CDec(min)
        ud.Value = CDec(Math.Min(max, Math.Max(min, v)))

        ' Economizzatore solo per i compressori che lo hanno.
        Dim eco As ComboBox = Riga(Of ComboBox)("box_Eco_", n)
        If Not comp.HasEco Then eco.SelectedIndex = 0
        eco.Enabled = comp.HasEco And (n = 1 Or Not gbIsAirCondUnit)

        If n = 1 Then
            lbl_OH_ref.Text = "- " & gbDizionario.Desc2(95) & " " & gbUM(6).CustomUMs(comp.PolySH)
            lbl_SC_ref.Text = "- " & gbDizionario.Desc2(124) & " " & gbUM(6).CustomUMs(comp.PolySC)
        End If
        RiempiConnessioni(n)
    End Sub

    ''' <summary>
    ''' Le connessioni dei motori del compressore che vanno con l'alimentazione scelta, poi i
    ''' limiti delle unità della riga.
    ''' </summary>
    Private Sub RiempiConnessioni(ByVal n As Integer)
        Dim cb As ComboBox = Riga(Of ComboBox)("box_Conn_", n)
        cb.Items.Clear()
        If Riga(Of ComboBox)("box_Comp_", n).SelectedIndex < 0 Then Exit Sub
        If Famiglie(gbFamigliaSelezionata, "index").WithMotor Then
            cb.Items.AddRange(CompressoreRiga(n).MotorConnections(CStr(box_pSupDisp.SelectedItem)).ToArray)
            If cb.Items.Count > 0 Then cb.SelectedIndex = 0
        End If
        LimitiUnità(n)
    End Sub

    ''' <summary>
    ''' Quante unità la riga ammette, come TecData le offre: velocità variabile solo con
    ''' FreqEnable/SpeedEnable e GestioneInverter 0 o 2, velocità fissa no con GestioneInverter 2;
    ''' nessuna se nessun motore del compressore va con l'alimentazione. Le unità passano
    ''' dall'una all'altra velocità quando una delle due non è ammessa.
    ''' </summary>
    Private Sub LimitiUnità(ByVal n As Integer)
        Dim comp As Compressor = CompressoreRiga(n)
        Dim udFS As NumericUpDown = Riga(Of NumericUpDown)("ud_FS_", n)
        Dim udVS As NumericUpDown = Riga(Of NumericUpDown)("ud_VS_", n)
        Dim conMotore As Boolean = Not Famiglie(gbFamigliaSelezionata, "index").WithMotor OrElse Riga(Of ComboBox)("box_Conn_", n).Items.Count > 0
        Dim vsOk As Boolean = conMotore And (comp.FreqEnable Or comp.SpeedEnable) And (comp.GestioneInverter = 0 Or comp.GestioneInverter = 2)
        Dim fsOk As Boolean = conMotore And comp.GestioneInverter <> 2
        Dim fs As Decimal = udFS.Value, vs As Decimal = udVS.Value
        If Not fsOk And vsOk And vs = 0 Then vs = fs
        If Not vsOk And fsOk And fs = 0 Then fs = vs
        udFS.Maximum = If(fsOk, 9, 0)
        udVS.Maximum = If(vsOk, 9, 0)
        udFS.Value = Math.Min(fs, udFS.Maximum)
        udVS.Value = Math.Min(vs, udVS.Maximum)
        Riga(Of NumericUpDown)("ud_F_", n).Enabled = vsOk
        AggiornaEco(Nothing, Nothing)
    End Sub

    ''' <summary>Il sottoraffreddamento dell'economizzatore si mostra con una riga ECO in uso.</summary>
    Private Sub AggiornaEco(ByVal sender As Object, ByVal e As EventArgs) Handles box_Eco_1.SelectedIndexChanged, box_Eco_2.SelectedIndexChanged, ud_FS_1.ValueChanged, ud_FS_2.ValueChanged, ud_VS_1.ValueChanged, ud_VS_2.ValueChanged
        Dim eco As Boolean = (RigaUsata(1) And box_Eco_1.SelectedIndex > 0) Or (RigaUsata(2) And box_Eco_2.SelectedIndex > 0)
        lbl_SC_Eco.Visible = eco
        ud_SC_Eco.Visible = eco
    End Sub

#End Region

#Region "Condizioni"

    ''' <summary>
    ''' Subcritico: ud_Tc è la condensazione e ud_SC il sottoraffreddamento (o la temperatura del
    ''' liquido). Transcritico: ud_Tc è l'uscita del gas cooler e ud_SC la sua pressione.
    ''' </summary>
    Private Sub box_SkTk_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_SkTk.SelectedIndexChanged
        Dim tk As Boolean = box_SkTk.SelectedIndex = 1
        box_SC.Visible = Not tk
        lbl_Pgc.Visible = tk
        If tk Then
            lbl_Tc.Text = gbDizionario.Desc2(2091) & " [" & gbUM(5).Unità & "]"
            ud_Tc.Value = CDec(gbUM(5).CustomUM(35))
            ud_SC.Value = CDec(gbUM(7).CustomUM(90))
        Else
            lbl_Tc.Text = gbDizionario.Desc2(144) & " [" & gbUM(5).Unità & "]"
            If Not xCaricamento Then
                ud_Tc.Value = CDec(gbUM(5).CustomUM(If(Compressori.Count > 0 AndAlso Compressori(0, "index").Type = "TK", 25, 45)))
                ud_SC.Value = 0
                box_SC.SelectedIndex = 0
            End If
        End If
        box_SC_SelectedIndexChanged(box_SC, EventArgs.Empty)
    End Sub

    Private Sub box_SC_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_SC.SelectedIndexChanged
        If box_SkTk.SelectedIndex = 1 Then
            lbl_SC_UM.Text = gbUM(7).Unità
        ElseIf box_SC.SelectedIndex = 0 Then
            lbl_SC_UM.Text = gbUM(6).Unità
        Else
            lbl_SC_UM.Text = gbUM(5).Unità
        End If
    End Sub

    Private Sub box_OH_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_OH.SelectedIndexChanged
        lbl_OH_UM.Text = If(box_OH.SelectedIndex = 0, gbUM(6).Unità, gbUM(5).Unità)
    End Sub

    Private Sub box_EvOH_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_EvOH.SelectedIndexChanged
        lbl_EvOH_UM.Text = If(box_EvOH.SelectedIndex = 0, gbUM(6).Unità, "%")
    End Sub

    Private Sub box_AdditionalOilCooler_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box_AdditionalOilCooler.SelectedIndexChanged
        Panel3.Visible = box_AdditionalOilCooler.SelectedIndex = 1
        lbl_OilCap.Text = gbDizionario.Desc2(6011) & ": -"
        lbl_OilFlow.Text = gbDizionario.Desc2(6012) & ": -"
        lbl_OilTout.Text = gbDizionario.Desc2(6013) & ": -"
    End Sub

#End Region

#Region "Calcolo e dati tecnici"

    ''' <summary>
    ''' Un elemento di Ciclo per ogni riga con unità, riempito con le regole di
    ''' AcquisizioneDatiSelezione, calcolato, poi il totale; i risultati in frm_info.
    ''' </summary>
    Private Sub cmd_Calculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Calculate.Click
        Dim nomi As New List(Of String)
        ' Un totale nuovo a ogni calcolo: DefineTotal somma a quello che PTotalComp contiene già.
        Ciclo = New PerformanceTOT
        Using t As New TecData
            For n As Integer = 1 To 2
                If RigaUsata(n) Then
                    Ciclo.AddSingleComp()
                    Dim perf As Performance = Ciclo(Ciclo.CountSingleComp)
                    t.AcquisizioneDatiSelezione(n, perf)
                    With perf
                        ' DefineTotal aggiunge da sé il codice UL che ULconnection ha già messo
                        ' nel nome; AcquisizioneDatiSelezione porta le unità a 1 (una macchina per
                        ' TecData), qui contano tutte.
                        If Not gbIsAirCondUnit Then .CName = CStr(Riga(Of ComboBox)("box_Comp_", n).SelectedItem)
                        .FS = CInt(Riga(Of NumericUpDown)("ud_FS_", n).Value)
                        .VS = CInt(Riga(Of NumericUpDown)("ud_VS_", n).Value)
                        .Te = gbUM(5).ReverseCustomUM(ud_Te.Value)
                        .OilMaxTemp = gbUM(5).ReverseCustomUM(ud_maxTdis.Value)
                        .Flag_OilCooler = box_AdditionalOilCooler.SelectedIndex
                        .LimitCkOFF = gbSbloccaCampo
                        .WithMotor = Famiglie(gbFamigliaSelezionata, "index").WithMotor
                        If gbIsAirCondUnit Then
                            Dim u As AirCondensingUnit = gbUnitàCondensantiAria(box_Unit.SelectedIndex)
                            .Ta = gbUM(5).ReverseCustomUM(ud_Ta.Value)
                            .UA_Cond = gbUnitàCondensantiAria.Condensatori(u.KeyCond_1 + box_fanSpeed.SelectedIndex, "key").UA
                        End If
                        .Calcola(CompressoreRiga(n))
                        If Not nomi.Contains(.CName) Then nomi.Add(.CName)
                    End With
                End If
            Next
        End Using
        contaCompName = nomi.Count
        gbIsSingleComp = Ciclo.CountSingleComp = 1
        Ciclo.DefineTotal()

        With Ciclo.PTotalComp
            lbl_OilCap.Text = gbDizionario.Desc2(6011) & ": " & gbUM(0).CustomUMs(.OilCoolingCapacity_FS)
            lbl_OilFlow.Text = gbDizionario.Desc2(6012) & ": " & gbUM(2).CustomUMs(.OilMassFlow)
            lbl_OilTout.Text = gbDizionario.Desc2(6013) & ": " & gbUM(5).CustomUMs(.OilCoolerOutletTemp_FS)
        End With

        My.Forms.frm_info.MostraRisultati(Ciclo)
        If My.Forms.frm_info.Visible Then
            My.Forms.frm_info.Activate()
        Else
            My.Forms.frm_info.Show(Me)
        End If
        cmd_TecData_1.Enabled = RigaUsata(1)
        cmd_TecData_2.Enabled = RigaUsata(2)
    End Sub

    ''' <summary>
    ''' I dati tecnici della riga, in una finestra nuova ogni volta (TecData legge la
    ''' schermata nel suo Load), con i limiti del grafico del compressore di quella riga.
    ''' </summary>
    Private Sub cmd_TecData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_TecData_1.Click, cmd_TecData_2.Click
        Dim b As Button = DirectCast(sender, Button)
        gNumeroCompressore = CInt(b.Name.Substring(b.Name.Length - 1))
        LibreriaGrafica.CalcolaLimitiGrafico(CompressoreRiga(gNumeroCompressore))
        My.Forms.TecData = Nothing
        My.Forms.TecData.Show(Me)
    End Sub

#End Region

End Class
