Public Class LibreriaRefrigerante
    Public Shared Function T_D(ByVal ref As String, ByVal p As Double) As Double
        Return 0
    End Function
    Public Shared Function T_B(ByVal ref As String, ByVal p As Double) As Double
        Return 0
    End Function
    Public Shared Function p_D(ByVal ref As String, ByVal T As Double) As Double
        Return 0
    End Function
End Class
