''' <summary>
''' Creates the data row a gauge keeps, of the kind its gauge class reads: LTD gauges keep a
''' GaugeLTDData, Modbus gauges whose CIU computes the values (and the Plus class) a
''' GaugePLusData, every other gauge a GaugeData. The rows come with all status managers and
''' with the servo-density and multi-temperature lists sized by the global settings.
''' </summary>
Public NotInheritable Class GaugeFactory

    Private Sub New()
    End Sub

    Public Shared Function getGaugeDataByType(pGaugeType As Integer, Optional pCalcByCIU As Boolean = False) As GaugeData
        Dim lType As DalnoLix.ShareModule.EnumGaugeClass = CType(pGaugeType, DalnoLix.ShareModule.EnumGaugeClass)
        Dim lData As GaugeData
        Select Case lType
            Case DalnoLix.ShareModule.EnumGaugeClass.LTDGauge
                lData = New GaugeLTDData(lType)
            Case DalnoLix.ShareModule.EnumGaugeClass.plusModbusGauge
                lData = New GaugePLusData(lType)
            Case DalnoLix.ShareModule.EnumGaugeClass.modbusGauge
                If pCalcByCIU Then
                    lData = New GaugePLusData(lType)
                Else
                    lData = New GaugeData(lType)
                End If
            Case Else
                lData = New GaugeData(lType)
        End Select
        initLists(lData)
        Return lData
    End Function

    ''' <summary>
    ''' An empty row of no particular class (the data access's template row).
    ''' </summary>
    Public Shared Function getEmptyGaugeData() As GaugeData
        Dim lData As New GaugeData(True)
        initLists(lData)
        Return lData
    End Function

    Private Shared Sub initLists(pData As GaugeData)
        pData.init(MyHub.mBase.mGlobalProperty.mServoDensityCount, MyHub.mBase.mGlobalProperty.mMultiTemperatureCount)
    End Sub
End Class
