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
    Public gbCustomerLines(2) As String
    Public ImgSystem As Image

End Class
