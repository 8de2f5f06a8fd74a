''' <summary>
''' Nasconde e rimostra le pagine di un TabControl: una pagina nascosta esce da TabPages e resta
''' da parte, legata al suo TabControl, finché ShowTabPage non la rimette.
''' </summary>
Public Module TabPageModule
    Private xNascoste As New System.Runtime.CompilerServices.ConditionalWeakTable(Of TabControl, Dictionary(Of String, TabPage))

    ''' <summary>Toglie la pagina name (se è mostrata) e la tiene per dopo.</summary>
    Public Sub HideTabPage(ByVal tc As TabControl, ByVal name As String)
        Dim pagina As TabPage = tc.TabPages(name)
        If pagina Is Nothing Then Exit Sub
        xNascoste.GetOrCreateValue(tc)(name) = pagina
        tc.TabPages.Remove(pagina)
    End Sub

    ''' <summary>
    ''' Rimette la pagina name nascosta in posizione index (−1 o oltre l'ultima: in fondo). Una
    ''' pagina già mostrata o mai nascosta resta com'è.
    ''' </summary>
    Public Sub ShowTabPage(ByVal tc As TabControl, ByVal name As String, ByVal index As Integer)
        Dim pagine As Dictionary(Of String, TabPage) = Nothing
        Dim pagina As TabPage = Nothing
        If Not xNascoste.TryGetValue(tc, pagine) OrElse Not pagine.TryGetValue(name, pagina) Then Exit Sub
        pagine.Remove(name)
        If tc.TabPages.Contains(pagina) Then Exit Sub
        If index < 0 Or index >= tc.TabPages.Count Then
            tc.TabPages.Add(pagina)
        Else
            tc.TabPages.Insert(index, pagina)
        End If
    End Sub
End Module
