Namespace Welrevio
    ''' <summary>
    ''' La certificazione ErP di una famiglia di unità (frmMainScreen.EcoDesignCert): sopra 1
    ''' TecData mostra la scheda EcoDesign, e con Logo la stampa EcoDesign mette il logo ERP.
    ''' </summary>
    Public Enum ErpCertification
        None = 0
        Logo = 2
    End Enum
End Namespace
