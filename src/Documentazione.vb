''' <summary>
''' I documenti del compressore o dell'unità scelta.
''' </summary>
Public Class Documentazione
    Public Drawing2D As String = ""
    Public DocumentName(99) As String

    ''' <summary>
    ''' Carica da DB/Documenti.txt (Nome;Codice;File) i documenti di nome (CName del compressore o
    ''' nome dell'unità): DocumentName(codice) = file sotto doc/; il codice "2D" dà il disegno.
    ''' </summary>
    Public Sub Carica(ByVal dbFolder As String, ByVal nome As String)
        Drawing2D = ""
        Array.Clear(DocumentName, 0, DocumentName.Length)
        For Each r As Dictionary(Of String, String) In LetturaDB.Leggi(dbFolder, "Documenti.txt")
            If r("Nome") <> nome Then Continue For
            If r("Codice") = "2D" Then
                Drawing2D = r("File")
            Else
                DocumentName(CInt(r("Codice"))) = r("File")
            End If
        Next
    End Sub
End Class
