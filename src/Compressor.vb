''' <summary>
''' Un compressore della famiglia caricata: inviluppo, motori, limiti di velocità e polinomi.
''' </summary>
Public Class Compressor
    Public Key As Integer
    Public CName As String = ""
    Public Type As String = "SK"
    Public MotorConnessione As String = ""
    Public Te_limit As New List(Of Double)
    Public Tc_limit As New List(Of Double)
    Public Te_eco_limit As New List(Of Double)
    Public Tc_eco_limit As New List(Of Double)
    Public Te_Cooling_limit As New List(Of Double)
    Public Tc_Cooling_limit As New List(Of Double)
    Public Te_eco_Cooling_limit As New List(Of Double)
    Public Tc_eco_Cooling_limit As New List(Of Double)
    Public Te_Inj_limit As New List(Of Double)
    Public Tc_Inj_limit As New List(Of Double)
    Public Te_eco_Inj_limit As New List(Of Double)
    Public Tc_eco_Inj_limit As New List(Of Double)
    Public Te_Purple_limit As New List(Of Double)
    Public Tc_Purple_limit As New List(Of Double)
    Public Te_Green_limit As New List(Of Double)
    Public Tc_Green_limit As New List(Of Double)
    Public Te_Maroon_limit As New List(Of Double)
    Public Tc_Maroon_limit As New List(Of Double)
    Public Te_eco_Purple_limit As New List(Of Double)
    Public Tc_eco_Purple_limit As New List(Of Double)
    Public Te_eco_Green_limit As New List(Of Double)
    Public Tc_eco_Green_limit As New List(Of Double)
    Public Te_eco_Maroon_limit As New List(Of Double)
    Public Tc_eco_Maroon_limit As New List(Of Double)
    Public FreqEnable As Boolean
    Public SpeedEnable As Boolean
    Public MinFrequency As Double
    Public MaxFrequency As Double
    Public MinSpeed As Double
    Public MaxSpeed As Double
    Public NomSpeed As Double
    Public Speed60Hz As Double
    Public GestioneInverter As Integer
    Public PistNum As Integer
    Public MotorVoltage As String = ""
    Public MRA As Double
    Public LRA(1) As Double
    Public ConnectionDraw As String = ""
    Public ConnectionPDF As String = ""
    Public HasEco As Boolean
    Public PolySH As Double = 10
    Public PolySC As Double
    Private xMotorFactor As Double = 1

    Public Function Coefficienti(ByVal refrigerant As String, ByVal grandezza As Integer, Optional ByVal eco As Boolean = False) As Double()
        Return Nothing
    End Function

    Public Function MotorConnections(ByVal pSupDisp As String) As List(Of String)
        Return New List(Of String)
    End Function

    Public ReadOnly Property Cooling_Limit_Count As Integer
        Get
            Return Te_Cooling_limit.Count
        End Get
    End Property

    Public ReadOnly Property Inj_Limit_Count As Integer
        Get
            Return Te_Inj_limit.Count
        End Get
    End Property

    Public ReadOnly Property MotorFactor As Double
        Get
            Return xMotorFactor
        End Get
    End Property

    Public ReadOnly Property MotorCount As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property MotoreGiuntoCoprigiuntoCount As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property MotoreGiuntoCoprigiuntoItem(ByVal i As Integer) As MotoreGiuntoCoprigiunto
        Get
            Return Nothing
        End Get
    End Property

    Public Function MotorCk(ByVal power_supply As String) As Boolean
        Return False
    End Function

    Public Sub CalcLimEstremi(ByRef TeMin As Double, ByRef TeMax As Double, ByRef TcMin As Double, ByRef TcMax As Double)
    End Sub
End Class

Public Class MotoreGiuntoCoprigiunto
    Public kWMotore As Double
    Public AlberoMotore As Double
    Public AlberoComp As Double
    Public Giunto As String = ""
    Public Coprigiunto As String = ""
End Class
