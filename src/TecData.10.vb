Partial Public Class TecData
    Friend WithEvents tblEcodesign As System.Windows.Forms.DataGridView
    Private bt As Integer
    Private aggiungiPag As Boolean
    Private is2stageECO As Integer
    Public gbBoxUnitIndex As Integer
    Private gbConn As Image
    Private ComboManuals As New Documentazione

    Private Sub AddRow(ByVal grid As DataGridView, ByVal testo As String, ByVal valore As String, Optional ByVal stile As String = "")
    End Sub

    Private Sub RecuperaPolyEN(ByVal c As Performance)
    End Sub

    Private Sub GestisciDocumentazione()
    End Sub

    Private Sub box_DrawingsUnitsOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class
