''' <summary>
''' I limiti del grafico dell'inviluppo (già nelle unità mostrate) e se la selezione ha un solo
''' compressore; il main screen li fissa prima di aprire TecData.
''' </summary>
Public Module LibreriaGrafica
    Public gbMinX As Double
    Public gbMaxX As Double
    Public gbMinY As Double
    Public gbMaxY As Double
    Public gbIsSingleComp As Boolean

    ''' <summary>
    ''' Limiti dagli estremi dell'inviluppo di k, convertiti come in GestisciAppEnvelope (X in
    ''' gbUM(5); Y in gbUM(5) per "SK", in gbUM(7) altrimenti) e allargati al passo della griglia:
    ''' 10 in °F e 5 altrimenti, per Y dei "TK" gbUM(7).CustomUM(10). Es. Te −32…12 °C → −35…15.
    ''' </summary>
    Public Sub CalcolaLimitiGrafico(ByVal k As Compressor)
        Dim minX, maxX, minY, maxY As Double
        Dim stepX, stepY As Double
        k.CalcLimEstremi(minX, maxX, minY, maxY)
        With frmMainScreen
            minX = .gbUM(5).CustomUM(minX)
            maxX = .gbUM(5).CustomUM(maxX)
            If k.Type = "SK" Then
                minY = .gbUM(5).CustomUM(minY)
                maxY = .gbUM(5).CustomUM(maxY)
            Else
                minY = .gbUM(7).CustomUM(minY)
                maxY = .gbUM(7).CustomUM(maxY)
            End If
            If .gbUM(5).Unità = "°F" Then stepX = 10 Else stepX = 5
            stepY = stepX
            If k.Type = "TK" Then stepY = .gbUM(7).CustomUM(10)
        End With
        gbMinX = Math.Floor(minX / stepX) * stepX
        gbMaxX = Math.Ceiling(maxX / stepX) * stepX
        gbMinY = Math.Floor(minY / stepY) * stepY
        gbMaxY = Math.Ceiling(maxY / stepY) * stepY
    End Sub
End Module
