' Reading handler for a gauge that decodes readings carrying a ModbusItem as GaugePLusData and
' passes any other reading to the base gauge's handling.
Imports DalnoLix.Entity
Imports Lorvinix


Public Class GaugeModbusRTUPlus
    Inherits GaugeModbusRTU


    Sub New(pConfig As TM_Gauge_Config, pData As GaugePLusData)
        MyBase.New(pConfig, pData)
    End Sub


    ''' <summary>
    ''' Shadows the base property to return the same data object as GaugePLusData, which is the
    ''' object the constructor passed on to the base.
    ''' </summary>
    Public Shadows ReadOnly Property mData As GaugePLusData
        Get
            Return MyBase.mData
        End Get
    End Property


    Public Overrides Function receiveValueCallCenter(e As GaugeValueReceivedEventArgs) As Lorvinix.ShareModule.SuccessFailResult
        If TypeOf (e.mAdditionalData) Is ModbusItem Then
            Dim mType As Type = Nothing
            mType = GetType(GaugePLusData)
            Dim mItem As ModbusItem = e.mAdditionalData
            Return receiveValueForType(mType, mItem)
        End If
        Return MyBase.receiveValueCallCenter(e)
    End Function


End Class
