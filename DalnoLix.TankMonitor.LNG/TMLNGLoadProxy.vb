''' <summary>
''' The tank monitor's list loader with the LNG gauge-class list, which depends on the gauge's duty
''' (main, second, LTD or third, alarm) as well as on the link's protocol (FMCreateGaugeFromTank).
''' </summary>
Public Class TMLNGLoadProxy
    Inherits TMLoadProxy

    Private Shared _One As TMLNGLoadProxy

    Public Shared Shadows ReadOnly Property mOne() As TMLNGLoadProxy
        Get
            If _One Is Nothing Then
                _One = New TMLNGLoadProxy
            End If
            Return _One
        End Get
    End Property

    Public Overloads Sub loadGaugeClass(ByVal pGaugeDuty As DalnoLix.Entity.EMGaugeDuty, ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType, ByVal pList As ListControl)
        If pList Is Nothing Then Exit Sub
        pList.DisplayMember = "text"
        pList.ValueMember = "theValue"
        pList.DataSource = getGaugeClassList(pGaugeDuty, pProtocolType)
    End Sub

    ''' <summary>
    ''' The classes TankFarmLNG.getNewGauge builds for a link: the LTD gauge is the LTD class on
    ''' Modbus RTU; the level gauges (main, second, third, alarm) are Enraf radar or servo on an
    ''' Enraf link, Modbus or Modbus plus on Modbus RTU, Modbus on Modbus TCP and OPC on OPC.
    ''' </summary>
    Public Shared Function getGaugeClassList(ByVal pGaugeDuty As DalnoLix.Entity.EMGaugeDuty, ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType) As List(Of Lorvinix.ShareModule.ValueObject)
        Dim lClasses As New List(Of DalnoLix.ShareModule.EnumGaugeClass)
        If pGaugeDuty = DalnoLix.Entity.EMGaugeDuty.ltd Then
            If pProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusRTU Then lClasses.Add(DalnoLix.ShareModule.EnumGaugeClass.LTDGauge)
        Else
            Select Case pProtocolType
                Case DalnoLix.Entity.EnumProtocolType.Enraf, DalnoLix.Entity.EnumProtocolType.EnrafTCP
                    lClasses.Add(DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge)
                    lClasses.Add(DalnoLix.ShareModule.EnumGaugeClass.enrafServoGauge)
                Case DalnoLix.Entity.EnumProtocolType.ModbusRTU
                    lClasses.Add(DalnoLix.ShareModule.EnumGaugeClass.modbusGauge)
                    lClasses.Add(DalnoLix.ShareModule.EnumGaugeClass.plusModbusGauge)
                Case DalnoLix.Entity.EnumProtocolType.ModbusTCP
                    lClasses.Add(DalnoLix.ShareModule.EnumGaugeClass.modbusGauge)
                Case DalnoLix.Entity.EnumProtocolType.OPC
                    lClasses.Add(DalnoLix.ShareModule.EnumGaugeClass.opcGauge)
            End Select
        End If
        Return lClasses.Select(Function(p) New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(p), p)).ToList
    End Function

End Class
