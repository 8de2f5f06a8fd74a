Public Module LibreriaUtility

    ''' <summary>
    ''' Il testo che gli Export mettono negli appunti.
    ''' </summary>
    Public Class Appunti
        Private xTesto As New System.Text.StringBuilder

        Public Sub Clear()
            xTesto.Clear()
        End Sub

        Public Sub AddText(ByVal testo As String)
            xTesto.Append(testo)
        End Sub

        Public Function GetText() As String
            Return xTesto.ToString
        End Function
    End Class

    ''' <summary>
    ''' Copia in bPicture l'immagine della PictureBox (Image, o BackgroundImage se manca). Senza
    ''' immagine bPicture diventa una bitmap vuota nuova, così chi riusa la stessa variabile per
    ''' più box non si porta dietro l'immagine della box precedente.
    ''' </summary>
    Public Sub RecuperaImmagine(ByVal pBox As PictureBox, ByRef bPicture As Bitmap)
        Dim img As Image = If(pBox.Image, pBox.BackgroundImage)
        If img Is Nothing Then
            bPicture = New Bitmap(5, 5)
        Else
            bPicture = New Bitmap(img)
        End If
    End Sub

    ''' <summary>
    ''' Manda a capo il testo ogni larghezza caratteri (la stampa lo usa con 40 per la colonna
    ''' accanto all'inviluppo). Con aCapoParole le righe si spezzano agli spazi e una parola più
    ''' lunga della riga resta intera; senza, si taglia esattamente a larghezza caratteri. Le
    ''' righe sono unite da vbCrLf; il font non conta, la larghezza è in caratteri.
    ''' </summary>
    Public Function StringACapo(ByVal testo As String, ByVal larghezza As Integer, ByVal font As Font, ByVal aCapoParole As Boolean) As String
        Dim righe As New List(Of String)
        If Not aCapoParole Then
            For i As Integer = 0 To testo.Length - 1 Step larghezza
                righe.Add(testo.Substring(i, Math.Min(larghezza, testo.Length - i)))
            Next
            Return String.Join(vbCrLf, righe)
        End If
        Dim riga As String = ""
        For Each parola As String In testo.Split(" "c)
            If riga <> "" AndAlso riga.Length + 1 + parola.Length > larghezza Then
                righe.Add(riga)
                riga = parola
            ElseIf riga = "" Then
                riga = parola
            Else
                riga &= " " & parola
            End If
        Next
        righe.Add(riga)
        Return String.Join(vbCrLf, righe)
    End Function
End Module
