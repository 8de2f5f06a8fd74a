''' <summary>
''' I compressori della famiglia caricata, per posizione ("index") o per chiave ("key").
''' File della famiglia (table = T) sotto DB/: T.txt i modelli, T_Poly.txt i polinomi EN 12900,
''' T_Mot.txt i motori, T_Giunti.txt i giunti (compressori aperti); Inviluppi.txt gli inviluppi,
''' comuni a tutte le famiglie.
''' </summary>
Public Class ListWelrevioCompressors
    ''' <summary>
    ''' Holds the compressors in load order; Item with any mode other than "key" indexes this list
    ''' by position.
    ''' </summary>
    Private xList As New List(Of Compressor)
    ''' <summary>
    ''' Set by Carica to the Key of the loaded family.
    ''' </summary>
    Public ModelDef As Integer

    ''' <summary>
    ''' The model file is read first because the _Poly, _Mot and _Giunti passes find each row's
    ''' compressor by Key through Item(..., "key"), so every Key in those files must already exist
    ''' in T.txt. Otherwise Item returns Nothing and the row cannot be attached. The list is cleared
    ''' first, so calling Carica again replaces the family instead of adding to it.
    ''' </summary>
    Public Sub Carica(ByVal dbFolder As String, ByVal famiglia As Famiglia)
        ModelDef = famiglia.Key
        xList.Clear()
        ' The envelope file is read once and shared by the CaricaInviluppo call of every
        ' compressor in the family.
        Dim inviluppi As List(Of Dictionary(Of String, String)) = LetturaDB.Leggi(dbFolder, "Inviluppi.txt")
        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, famiglia.table & ".txt")
            Dim c As New Compressor
            With c
                .Key = CInt(r("Key"))
                .CName = r("CName")
                .Type = r("Type")
                .MotorConnessione = r("Connessione")
                ' These flags are True only for the exact text "1"; "0", an empty cell or any
                ' other value gives False.
                .HasEco = r("HasEco") = "1"
                .FreqEnable = r("FreqEnable") = "1"
                .SpeedEnable = r("SpeedEnable") = "1"
                .MinFrequency = LetturaDB.Num(r("MinFrequency"))
                .MaxFrequency = LetturaDB.Num(r("MaxFrequency"))
                .MinSpeed = LetturaDB.Num(r("MinSpeed"))
                .MaxSpeed = LetturaDB.Num(r("MaxSpeed"))
                .NomSpeed = LetturaDB.Num(r("NomSpeed"))
                .Speed60Hz = LetturaDB.Num(r("Speed60Hz"))
                .GestioneInverter = CInt(r("GestioneInverter"))
                .PistNum = CInt(r("PistNum"))
                .PolySH = LetturaDB.Num(r("PolySH"))
                .PolySC = LetturaDB.Num(r("PolySC"))
            End With
            ' Each model row names two envelope keys, one for normal operation and one for
            ' economizer operation.
            CaricaInviluppo(c, inviluppi, r("Inviluppo"), r("InviluppoEco"))
            xList.Add(c)
        Next

        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, famiglia.table & "_Poly.txt")
            Dim c As Compressor = Item(CInt(r("Key")), "key")
            ' coeff(9) holds ten elements for columns C1 to C10; for example, column "C1" goes
            ' into coeff(0).
            Dim coeff(9) As Double
            For i As Integer = 0 To 9
                coeff(i) = LetturaDB.Num(r("C" & (i + 1)))
            Next
            ' The key combines refrigerant, eco flag and Grandezza, so one compressor can hold
            ' several polynomial sets.
            c.Polinomi(Compressor.ChiavePolinomio(r("Refrigerante"), r("Eco") = "1", CInt(r("Grandezza")))) = coeff
        Next

        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, famiglia.table & "_Mot.txt")
            Dim m As New MotoreCompressore
            With m
                .Alimentazione = r("Alimentazione")
                .Connessione = r("Connessione")
                .Tensione = r("Tensione")
                .MRA = LetturaDB.Num(r("MRA"))
                ' LRA(0) comes from column LRA and LRA(1) from column LRA_DOL.
                .LRA(0) = LetturaDB.Num(r("LRA"))
                .LRA(1) = LetturaDB.Num(r("LRA_DOL"))
                .Schema = r("Schema")
                .PDF = r("PDF")
            End With
            ' Motors are appended to the matching compressor in file order.
            Item(CInt(r("Key")), "key").Motori.Add(m)
        Next

        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, famiglia.table & "_Giunti.txt")
            Dim g As New MotoreGiuntoCoprigiunto
            With g
                .kWMotore = LetturaDB.Num(r("kWMotore"))
                .AlberoMotore = LetturaDB.Num(r("AlberoMotore"))
                .AlberoComp = LetturaDB.Num(r("AlberoComp"))
                .Giunto = r("Giunto")
                .Coprigiunto = r("Coprigiunto")
            End With
            Item(CInt(r("Key")), "key").Giunti.Add(g)
        Next
    End Sub

    ''' <summary>Aggiunge un compressore (le unità condensanti: uno per unità, nel loro ordine).</summary>
    Friend Sub Add(ByVal c As Compressor)
        ' No Key check is made here; with duplicate Keys, Item(..., "key") returns the first one
        ' added.
        xList.Add(c)
    End Sub

    ''' <summary>
    ''' Riempie le liste dei limiti dalle righe di Inviluppi.txt (Key;Zona;Punti, punti "Te,Tc"
    ''' separati da spazi). Senza inviluppo eco le liste _eco_ ripetono quelle normali; ogni
    ''' coppia normale/eco è pareggiata con posti vuoti (0,0), le linee ad almeno due punti.
    ''' </summary>
    Private Shared Sub CaricaInviluppo(ByVal c As Compressor, ByVal righe As List(Of Dictionary(Of String, String)), ByVal chiave As String, ByVal chiaveEco As String)
        ' When there is no separate eco envelope, the normal key is used, so the eco lists repeat
        ' the normal ones.
        If chiaveEco = "" OrElse chiaveEco = "0" Then chiaveEco = chiave
        With c
            ' The last argument is the minimum list length: Purple, Green and Maroon are padded to
            ' at least two entries even when the file has no row for them.
            Zona(righe, chiave, chiaveEco, "Limit", .Te_limit, .Tc_limit, .Te_eco_limit, .Tc_eco_limit, 0)
            Zona(righe, chiave, chiaveEco, "Cooling", .Te_Cooling_limit, .Tc_Cooling_limit, .Te_eco_Cooling_limit, .Tc_eco_Cooling_limit, 0)
            Zona(righe, chiave, chiaveEco, "Inj", .Te_Inj_limit, .Tc_Inj_limit, .Te_eco_Inj_limit, .Tc_eco_Inj_limit, 0)
            Zona(righe, chiave, chiaveEco, "Purple", .Te_Purple_limit, .Tc_Purple_limit, .Te_eco_Purple_limit, .Tc_eco_Purple_limit, 2)
            Zona(righe, chiave, chiaveEco, "Green", .Te_Green_limit, .Tc_Green_limit, .Te_eco_Green_limit, .Tc_eco_Green_limit, 2)
            Zona(righe, chiave, chiaveEco, "Maroon", .Te_Maroon_limit, .Tc_Maroon_limit, .Te_eco_Maroon_limit, .Tc_eco_Maroon_limit, 2)
        End With
    End Sub

    Private Shared Sub Zona(ByVal righe As List(Of Dictionary(Of String, String)), ByVal chiave As String, ByVal chiaveEco As String, ByVal nome As String,
                            ByVal te As List(Of Double), ByVal tc As List(Of Double), ByVal teEco As List(Of Double), ByVal tcEco As List(Of Double), ByVal minimo As Integer)
        Punti(righe, chiave, nome, te, tc)
        Punti(righe, chiaveEco, nome, teEco, tcEco)
        ' Example: 5 normal points and 3 eco points with minimo 0 give n = 5, so the eco lists
        ' receive two (0,0) pairs. A missing zone with minimo 2 gives two (0,0) pairs on each
        ' side.
        Dim n As Integer = Math.Max(minimo, Math.Max(te.Count, teEco.Count))
        ' Padding pairs have te = tc, and Performance.Dentro drops such pairs as empty slots.
        Do While te.Count < n : te.Add(0) : tc.Add(0) : Loop
        Do While teEco.Count < n : teEco.Add(0) : tcEco.Add(0) : Loop
    End Sub

    Private Shared Sub Punti(ByVal righe As List(Of Dictionary(Of String, String)), ByVal chiave As String, ByVal nome As String, ByVal te As List(Of Double), ByVal tc As List(Of Double))
        ' Takes the first row matching both Key and Zona; with no match, the lists are left as
        ' they are.
        Dim r As Dictionary(Of String, String) = righe.Find(Function(x) x("Key") = chiave AndAlso x("Zona") = nome)
        If r Is Nothing Then Return
        ' Repeated spaces are skipped; each point "Te,Tc" such as "-10,45" adds -10 to te and 45
        ' to tc.
        For Each p As String In r("Punti").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            te.Add(LetturaDB.Num(p.Split(","c)(0)))
            tc.Add(LetturaDB.Num(p.Split(","c)(1)))
        Next
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return xList.Count
        End Get
    End Property

    ''' <summary>
    ''' Mode "key" searches by Key and returns Nothing when no compressor matches; any other mode
    ''' reads position i of the list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal i As Integer, ByVal mode As String) As Compressor
        Get
            If mode = "key" Then Return xList.Find(Function(c) c.Key = i)
            Return xList(i)
        End Get
    End Property
End Class
