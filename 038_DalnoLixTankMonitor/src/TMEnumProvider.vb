Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports Lorvinix.ShareModuleV200

Public Class TMEnumProvider
    Inherits EnumProvider

    ''' <summary>
    ''' Shared instance for callers of the list builders below, which are instance methods because
    ''' they fill the inherited list through clear() and add().
    ''' </summary>
    Public Shared mOne As New TMEnumProvider


    ''' <summary>
    ''' 获取数据值类型文字描述
    ''' </summary>
    Public Shared Function getModbusValueTypeText(ByVal pType As EnumGaugeValueType) As String
        Select Case pType
            Case EnumGaugeValueType.液位
                Return "液位"
            Case EnumGaugeValueType.温度
                Return "温度"
            Case EnumGaugeValueType.水位
                Return "水位"
            Case EnumGaugeValueType.压力
                Return "压力"
            Case EnumGaugeValueType.温度1
                Return "温度1"
            Case EnumGaugeValueType.温度2
                Return "温度2"
            Case EnumGaugeValueType.温度3
                Return "温度3"
            Case EnumGaugeValueType.温度4
                Return "温度4"
            Case EnumGaugeValueType.温度5
                Return "温度5"
            Case EnumGaugeValueType.温度6
                Return "温度6"
            Case EnumGaugeValueType.温度7
                Return "温度7"
            Case EnumGaugeValueType.温度8
                Return "温度8"
            Case EnumGaugeValueType.温度9
                Return "温度9"
            Case EnumGaugeValueType.温度10
                Return "温度10"
            Case EnumGaugeValueType.温度11
                Return "温度11"
            Case EnumGaugeValueType.温度12
                Return "温度12"
            Case EnumGaugeValueType.温度13
                Return "温度13"
            Case EnumGaugeValueType.温度14
                Return "温度14"
            Case EnumGaugeValueType.温度15
                Return "温度15"
            Case EnumGaugeValueType.温度16
                Return "温度16"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Compares the protocol by equality, not by bit test, so a combined protocol value matches no
    ''' branch and returns False. Ltd and 表皮温度计 are accepted only with ModbusRTU or ModbusTCP.
    ''' </summary>
    Public Shared Function correspondProtocol8Meter(ByVal pProtocolType As EnumProtocolType, ByVal pGaugeClass As EnumGaugeClass) As Boolean
        If pProtocolType = EnumProtocolType.EnrafGPU OrElse pProtocolType = EnumProtocolType.EnrafTCP Then
            Select Case pGaugeClass
                Case EnumGaugeClass.Enraf雷达液位计
                    Return True
                Case EnumGaugeClass.Enraf伺服液位计
                    Return True
            End Select
        End If
        If pProtocolType = EnumProtocolType.ModbusRTU OrElse pProtocolType = EnumProtocolType.ModbusTCP Then
            Select Case pGaugeClass
                Case EnumGaugeClass.Modbus液位计
                    Return True
                Case EnumGaugeClass.ModbusPlus液位计
                    Return True
                Case EnumGaugeClass.Ltd
                    Return True
                Case EnumGaugeClass.表皮温度计
                    Return True
            End Select
        End If
        If pProtocolType = EnumProtocolType.OPC Then
            Select Case pGaugeClass
                Case EnumGaugeClass.OPC液位计
                    Return True
            End Select
        End If
        Return False
    End Function

    ''' <summary>
    ''' 获取介质类型对应的协议类型
    ''' </summary>
    Public Function getProtocolTypeList(ByVal pMeidaType As EMMediaType) As List(Of ValueObject)
        clear()

        If (pMeidaType And EMMediaType.isDuty) > 0 Then
            add("Enraf GPU", EnumProtocolType.EnrafGPU)
            add("Modbus RTU", EnumProtocolType.ModbusRTU)
        End If

        If (pMeidaType And EMMediaType.isTransfer) > 0 Then
            add("GPU Ethernet", EnumProtocolType.EnrafTCP)
            add("Modbus TCP", EnumProtocolType.ModbusTCP)
            add("OPC", EnumProtocolType.OPC)
        End If

        Return m_enumList
    End Function

    ''' <summary>
    ''' 获取协议类型描述
    ''' </summary>
    Public Shared Function getProtocolTypeText(ByVal theValue As EnumProtocolType) As String
        Select Case theValue
            Case EnumProtocolType.ModbusRTU
                Return "Modbus RTU"
            Case EnumProtocolType.EnrafGPU
                Return "Enraf GPU"
            Case EnumProtocolType.EnrafTCP
                Return "Enraf TCP"
            Case EnumProtocolType.ModbusTCP
                Return "Modbus TCP"
            Case EnumProtocolType.OPC
                Return "OPC"
            Case Else
                Return "未知类型"
        End Select
    End Function

    Public Shared Function getTankTaskTypeText(ByVal pEnumValue As ShareModuleV201.EMTankTask) As String
        Select Case pEnumValue
            Case ShareModuleV201.EMTankTask.进货
                Return "进货"
            Case ShareModuleV201.EMTankTask.出货
                Return "出货"
            Case ShareModuleV201.EMTankTask.转入
                Return "转入"
            Case ShareModuleV201.EMTankTask.转出
                Return "转出"
            Case ShareModuleV201.EMTankTask.损耗
                Return "损耗"
            Case ShareModuleV201.EMTankTask.其他
                Return "其他"
            Case Else
                Return String.Empty
        End Select
    End Function

    Public Shared Function getTankRunStateText(ByVal pEnumValue As ShareModuleV201.EnumTankWorkState) As String
        Select Case pEnumValue
            Case ShareModuleV201.EnumTankWorkState.进罐
                Return "进罐"
            Case ShareModuleV201.EnumTankWorkState.出罐
                Return "出罐"
            Case ShareModuleV201.EnumTankWorkState.自动
                Return "自动"
            Case ShareModuleV201.EnumTankWorkState.静止
                Return "静止"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' 即时报表 is listed as "手工命令", the same text getTimeTypeText gives it. 作业开始 and 作业结束 are not
    ''' offered here.
    ''' </summary>
    Public Function getTimeTypeList() As List(Of ValueObject)
        clear()

        add("密度检测", EnumTankTimerType.密度检测)
        add("压力检测", EnumTankTimerType.压力检测)
        add("温度检测", EnumTankTimerType.温度检测)
        add("平均温度检测", EnumTankTimerType.平均温度检测)
        add("手工命令", EnumTankTimerType.即时报表)
        add("输出即时报表", EnumTankTimerType.输出即时报表)
        add("水尺检测", EnumTankTimerType.水尺检测)

        Return m_enumList
    End Function

    ''' <summary>
    ''' 获取仪表协议类型下的所有类型
    ''' </summary>
    Public Shared Function getGaugeTypeList(ByVal pProtocolType As EnumProtocolType) As List(Of ValueObject)
        Dim lvTempList As New List(Of ValueObject)

        With lvTempList
            If (pProtocolType And EnumProtocolType.EnrafGPU) > 0 OrElse (pProtocolType And EnumProtocolType.EnrafTCP) > 0 Then
                .Add(New ValueObject("Enraf 雷达液位计", EnumGaugeClass.Enraf雷达液位计))
                .Add(New ValueObject("Enraf 伺服液位计", EnumGaugeClass.Enraf伺服液位计))
            End If

            If (pProtocolType And EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And EnumProtocolType.ModbusTCP) > 0 Then
                .Add(New ValueObject("Modbus 液位计", EnumGaugeClass.Modbus液位计))
                .Add(New ValueObject("Modbus Plus 液位计", EnumGaugeClass.ModbusPlus液位计))
            End If

            If (pProtocolType And EnumProtocolType.OPC) > 0 Then
                .Add(New ValueObject("OPC 液位计", EnumGaugeClass.OPC液位计))
            End If
        End With

        Return lvTempList
    End Function

    ''' <summary>
    ''' Unknown values return an empty string.
    ''' </summary>
    Public Shared Function getGaugeClassText(ByVal pType As EnumGaugeClass) As String
        Select Case pType
            Case EnumGaugeClass.Enraf雷达液位计
                Return "Enraf 雷达液位计"
            Case EnumGaugeClass.Enraf伺服液位计
                Return "Enraf 伺服液位计"
            Case EnumGaugeClass.Modbus液位计
                Return "Mosbus液位计"
            Case EnumGaugeClass.ModbusPlus液位计
                Return "Mosbus Plus液位计"
            Case EnumGaugeClass.Ltd
                Return "LTD液位计"
            Case EnumGaugeClass.OPC液位计
                Return "OPC液位计"
            Case EnumGaugeClass.表皮温度计
                Return "表皮温度计"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' 获取当前设备被定义过的仪表类型
    ''' </summary>
    Public Shared Function getGaugeClassList(ByVal pGaugeDuty As EMGaugeDuty, ByVal pProtocolType As EnumProtocolType) As List(Of ValueObject)
        Dim lvTemp As New List(Of ValueObject)

        With lvTemp
            ' Only EnrafGPU, ModbusRTU, ModbusTCP and OPC are tested here; any other protocol
            ' returns an empty list.
            If (pGaugeDuty And EMGaugeDuty.Int_液位) > 0 OrElse (pGaugeDuty And EMGaugeDuty.Int_水位) > 0 Then
                If (pProtocolType And EnumProtocolType.EnrafGPU) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Enraf雷达液位计), EnumGaugeClass.Enraf雷达液位计))
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Enraf伺服液位计), EnumGaugeClass.Enraf伺服液位计))
                ElseIf (pProtocolType And EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And EnumProtocolType.ModbusTCP) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Modbus液位计), EnumGaugeClass.Modbus液位计))
                ElseIf (pProtocolType And EnumProtocolType.OPC) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.OPC液位计), EnumGaugeClass.OPC液位计))
                End If

                Return lvTemp
            End If

            ' With mHaveLTD set, temperature duty on ModbusRTU yields Ltd; any other combination
            ' falls through to the 界面 and 密度 checks. The 表皮温度 branch is used only when mHaveLTD is
            ' not set.
            If MyHub.mBase.mHaveLTD Then
                If (pGaugeDuty And EMGaugeDuty.Int_温度) > 0 AndAlso (pProtocolType And EnumProtocolType.ModbusRTU) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Ltd), EnumGaugeClass.Ltd))
                    Return lvTemp
                End If
            Else
                If (pGaugeDuty And EMGaugeDuty.Int_表皮温度) > 0 Then
                    If (pProtocolType And EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And EnumProtocolType.ModbusTCP) > 0 Then
                        .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Modbus液位计), EnumGaugeClass.Modbus液位计))
                    ElseIf (pProtocolType And EnumProtocolType.EnrafGPU) > 0 Then
                        .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Enraf雷达液位计), EnumGaugeClass.Enraf雷达液位计))
                        .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Enraf伺服液位计), EnumGaugeClass.Enraf伺服液位计))
                    ElseIf (pProtocolType And EnumProtocolType.OPC) > 0 Then
                        .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.OPC液位计), EnumGaugeClass.OPC液位计))
                    End If
                    Return lvTemp
                End If
            End If

            ' 界面 is checked before 密度, so a duty carrying both gets the 界面 result.
            If (pGaugeDuty And EMGaugeDuty.Int_界面) > 0 Then
                If (pProtocolType And EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And EnumProtocolType.ModbusTCP) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Modbus液位计), EnumGaugeClass.Modbus液位计))
                ElseIf (pProtocolType And EnumProtocolType.EnrafGPU) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Enraf雷达液位计), EnumGaugeClass.Enraf雷达液位计))
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.Enraf伺服液位计), EnumGaugeClass.Enraf伺服液位计))
                ElseIf (pProtocolType And EnumProtocolType.OPC) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.OPC液位计), EnumGaugeClass.OPC液位计))
                End If

                Return lvTemp
            ElseIf (pGaugeDuty And EMGaugeDuty.Int_密度) > 0 Then
                If (pProtocolType And EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And EnumProtocolType.ModbusTCP) > 0 Then
                    .Add(New ValueObject(EnumProvider.getValueDescription(EnumGaugeClass.表皮温度计), EnumGaugeClass.表皮温度计))
                End If
                Return lvTemp
            End If
        End With

        ' Reached when no handled duty bit is set, and the list is then empty.
        Return lvTemp
    End Function

    ''' <summary>
    ''' 获取计时器类型描述
    ''' </summary>
    Public Shared Function getTimeTypeText(ByVal pType As EnumTankTimerType) As String
        Select Case pType
            Case EnumTankTimerType.密度检测
                Return "密度检测"
            Case EnumTankTimerType.压力检测
                Return "压力检测"
            Case EnumTankTimerType.输出即时报表
                Return "输出即时报表"
            Case EnumTankTimerType.作业开始
                Return "作业开始"
            Case EnumTankTimerType.作业结束
                Return "作业结束"
            Case EnumTankTimerType.温度检测
                Return "温度检测"
            Case EnumTankTimerType.水尺检测
                Return "水尺检测"
            Case EnumTankTimerType.即时报表
                Return "手工命令"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' 获取储罐任务类型
    ''' </summary>
    Public Function getTankTaskTypeList() As List(Of ValueObject)
        clear()

        add("进货", ShareModuleV201.EMTankTask.进货)
        add("出货", ShareModuleV201.EMTankTask.出货)
        add("转入", ShareModuleV201.EMTankTask.转入)
        add("转出", ShareModuleV201.EMTankTask.转出)

        Return m_enumList
    End Function

    ''' <summary>
    ''' 获取储罐使用状态，这个是系统设定的
    ''' </summary>
    Public Function getTankSetStatusList() As List(Of ValueObject)
        clear()

        add("进罐", ShareModuleV201.EnumTankWorkState.进罐)
        add("出罐", ShareModuleV201.EnumTankWorkState.出罐)
        add("自动", ShareModuleV201.EnumTankWorkState.自动)
        add("静止", ShareModuleV201.EnumTankWorkState.静止)

        Return m_enumList
    End Function

    ''' <summary>
    ''' 获取储罐运行状态，这个是系统判断出来的
    ''' </summary>
    Public Function getTankRunStatusList() As List(Of ValueObject)
        clear()

        add("进罐", ShareModuleV201.EnumTankWorkState.进罐)
        add("出罐", ShareModuleV201.EnumTankWorkState.出罐)
        add("静止", ShareModuleV201.EnumTankWorkState.静止)

        Return m_enumList
    End Function

End Class
