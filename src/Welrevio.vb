Namespace Welrevio
    Public Enum ErpCertification
        None = 0
        Logo = 2
    End Enum
End Namespace
