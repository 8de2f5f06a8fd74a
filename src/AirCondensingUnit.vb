''' <summary>
''' Le unità condensanti ad aria della famiglia scelta, con i loro compressori, condensatori e ventilatori.
''' </summary>
Public Class ListAirCondensingUnits
    Private xList As New List(Of AirCondensingUnit)
    ''' <summary>
    ''' Index i of this list is the compressor of unit i, because Carica adds one compressor right
    ''' after each unit.
    ''' </summary>
    Public Compressori As New ListWelrevioCompressors
    Public Condensatori As New ListCondensatori
    Public Ventilatori As New ListVentilatori

    ''' <summary>
    ''' Carica le unità della famiglia (DB/table.txt), i loro compressori dalla famiglia di
    ''' compressori indicata in FamiglieUnita.txt (uno per unità, nello stesso ordine), e i record
    ''' di DB/Condensatori.txt e DB/Ventilatori.txt (uno per velocità dei ventilatori, chiavi
    ''' consecutive da KeyCond_1 e KeyVent_1).
    ''' </summary>
    Public Sub Carica(ByVal dbFolder As String, ByVal famiglia As FamigliaUnità)
        ' The compressor family is looked up by key, not by position, using the
        ' FamigliaCompressori of the unit family.
        Dim famiglie As New ListFamiglie
        famiglie.Carica(dbFolder)
        Dim tutti As New ListWelrevioCompressors
        tutti.Carica(dbFolder, famiglie(famiglia.FamigliaCompressori, "key"))
        ' Both lists restart empty, so calling Carica again replaces the units and compressors
        ' instead of appending to them.
        xList.Clear()
        Compressori = New ListWelrevioCompressors
        ' Only ModelDef is carried over from the full family list; its compressors are added one
        ' per unit in the loop below.
        Compressori.ModelDef = tutti.ModelDef
        ' If the unit table file is missing, Leggi returns no rows, so Count stays 0, while
        ' condenser and fan records are still loaded below.
        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, famiglia.table & ".txt")
            Dim u As New AirCondensingUnit
            With u
                .Nome = r("Nome")
                ' Integer columns go through CInt, so an empty field throws; Double columns go
                ' through Num, where an empty field gives 0 and "12.5" gives 12.5 in any culture.
                .KeySeries = CInt(r("KeySeries"))
                .Drawing2D = r("Drawing2D")
                .Lunghezza = LetturaDB.Num(r("Lunghezza"))
                .Larghezza = LetturaDB.Num(r("Larghezza"))
                .Altezza = LetturaDB.Num(r("Altezza"))
                .LunghezzaBase = LetturaDB.Num(r("LunghezzaBase"))
                .AltezzaCond = LetturaDB.Num(r("AltezzaCond"))
                .Interasse_F = LetturaDB.Num(r("Interasse_F"))
                .Interasse_G = LetturaDB.Num(r("Interasse_G"))
                .HousingLunghezza = LetturaDB.Num(r("HousingLunghezza"))
                .HousingLarghezza = LetturaDB.Num(r("HousingLarghezza"))
                .HousingAltezza = LetturaDB.Num(r("HousingAltezza"))
                .HousingPeso = LetturaDB.Num(r("HousingPeso"))
                .Peso = LetturaDB.Num(r("Peso"))
                .RubAsp = LetturaDB.Num(r("RubAsp"))
                .RubLiq = LetturaDB.Num(r("RubLiq"))
                .RubAspInch = r("RubAspInch")
                .RubLiqInch = r("RubLiqInch")
                .KeyCond_1 = CInt(r("KeyCond_1"))
                .KeyVent_1 = CInt(r("KeyVent_1"))
                .nVent = CInt(r("nVent"))
                .RicName = r("RicName")
                .RicVolume = LetturaDB.Num(r("RicVolume"))
                .NoisePowerLevel = LetturaDB.Num(r("NoisePowerLevel"))
                .velRatedKey = CInt(r("velRatedKey"))
            End With
            xList.Add(u)
            ' This lookup uses the CompKey column, which is never stored on the unit, so this list
            ' is the only link from a unit to its compressor.
            Compressori.Add(tutti(CInt(r("CompKey")), "key"))
        Next
        ' New instances are needed because ListCondensatori.Carica and ListVentilatori.Carica add
        ' rows without clearing, so reloading the old lists would duplicate every record.
        Condensatori = New ListCondensatori
        Condensatori.Carica(dbFolder)
        Ventilatori = New ListVentilatori
        Ventilatori.Carica(dbFolder)
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return xList.Count
        End Get
    End Property

    ''' <summary>
    ''' This indexes by position, in file order; an index outside 0 to Count − 1 throws from List.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal i As Integer) As AirCondensingUnit
        Get
            Return xList(i)
        End Get
    End Property
End Class

Public Class AirCondensingUnit
    Public Nome As String = ""
    Public KeySeries As Integer
    Public Drawing2D As String = ""
    Public Lunghezza As Double
    Public Larghezza As Double
    Public Altezza As Double
    Public LunghezzaBase As Double
    Public AltezzaCond As Double
    Public Interasse_F As Double
    Public Interasse_G As Double
    Public HousingLunghezza As Double
    Public HousingLarghezza As Double
    Public HousingAltezza As Double
    Public HousingPeso As Double
    Public Peso As Double
    Public RubAsp As Double
    Public RubLiq As Double
    Public RubAspInch As String = ""
    Public RubLiqInch As String = ""
    Public KeyCond_1 As Integer
    Public KeyVent_1 As Integer
    Public nVent As Integer
    Public RicName As String = ""
    Public RicVolume As Double
    Public NoisePowerLevel As Double
    Public velRatedKey As Integer
End Class

Public Class ListCondensatori
    ''' <summary>
    ''' Rows are kept in file order, which decides which row a key lookup returns.
    ''' </summary>
    Private xList As New List(Of Condensatore)

    ''' <summary>DB/Condensatori.txt: Key;Volume (dm³);UA (W/K alla velocità dei ventilatori del record).</summary>
    Friend Sub Carica(ByVal dbFolder As String)
        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, "Condensatori.txt")
            ' Key must be an integer, while an empty Volume or UA becomes 0.
            xList.Add(New Condensatore With {.Key = CInt(r("Key")), .Volume = LetturaDB.Num(r("Volume")), .UA = LetturaDB.Num(r("UA"))})
        Next
    End Sub

    ''' <summary>
    ''' The mode argument is ignored and the lookup is always by Key; no match returns Nothing, and
    ''' with duplicate keys the first row in the file wins.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal k As Integer, ByVal mode As String) As Condensatore
        Get
            Return xList.Find(Function(c) c.Key = k)
        End Get
    End Property
