Imports System.Globalization
Imports System.IO

''' <summary>
''' Le famiglie di compressori, per posizione ("index") o per chiave ("key").
''' </summary>
Public Class ListFamiglie
    Private xList As New List(Of Famiglia)

    ''' <summary>
    ''' Carica DB/Famiglie.txt: Key;Nome;Table;WithMotor;Refrigeranti;Alimentazioni (liste separate da virgole).
    ''' </summary>
    Public Sub Carica(ByVal dbFolder As String)
        xList.Clear()
        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, "Famiglie.txt")
            Dim f As New Famiglia
            With f
                .Key = CInt(r("Key"))
                .Nome = r("Nome")
                .table = r("Table")
                .WithMotor = r("WithMotor") = "1"
                .Refrigeranti.AddRange(LetturaDB.Lista(r("Refrigeranti")))
                .Alimentazioni.AddRange(LetturaDB.Lista(r("Alimentazioni")))
            End With
            xList.Add(f)
        Next
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return xList.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal i As Integer, ByVal mode As String) As Famiglia
        Get
            If mode = "key" Then Return xList.Find(Function(f) f.Key = i)
            Return xList(i)
        End Get
    End Property
End Class

Public Class Famiglia
    Public Key As Integer
    Public Nome As String = ""
    Public Refrigeranti As New List(Of String)
    Public Alimentazioni As New List(Of String)
    Public table As String = ""
    Public WithMotor As Boolean
End Class

Public Class FamigliaUnità
    Public Key As Integer
    Public Nome As String = ""
    Public table As String = ""
    Public isEC As Boolean
    Public Certificazione As Welrevio.ErpCertification
    ' chiave della famiglia di compressori montati sulle unità
    Friend FamigliaCompressori As Integer

    ''' <summary>
    ''' Carica DB/FamiglieUnita.txt: Key;Nome;Table;isEC;Certificazione;FamigliaCompressori.
    ''' </summary>
    Public Shared Function Carica(ByVal dbFolder As String) As List(Of FamigliaUnità)
        Dim lista As New List(Of FamigliaUnità)
        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, "FamiglieUnita.txt")
            Dim f As New FamigliaUnità
            With f
                .Key = CInt(r("Key"))
                .Nome = r("Nome")
                .table = r("Table")
                .isEC = r("isEC") = "1"
                .Certificazione = CType(CInt(r("Certificazione")), Welrevio.ErpCertification)
                .FamigliaCompressori = CInt(r("FamigliaCompressori"))
            End With
            lista.Add(f)
        Next
        Return lista
    End Function
End Class

''' <summary>
''' Lettura dei file dati: testo separato da punto e virgola, riga di intestazione, numeri in
''' formato invariante; le righe vuote e quelle che iniziano con # sono saltate.
''' </summary>
Friend Module LetturaDB

    ''' <summary>
    ''' Le righe del file come dizionari colonna → testo. Un file che non c'è dà una lista vuota.
    ''' </summary>
    Friend Function Leggi(ByVal dbFolder As String, ByVal nomeFile As String) As List(Of Dictionary(Of String, String))
        Dim righe As New List(Of Dictionary(Of String, String))
        Dim percorso As String = Path.Combine(dbFolder, nomeFile)
        If Not File.Exists(percorso) Then Return righe
        Dim intestazione() As String = Nothing
        For Each riga As String In File.ReadAllLines(percorso)
            If riga.Trim = "" OrElse riga.StartsWith("#") Then Continue For
            Dim campi() As String = riga.Split(";"c)
            If intestazione Is Nothing Then
                intestazione = campi
            Else
                Dim r As New Dictionary(Of String, String)
                For i As Integer = 0 To intestazione.Length - 1
                    r(intestazione(i).Trim) = If(i < campi.Length, campi(i).Trim, "")
                Next
                righe.Add(r)
            End If
        Next
        Return righe
    End Function

    ''' <summary>Numero in formato invariante; il campo vuoto vale 0.</summary>
    Friend Function Num(ByVal testo As String) As Double
        If testo = "" Then Return 0
        Return Double.Parse(testo, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Numeri separati da spazi.</summary>
    Friend Function Numeri(ByVal testo As String) As List(Of Double)
        Return testo.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) Num(s)).ToList
    End Function

    ''' <summary>Voci separate da virgole.</summary>
    Friend Function Lista(ByVal testo As String) As List(Of String)
        Return testo.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Trim).ToList
    End Function
End Module
