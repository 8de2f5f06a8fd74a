Imports CALSAZA

Public Class SupportTests
    ' The CALSAZA assembly folder; CodeBase, not Location, which the test runner's shadow copy
    ' moves away from the DB files.
    Private ReadOnly dbFolder As String = IO.Path.GetDirectoryName(New Uri(GetType(CALSAZA.GestioneLingua).Assembly.CodeBase).LocalPath) & "/DB/"

    <Fact>
    Public Sub DictionaryGivesTextsAndTheNumberOfAMissingKey()
        ' The dictionary is loaded from the sample DB folder, and both Desc2 and the default
        ' property look up a text by its numeric key.
        Dim d As New GestioneLingua(dbFolder)
        Assert.Equal("Evaporating temperature", d.Desc2(143))
        Assert.Equal("Data copied to the clipboard.", d(2115))
        ' The print splits lbl_Tamb (Desc2(199) & "= …") and lbl_Freq (Desc2(138) & " = …") on "=".
        Assert.DoesNotContain("=", d(199) & d(138))
        ' A missing key gives its number: not empty, and distinct from other keys, because
        ' PerformanceTOT tells errors apart by comparing these texts with "" and with each other.
        Assert.Equal("29999", d.Desc2(29999))
        ' Keys 29998 and 29999 are both missing, so each gives back its own number and the two
        ' texts differ.
        Assert.NotEqual(d.Desc2(29998), d(29999))
    End Sub

    <Fact>
    Public Sub UnitsLoadSiAndConvertBackToInternal()
        Dim um() As UnitaMisura = UnitaMisura.Carica(dbFolder)
        ' The loaded list has 17 entries: entry 5 starts in °C and entry 16 in 50 Hz.
        Assert.Equal(17, um.Length)
        Assert.Equal("°C", um(5).Unità)
        Assert.Equal("50 Hz", um(16).Unità)
        ' Setting a unit's text to a non-SI unit picks the conversion that CustomUM and
        ' ReverseCustomUM apply, while the other listed entries keep their loaded unit.
        um(5).Unità = "°F" : um(6).Unità = "°F" : um(7).Unità = "psi" : um(13).Unità = "mm" : um(3).Unità = "cfm"
        For Each i In {0, 1, 2, 3, 5, 6, 7, 11, 12, 13, 15}
            ' For each listed entry, converting -12.5 out and back must return -12.5 to nine
            ' decimals, whether or not its unit was changed above.
            Assert.Equal(-12.5, um(i).ReverseCustomUM(um(i).CustomUM(-12.5)), 9)
        Next
        ' Entry 13 is now in mm, so 0.028 is scaled by 1000 and shown with its unit.
        Assert.Equal("28 mm", um(13).CustomUMs(0.028))
    End Sub

    <Fact>
    Public Sub FahrenheitAndPsiAreRealConversions()
        Dim um() As UnitaMisura = UnitaMisura.Carica(dbFolder)
        um(5).Unità = "°F" : um(6).Unità = "°F" : um(7).Unità = "psi"
        ' -40 is where the two scales meet and 100 °C is 212 °F, so these two points check both
        ' the offset and the factor.
        Assert.Equal(-40, um(5).CustomUM(-40), 9)
        Assert.Equal(212, um(5).CustomUM(100), 9)
        ' A temperature difference takes the factor only: 10 K = 18 °F.
        Assert.Equal(18, um(6).CustomUM(10), 9)
        ' 145.0377 psi must come back as 10, checked to four decimals.
        Assert.Equal(10, um(7).ReverseCustomUM(145.0377), 4)
    End Sub

    <Fact>
    Public Sub StringACapoWrapsAtWordsWithinTheWidth()
        Dim testo As String = "Reference conditions according to EN 12900: suction gas temperature 20 °C, liquid subcooling 0 K, capacity step 100 %"
        ' Lines are joined with vbCrLf, so splitting on it gives one entry per line, and each
        ' line's length is checked against the width of 40.
        Dim righe() As String = StringACapo(testo, 40, SystemFonts.DefaultFont, True).Split({vbCrLf}, StringSplitOptions.None)
        Assert.True(righe.Length >= 3)
        Assert.All(righe, Sub(r) Assert.InRange(r.Length, 1, 40))
        ' Joining the lines with single spaces rebuilds the text, so each break replaced exactly
        ' one space and no word was cut.
        Assert.Equal(testo, String.Join(" ", righe))
        ' With the last argument False, the text is cut at exactly the width even inside a word: 6
        ' characters at width 4 give lines of 4 and 2.
        Assert.Equal("abcd" & vbCrLf & "ef", StringACapo("abcdef", 4, SystemFonts.DefaultFont, False))
    End Sub

    <Fact>
    Public Sub TabPagesHideAndShowTwice()
        Dim tc As New TabControl
        For Each n In {"tabA", "tabB", "tabC"}
            tc.TabPages.Add(New TabPage With {.Name = n})
        Next
        Dim b As TabPage = tc.TabPages("tabB")
        HideTabPage(tc, "tabB")
        ' A second hide of a page that is already hidden must leave the count at 2.
        HideTabPage(tc, "tabB")
        Assert.Equal(2, tc.TabPages.Count)
        ShowTabPage(tc, "tabB", -1)
        ' Index -1 appends the page at the end, and a second show must not add it again, so the
        ' same TabPage object is the third page.
        ShowTabPage(tc, "tabB", -1)
        Assert.Equal(3, tc.TabPages.Count)
        Assert.Same(b, tc.TabPages(2))
        HideTabPage(tc, "tabB")
        ' Index 0 puts the hidden page back in first place.
        ShowTabPage(tc, "tabB", 0)
        Assert.Same(b, tc.TabPages(0))
    End Sub

    <Fact>
    Public Sub RecuperaImmagineLeavesABlankBitmapForABoxWithoutImage()
        Dim conImmagine As New PictureBox With {.Image = New Bitmap(40, 20)}
        Dim bPicture As Bitmap = New Bitmap(5, 5)
        ' The box's image takes the place of the 5×5 bitmap, so the width becomes 40.
        RecuperaImmagine(conImmagine, bPicture)
        Assert.Equal(40, bPicture.Width)
        Dim primo As Bitmap = bPicture
        ' A box without an image gives a new bitmap object, 5 wide, rather than leaving the
        ' 40-wide one from the first call.
        RecuperaImmagine(New PictureBox, bPicture)
        Assert.NotSame(primo, bPicture)
        Assert.Equal(5, bPicture.Width)
    End Sub
End Class