End Class

Public Class Condensatore
    Public Key As Integer
    Public Volume As Double
    Public UA As Double
End Class

Public Class ListVentilatori
    Private xList As New List(Of Ventilatore)

    ''' <summary>
    ''' DB/Ventilatori.txt: Key;Volume_flow (m³/h);PowerSupply ("230/1/50");NomPower_50Hz;NomPower_60Hz (W);
    ''' NomCurrent_50Hz;NomCurrent_60Hz (A).
    ''' </summary>
    Friend Sub Carica(ByVal dbFolder As String)
        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, "Ventilatori.txt")
            Dim v As New Ventilatore
            With v
                .Key = CInt(r("Key"))
                .Volume_flow = LetturaDB.Num(r("Volume_flow"))
                ' The supply string is kept as text and never split or checked here.
                .PowerSupply = r("PowerSupply")
                .NomPower_50Hz = LetturaDB.Num(r("NomPower_50Hz"))
                .NomPower_60Hz = LetturaDB.Num(r("NomPower_60Hz"))
                .NomCurrent_50Hz = LetturaDB.Num(r("NomCurrent_50Hz"))
                .NomCurrent_60Hz = LetturaDB.Num(r("NomCurrent_60Hz"))
            End With
            xList.Add(v)
        Next
    End Sub

    ''' <summary>
    ''' As with condensers, mode is ignored: the first fan whose Key equals k is returned, or
    ''' Nothing if none matches.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal k As Integer, ByVal mode As String) As Ventilatore
        Get
            Return xList.Find(Function(v) v.Key = k)
        End Get
    End Property
End Class

Public Class Ventilatore
    Public Key As Integer
    Public Volume_flow As Double
    Public PowerSupply As String = ""
    Public NomPower_50Hz As Double
    Public NomPower_60Hz As Double
    Public NomCurrent_50Hz As Double
    Public NomCurrent_60Hz As Double
End Class
