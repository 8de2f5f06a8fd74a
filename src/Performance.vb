''' <summary>
''' Una combinazione di compressori: condizioni di funzionamento, risultati del calcolo a velocità
''' fissa (FS) e variabile (VS).
''' </summary>
Public Class Performance
    Public CName As String = ""
    Public COP_FS As Double
    Public Certified_FS As String = ""
    Public Certified_VS As String = ""
    Public Compressor As Integer
    Public CondenserCapacity_FS As Double
    Public CondenserCapacity_VS As Double
    Public CoolingCapacity_Eco_FS As Double
    Public CoolingCapacity_Eco_VS As Double
    Public CoolingCapacity_FS As Double
    Public CoolingCapacity_Ref_FS As Double
    Public CoolingCapacity_Ref_VS As Double
    Public CoolingCapacity_VS As Double
    Public Current_FS As Double
    Public Current_VS As Double
    Public ErrorCode As String = ""
    Public Error_I_FS As Integer
    Public Error_I_VS As Integer
    Public EvOH As Double
    Public EvOH_Perc As Double
    Public EvaporatorCapacity_FS As Double
    Public EvaporatorCapacity_VS As Double
    Public FS As Integer
    Public Flag_EvOH As Integer
    Public Flag_OH As Integer
    Public Flag_OilCooler As Integer
    Public Flag_SC As Integer
    Public Frequency As Double
    Public FrequencyDescription_FS As String = ""
    Public FrequencyDescription_VS As String = ""
    Public HeatingCapacity_FS As Double
    Public HeatingCapacity_VS As Double
    Public LimitCkOFF As Boolean
    Public MassFlow_Asp_FS As Double
    Public MassFlow_Asp_VS As Double
    Public MassFlow_Inj_FS As Double
    Public MassFlow_Inj_VS As Double
    Public MassFlow_Mand_FS As Double
    Public MassFlow_Mand_VS As Double
    Public Mode As Integer
    Public MotorAlimentazione As String = ""
    Public MotorConnessione As String = ""
    Public MotorDescription As String = ""
    Public MotorDescription_VPFS As String = ""
    Public OH As Double
    Public OilCoolerOutletTemp_FS As Double
    Public OilCoolerOutletTemp_VS As Double
    Public OilCoolingCapacity_FS As Double
    Public OilCoolingCapacity_VS As Double
    Public OilMassFlow As Double
    Public OilMaxTemp As Double
    Public OperatingModeDescription_FS As String = ""
    Public OperatingModeDescription_VS As String = ""
    Public Pgc As Double
    Public PowerInput_FS As Double
    Public PowerInput_VS As Double
    Public Q_Target As Double
    Public Ratio As Double
    Public Ratio_FS As Double
    Public Ratio_VS As Double
    Public ReferanceT As Integer
    Public Refrigerant As String = ""
    Public RefrigerantDensity As Double
    Public SC As Double
    Public StepValue As Double
    Public SuggestedMotor_FS As String = ""
    Public SuggestedMotor_VS As String = ""
    Public TEco_Sat As Double
    Public TOil_isHigh_FS As Boolean
    Public TOil_isHigh_VS As Boolean
    Public Tasp As Double
    Public Tc As Double
    Public Tdis_FS As Double
    Public Tdis_isHigh_FS As Boolean
    Public Tdis_isHigh_VS As Boolean
    Public Tdis_isLow_FS As Boolean
    Public Tdis_isLow_VS As Boolean
    Public Te As Double
    Public TgcOut As Double
    Public Tliq As Double
    Public TransMode As Integer
    Public UL_ID As String = ""
    Public VS As Integer
    Public WithMotor As Boolean
    Public isEco As Integer
    Public pCond As Double
    Public pEco_Sat As Double
    Public pEvap As Double

    Public Ta As Double
    Public UA_Cond As Double
    Private xPunti As New Dictionary(Of String, PuntoCiclo)

    Default Public ReadOnly Property Punto(ByVal nome As String) As PuntoCiclo
        Get
            If Not xPunti.ContainsKey(nome) Then xPunti(nome) = New PuntoCiclo
            Return xPunti(nome)
        End Get
    End Property

    Public Sub Calcola(ByVal comp As Compressor)
    End Sub

    Public Function CalcTdis(ByVal h As Double) As Double
        Return 0
    End Function
End Class

''' <summary>
''' Un punto del ciclo frigorifero.
''' </summary>
Public Class PuntoCiclo
    Public T As Double
    Public P As Double
    Public H As Double
End Class

Public Enum enuMode
    Cooling = 0
    Heating = 1
End Enum
