Public Module LibreriaGrafica
    Public gbMinX As Double
    Public gbMaxX As Double
    Public gbMinY As Double
    Public gbMaxY As Double
    Public gbIsSingleComp As Boolean
End Module
