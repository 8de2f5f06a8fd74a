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

    Public Sub RecuperaImmagine(ByVal pBox As PictureBox, ByRef bPicture As Bitmap)
    End Sub

    Public Function StringACapo(ByVal testo As String, ByVal larghezza As Integer, ByVal font As Font, ByVal flag As Boolean) As String
        Return testo
    End Function
End Module
