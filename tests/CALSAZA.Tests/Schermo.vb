Imports CALSAZA

''' <summary>
''' What the tests share: the sample data, the EN 12900 polynomial, and the main screen driven as
''' a user drives it, on the default instances of the test's thread.
''' </summary>
Friend Module Schermo

    ''' <summary>The CALSAZA assembly folder, and its sample data.</summary>
    Friend ReadOnly Cartella As String = IO.Path.GetDirectoryName(GetType(Compressor).Assembly.Location)
    Friend ReadOnly DB As String = Cartella & "/DB/"

    Function Famiglie() As ListFamiglie
        Dim f As New ListFamiglie
        f.Carica(DB)
        Return f
    End Function

    ''' <summary>The compressors of a family of the sample data, by family key.</summary>
    Function Compressori(ByVal key As Integer) As ListWelrevioCompressors
        Dim c As New ListWelrevioCompressors
        c.Carica(DB, Famiglie()(key, "key"))
        Return c
    End Function

    Function EN12900(ByVal c() As Double, ByVal s As Double, ByVal d As Double) As Double
        Return c(0) + c(1) * s + c(2) * d + c(3) * s * s + c(4) * s * d + c(5) * d * d + c(6) * s * s * s + c(7) * d * s * s + c(8) * s * d * d + c(9) * d * d * d
    End Function

    ''' <summary>
    ''' The main screen shown, on compressor family famiglia if given; given unità too, in unit
    ''' mode on unit family famiglia and that unit.
    ''' </summary>
    Function Schermata(Optional ByVal famiglia As String = Nothing, Optional ByVal unità As String = Nothing) As frmMainScreen
        Dim f As frmMainScreen = CALSAZA.My.MyProject.Forms.frmMainScreen
        f.Show()
        Application.DoEvents()
        If unità IsNot Nothing Then
            f.opt_Units.Checked = True
            Scegli(f.box_FamilyUnits, famiglia)
            Scegli(f.box_Unit, unità)
        ElseIf famiglia IsNot Nothing Then
            Scegli(f.box_Family, famiglia)
        End If
        Return f
    End Function

    Sub Scegli(ByVal cb As ComboBox, ByVal voce As String)
        cb.SelectedIndex = cb.Items.IndexOf(voce)
        Assert.True(cb.SelectedIndex >= 0, voce & " not in " & cb.Name)
    End Sub

    ''' <summary>Calculates row 1 and opens its Technical data.</summary>
    Function DatiTecnici(ByVal f As frmMainScreen) As TecData
        f.cmd_Calculate.PerformClick()
        f.cmd_TecData_1.PerformClick()
        Application.DoEvents()
        Return CALSAZA.My.MyProject.Forms.TecData
    End Function

    ''' <summary>The main screen on family fam (then prima, if given), then Technical data of row 1.</summary>
    Function DatiTecnici(ByVal fam As String, Optional ByVal prima As Action(Of frmMainScreen) = Nothing) As TecData
        Dim f As frmMainScreen = Schermata(fam)
        If prima IsNot Nothing Then prima(f)
        Return DatiTecnici(f)
    End Function

    Function Dipinto(ByVal c As Control) As Bitmap
        Dim b As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
        Return b
    End Function

    ''' <summary>Disposes the default instances, so the next test starts on new forms.</summary>
    Sub Chiudi()
        With CALSAZA.My.MyProject.Forms
            .TecData = Nothing
            .frm_info = Nothing
            .frm_printTech = Nothing
            .frmMainScreen = Nothing
        End With
    End Sub
End Module
