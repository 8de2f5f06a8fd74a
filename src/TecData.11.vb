Partial Public Class TecData

    Private Sub GestisciEcodesign()
    End Sub

    Private Sub cmd_calc_poly_poly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_calc_poly_poly.Click
    End Sub
End Class
