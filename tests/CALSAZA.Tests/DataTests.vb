Imports CALSAZA

Public Class DataTests
    ''' <summary>Every compressor of the sample data, with its family.</summary>
    Private Shared Iterator Function OgniCompressore() As IEnumerable(Of (fam As Famiglia, k As Compressor))
        ' Families are walked by position, and each one's compressors are loaded into a new list;
        ' being an iterator, nothing loads until a test enumerates it.
        Dim f As ListFamiglie = Famiglie()
        For i As Integer = 0 To f.Count - 1
            Dim lista As New ListWelrevioCompressors
            lista.Carica(DB, f(i, "index"))
            For j As Integer = 0 To lista.Count - 1
                ' Both parts are read by position, so every compressor of every family is yielded
                ' once, paired with its own family.
                Yield (f(i, "index"), lista(j, "index"))
            Next
        Next
    End Function

    <Fact>
    Public Sub FamilyAndCompressorLoadByIndexAndByKey()
        Dim f As ListFamiglie = Famiglie()
        ' The second argument picks how the number is read: "index" is a position in the list,
        ' "key" a record key.
        Assert.Equal(110, f(0, "index").Key)
        Assert.True(f(0, "index").WithMotor)
        Assert.Contains("460/3/60", f(0, "index").Alimentazioni)
        Assert.False(f(157, "key").WithMotor)
        Assert.Equal({"R744"}, f(190, "key").Refrigeranti.ToArray)

        Dim c As ListWelrevioCompressors = Compressori(110)
        Assert.Equal(110, c.ModelDef)
        Assert.Equal("B4-15.2Y", c(0, "index").CName)
        Assert.Equal("S6-30.2Y", c(1103, "key").CName)
        Assert.Equal(10, c(0, "index").Coefficienti("R404A", 0).Length)
        ' A refrigerant the compressor lacks gives Nothing rather than an empty array.
        Assert.Null(c(0, "index").Coefficienti("R744", 0))
        Dim aperto As Compressor = Compressori(157)(4101, "key")
        Assert.Equal(0, aperto.MotorCount)
        Assert.Equal(3, aperto.MotoreGiuntoCoprigiuntoCount)
    End Sub

    ''' <summary>
    ''' Inside every envelope the polynomials must behave like a compressor: capacity and power
    ''' positive, capacity rising with Te and (subcritical) falling with Tc, power rising with Tc.
    ''' </summary>
    <Fact>
    Public Sub PolynomialsArePhysicalInsideEachEnvelope()
        For Each x In OgniCompressore()
            Dim k As Compressor = x.k
            Dim teMin, teMax, tcMin, tcMax As Double
            k.CalcLimEstremi(teMin, teMax, tcMin, tcMax)
            ' a point well inside: the middle of the Te range, a third of the Tc range
            Dim s As Double = (teMin + teMax) / 2, d As Double = tcMin + (tcMax - tcMin) / 3
            For Each r As String In x.fam.Refrigeranti
                ' The eco coefficients are tested only for compressors that have them.
                For Each eco As Boolean In If(k.HasEco, {False, True}, {False})
                    ' Set 0 holds capacity and set 1 power; set 3 is checked below only for being
                    ' positive.
                    Dim q() As Double = k.Coefficienti(r, 0, eco), p() As Double = k.Coefficienti(r, 1, eco)
                    Dim testo As String = k.CName & " " & r & " eco " & eco
                    Assert.True(EN12900(q, s, d) > 0 AndAlso EN12900(p, s, d) > 0, testo)
                    Assert.True(EN12900(q, s + 2, d) > EN12900(q, s, d), testo)
                    Assert.True(EN12900(p, s, d + 2) > EN12900(p, s, d), testo)
                    ' Only compressors of type "SK" must lose capacity as Tc rises.
                    If k.Type = "SK" Then Assert.True(EN12900(q, s, d + 2) < EN12900(q, s, d), testo)
                    Assert.True(EN12900(k.Coefficienti(r, 3, eco), s, d) > 0, testo)
                Next
            Next
        Next
    End Sub

    <Fact>
    Public Sub CalcLimEstremiTakesTheEcoEnvelopeTooAndSkipsUnusedSlots()
        Dim k As Compressor = Compressori(120)(1201, "key")
        Dim teMin, teMax, tcMin, tcMax As Double
        k.CalcLimEstremi(teMin, teMax, tcMin, tcMax)
        ' The extremes cover the eco envelope as well as the plain one.
        Assert.Equal({-50.0, -15.0, 20.0, 55.0}, {teMin, teMax, tcMin, tcMax})
        ' no partial-load lines: two unused slots each, as GestisciAppEnvelope reads indices 0 and 1
        Assert.Equal(2, k.Te_eco_Maroon_limit.Count)
        Assert.Equal(k.Te_eco_Maroon_limit(1), k.Tc_eco_Maroon_limit(1))
        Assert.Equal(k.Te_limit.Count, k.Te_eco_limit.Count)
    End Sub

    <Fact>
    Public Sub MotorCkFitsOnlyAMotorOfThatSupplyAndConnection()
        Dim k As Compressor = Compressori(110)(1102, "key")
        Assert.Equal({"DOL-STAR", "PWS"}, k.MotorConnections("400/3/50").ToArray)
        ' MotorCk sets MotorFactor, MotorVoltage, ConnectionDraw and the LRA values as a side
        ' effect, so they must be read after the check they belong to.
        Assert.True(k.MotorCk("460/3/60/PWS UL"))
        Assert.Equal(1.2, k.MotorFactor)
        Assert.Equal("440-480", k.MotorVoltage)
        Assert.Equal("PWS.emf", k.ConnectionDraw)
        Assert.True(k.LRA(1) > k.LRA(0))
        Assert.False(k.MotorCk("575/3/60/PWS UL"))
        ' A failed check sets the factor back to 1.0, so the values from the earlier match do not
        ' survive it.
        Assert.Equal(1.0, k.MotorFactor)
    End Sub

    <Fact>
    Public Sub TechnicalSheetLegendAndSoundPressure()
        Dim bs As New TechnicalData
        bs.CreateData(DB, 4101, "OX157")
        Assert.Equal("OX4.emf", bs.Drawing2D)
        ' Letter codes index bs from Asc("A") - 65 = 0, so "A" to "N" take slots 0 to 13 and
        ' multi-letter parameters start at 14.
        Assert.Equal(610.0, bs(Asc("A") - 65))
        Assert.Equal("E1", bs.LegendDesc(4))
        Assert.Equal(35.0, bs(14))
        Assert.Equal("", bs.Drawing_Attacchi(0))
        Assert.Equal(79.0, bs.SPL(0))
        ' Lp = Lw - 10 log10(2 pi r^2): 7.98 dB less at 1 m, 20 dB less again at 10 m
        Assert.Equal(71.0, bs.SoundPressureLevel(0, 1))
        Assert.Equal(51.0, bs.SoundPressureLevel(0, 10))
    End Sub

    ''' <summary>
    ''' GestisciDatiTecnici gives every multi-letter parameter code the next nonzero bs(i) from 14
    ''' and every connection code the next non-empty Drawing_Attacchi: each sheet must hold enough
    ''' of both, or the legend reads the wrong values (or never ends).
    ''' </summary>
    <Fact>
    Public Sub EverySheetHoldsAValueForEachLegendCode()
        For Each x In OgniCompressore()
            Dim bs As New TechnicalData
            bs.CreateData(DB, x.k.Key, x.fam.table)
            Assert.True(bs.LegendCount > 0, x.k.CName)
            ' These two cursors replay the order in which the legend hands out values: par runs
            ' through the parameter slots from 14, att through the connections from 0.
            Dim par As Integer = 14, att As Integer = 0
            For Each d As String In bs.LegendDesc
                ' Codes starting with A to N (Asc 65 to 78) that are short or end in ")" are
                ' dimensions or parameters, except "DL"; every other code is a connection.
                If Asc(d.First) >= 65 And Asc(d.First) <= 78 And (d.Length < 3 Or d.Last = ")") And d <> "DL" Then
                    If d.Length = 1 Then
                        Assert.True(bs(Asc(d) - 65) > 0, x.k.CName & " " & d)
                    Else
                        ' Zero slots are skipped, and the par < 40 bound stops the search, so a
                        ' sheet that runs out fails the next assert.
                        Do While bs(par) = 0 AndAlso par < 40 : par += 1 : Loop
                        Assert.True(par < 40, x.k.CName & " " & d)
                        par += 1
                    End If
                Else
                    ' Empty entries are passed over to reach the next named connection; a "-"
                    ' counts as a name but fails the assert.
                    Do While bs.Drawing_Attacchi(att) = "" : att += 1 : Loop
                    Assert.NotEqual("-", bs.Drawing_Attacchi(att))
                    att += 1
                End If
            Next
        Next
    End Sub

    <Fact>
    Public Sub UnitFamilyLoadsUnitsWithTheirCompressorsCondensersAndFans()
        Dim fu As List(Of FamigliaUnità) = FamigliaUnità.Carica(DB)
        ' Find returns the first EC family.
        Dim ec As FamigliaUnità = fu.Find(Function(x) x.isEC)
        Assert.Equal(Welrevio.ErpCertification.Logo, ec.Certificazione)
        Dim u As New ListAirCondensingUnits
        u.Carica(DB, ec)
        Assert.Equal(2, u.Count)
        Assert.Equal(u.Count, u.Compressori.Count)
        Assert.Equal("S6-30.2Y", u.Compressori(1, "index").CName)
        Assert.Equal(110, u.Compressori.ModelDef)
        Assert.True(u(1).HousingPeso > 0 AndAlso u(1).NoisePowerLevel > 0)
        ' records per fan speed: first key + fan-speed index; UA falls with the speed
        Assert.Equal(16.5, u.Condensatori(u(1).KeyCond_1 + 2, "key").Volume)
        Assert.True(u.Condensatori(u(1).KeyCond_1 + 1, "key").UA > u.Condensatori(u(1).KeyCond_1 + 2, "key").UA)
        Assert.Equal("230/1/50", u.Ventilatori(u(1).KeyVent_1, "key").PowerSupply)
        Assert.Equal(240.0, u.Ventilatori(u(1).KeyVent_1 + 1, "key").NomPower_50Hz)
    End Sub

    <Fact>
    Public Sub DocumentsOfAUnitByName()
        Dim d As New Documentazione
        d.Carica(DB, "EWA 15-4E")
        Assert.Equal("UCA_EC_Manual.pdf", d.DocumentName(64))
        Assert.Equal("EWA_15.emf", d.Drawing2D)
        ' Loading another name replaces what was read: this unit has no drawing and no document
        ' 64.
        d.Carica(DB, "OX6-42")
        Assert.Equal("", d.Drawing2D)
        Assert.Null(d.DocumentName(64))
        Assert.Equal("OX_Brochure.pdf", d.DocumentName(10))
    End Sub

    ''' <summary>
    ''' Every picture and document the data names is shipped, and each picture loads and draws
    ''' under GDI+ (Mono's too).
    ''' </summary>
    <Fact>
    Public Sub EveryNamedPictureAndDocumentIsShippedAndDraws()
        Dim figure As New List(Of String) From {"figures/logo/Logo_welrevio.emf", "figures/logo/ERP.emf"}
        Dim documenti As New List(Of String)
        For Each x In OgniCompressore()
            Dim k As Compressor = x.k
            Dim bs As New TechnicalData
            bs.CreateData(DB, k.Key, x.fam.table)
            figure.Add("figures/Drawing/" & bs.Drawing2D)
            ' Family 120 also needs an _ECO version of each drawing.
            If x.fam.Key = 120 Then figure.Add("figures/Drawing/" & bs.Drawing2D.Replace(".emf", "_ECO.emf"))
            For Each s As String In x.fam.Alimentazioni
                For Each c As String In k.MotorConnections(s)
                    ' The check is called only for its side effect of setting ConnectionDraw and
                    ' ConnectionPDF for this supply and connection.
                    k.MotorCk(s & "/" & c)
                    figure.Add("figures/elcon/" & k.ConnectionDraw)
                    documenti.Add("doc/" & k.ConnectionPDF)
                Next
            Next
        Next
        For Each fu As FamigliaUnità In FamigliaUnità.Carica(DB)
            Dim u As New ListAirCondensingUnits
            u.Carica(DB, fu)
            For i As Integer = 0 To u.Count - 1
                If u(i).Drawing2D <> "" Then figure.Add("figures/Drawing/" & u(i).Drawing2D)
                ' For these series, a "_full.emf" drawing named after the text before the first
                ' underscore is needed as well, e.g. "A_15.emf" gives "A_full.emf".
                If {1, 2, 3, 4, 101, 111, 121, 131}.Contains(u(i).KeySeries) Then figure.Add("figures/Drawing/" & u(i).Drawing2D.Split("_"c)(0) & "_full.emf")
            Next
        Next
        ' The header line is skipped; field 1 set to "2D" sends field 2 to the drawings folder,
        ' and any other value sends it to doc.
        For Each r As String In IO.File.ReadAllLines(DB & "Documenti.txt").Skip(1)
            documenti.Add(If(r.Split(";"c)(1) = "2D", "figures/Drawing/", "doc/") & r.Split(";"c)(2))
        Next
        ' Image.FromFile throws for a missing or unreadable file, and drawing into the small
        ' bitmap makes GDI+ render the picture, so either failure ends the test; Distinct loads
        ' each name once.
        Using bmp As New Bitmap(50, 50), g As Graphics = Graphics.FromImage(bmp)
            For Each p As String In figure.Distinct
                Using img As Image = Image.FromFile(Cartella & "/" & p)
                    g.DrawImage(img, 0, 0, 40, 40)
                End Using
            Next
        End Using
        For Each p As String In documenti.Distinct
            ' Documents are only checked to exist, not opened.
            Assert.True(IO.File.Exists(Cartella & "/" & p), p)
        Next
    End Sub
End Class
