' Maps tank-monitor enum values to Chinese display texts and builds option lists of text/value
' pairs for protocols, gauge classes, timer types, tank tasks and tank states. The instance
' builders clear and refill the list inherited from EnumProvider through clear() and add(), then
' return m_enumList. The shared builders create a new list on every call. The text functions
' return an empty string for values they have no branch for; getProtocolTypeText returns "未知类型"
' instead. getGaugeClassList chooses classes from duty bits, protocol bits and the shared
' MyHub.mBase.mHaveLTD flag, and whichever duty check matches first decides the whole result.
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports Lorvinix.ShareModuleV200

''' <summary>
''' clear, add and m_enumList used by the instance builders come from the inherited EnumProvider, as
''' does the shared getValueDescription that getGaugeClassList uses for its labels.
''' </summary>
Public Class TMEnumProvider
    Inherits DalnoLix.Entity.EnumProvider

    ''' <summary>
    ''' Shared instance for callers of the list builders below, which are instance methods because
    ''' they fill the inherited list through clear() and add().
    ''' </summary>
    Public Shared mOne As New TMEnumProvider


    ''' <summary>
    ''' 获取数据值类型文字描述
    ''' </summary>
    Public Shared Function getModbusValueTypeText(ByVal pType As DalnoLix.ShareModule.EnumGaugeValueType) As String
        ' Each of the 20 members handled here (液位, 温度, 水位, 压力 and the numbered points 温度1 to 温度16)
        ' returns its own name as text, so a label can be changed per member without affecting the
        ' others.
        Select Case pType
            Case DalnoLix.ShareModule.EnumGaugeValueType.液位
                Return "液位"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度
                Return "温度"
            Case DalnoLix.ShareModule.EnumGaugeValueType.水位
                Return "水位"
            Case DalnoLix.ShareModule.EnumGaugeValueType.压力
                Return "压力"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度1
                Return "温度1"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度2
                Return "温度2"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度3
                Return "温度3"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度4
                Return "温度4"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度5
                Return "温度5"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度6
                Return "温度6"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度7
                Return "温度7"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度8
                Return "温度8"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度9
                Return "温度9"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度10
                Return "温度10"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度11
                Return "温度11"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度12
                Return "温度12"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度13
                Return "温度13"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度14
                Return "温度14"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度15
                Return "温度15"
            Case DalnoLix.ShareModule.EnumGaugeValueType.温度16
                Return "温度16"
            ' Any value outside the 20 cases, including a combined value, shows as a blank text
            ' rather than raising an error.
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Compares the protocol by equality, not by bit test, so a combined protocol value matches no
    ''' branch and returns False. Ltd and 表皮温度计 are accepted only with ModbusRTU or ModbusTCP.
    ''' </summary>
    Public Shared Function correspondProtocol8Meter(ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType, ByVal pGaugeClass As DalnoLix.ShareModule.EnumGaugeClass) As Boolean
        ' Enraf GPU or Enraf TCP accepts only the two Enraf classes; for example, EnrafTCP with
        ' Modbus液位计 matches none of the three blocks and reaches the final False.
        If pProtocolType = DalnoLix.Entity.EnumProtocolType.EnrafGPU OrElse pProtocolType = DalnoLix.Entity.EnumProtocolType.EnrafTCP Then
            Select Case pGaugeClass
                Case DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计
                    Return True
                Case DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计
                    Return True
            End Select
        End If
        ' The Modbus block accepts four classes, more than getGaugeTypeList offers for the same
        ' protocols, which lists only Modbus液位计 and ModbusPlus液位计.
        If pProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusRTU OrElse pProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusTCP Then
            Select Case pGaugeClass
                Case DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计
                    Return True
                Case DalnoLix.ShareModule.EnumGaugeClass.ModbusPlus液位计
                    Return True
                Case DalnoLix.ShareModule.EnumGaugeClass.Ltd
                    Return True
                Case DalnoLix.ShareModule.EnumGaugeClass.表皮温度计
                    Return True
            End Select
        End If
        ' OPC pairs with the OPC class alone.
        If pProtocolType = DalnoLix.Entity.EnumProtocolType.OPC Then
            Select Case pGaugeClass
                Case DalnoLix.ShareModule.EnumGaugeClass.OPC液位计
                    Return True
            End Select
        End If
        ' Reached by any protocol other than the five named and by any class not accepted for its
        ' protocol, for example Ltd with EnrafGPU.
        Return False
    End Function

    ''' <summary>
    ''' 获取介质类型对应的协议类型
    ''' </summary>
    Public Function getProtocolTypeList(ByVal pMeidaType As DalnoLix.Entity.EMMediaType) As List(Of Lorvinix.ShareModule.ValueObject)
        ' Clearing first makes the returned list hold only the entries added by this call.
        clear()

        ' The media type is tested as flags: isDuty adds Enraf GPU and Modbus RTU, and isTransfer
        ' adds the three networked options. A type carrying both bits gets all five entries in
        ' this order, and one carrying neither gets an empty list.
        If (pMeidaType And DalnoLix.Entity.EMMediaType.isDuty) > 0 Then
            add("Enraf GPU", DalnoLix.Entity.EnumProtocolType.EnrafGPU)
            add("Modbus RTU", DalnoLix.Entity.EnumProtocolType.ModbusRTU)
        End If

        If (pMeidaType And DalnoLix.Entity.EMMediaType.isTransfer) > 0 Then
            add("GPU Ethernet", DalnoLix.Entity.EnumProtocolType.EnrafTCP)
            add("Modbus TCP", DalnoLix.Entity.EnumProtocolType.ModbusTCP)
            add("OPC", DalnoLix.Entity.EnumProtocolType.OPC)
        End If

        ' Returns the inherited list object that was just refilled, not a new list.
        Return m_enumList
    End Function

    ''' <summary>
    ''' 获取协议类型描述
    ''' </summary>
    Public Shared Function getProtocolTypeText(ByVal theValue As DalnoLix.Entity.EnumProtocolType) As String
        ' EnrafTCP is shown here as "Enraf TCP", while getProtocolTypeList labels the same value
        ' "GPU Ethernet", so the text depends on which method supplies it.
        Select Case theValue
            Case DalnoLix.Entity.EnumProtocolType.ModbusRTU
                Return "Modbus RTU"
            Case DalnoLix.Entity.EnumProtocolType.EnrafGPU
                Return "Enraf GPU"
            Case DalnoLix.Entity.EnumProtocolType.EnrafTCP
                Return "Enraf TCP"
            Case DalnoLix.Entity.EnumProtocolType.ModbusTCP
                Return "Modbus TCP"
            Case DalnoLix.Entity.EnumProtocolType.OPC
                Return "OPC"
            ' Unlike the other text functions, an unhandled value, including a combined flag
            ' value, gets the visible text "未知类型" instead of an empty string.
            Case Else
                Return "未知类型"
        End Select
    End Function

    ''' <summary>
    ''' Six task types have a text here, but getTankTaskTypeList offers only four of them; 损耗 and 其他
    ''' can be displayed but not picked from that list.
    ''' </summary>
    Public Shared Function getTankTaskTypeText(ByVal pEnumValue As DalnoLix.ShareModule.EMTankTask) As String
        Select Case pEnumValue
            Case DalnoLix.ShareModule.EMTankTask.进货
                Return "进货"
            Case DalnoLix.ShareModule.EMTankTask.出货
                Return "出货"
            Case DalnoLix.ShareModule.EMTankTask.转入
                Return "转入"
            Case DalnoLix.ShareModule.EMTankTask.转出
                Return "转出"
            Case DalnoLix.ShareModule.EMTankTask.损耗
                Return "损耗"
            Case DalnoLix.ShareModule.EMTankTask.其他
                Return "其他"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' All four work states have a text here, including auto, which getTankRunStatusList does not
    ''' offer.
    ''' </summary>
    Public Shared Function getTankRunStateText(ByVal pEnumValue As DalnoLix.ShareModule.EnumTankWorkState) As String
        Select Case pEnumValue
            Case DalnoLix.ShareModule.EnumTankWorkState.input
                Return "进罐"
            Case DalnoLix.ShareModule.EnumTankWorkState.output
                Return "出罐"
            Case DalnoLix.ShareModule.EnumTankWorkState.auto
                Return "自动"
            Case DalnoLix.ShareModule.EnumTankWorkState.still
                Return "静止"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' 即时报表 is listed as "手工命令", the same text getTimeTypeText gives it. 作业开始 and 作业结束 are not
    ''' offered here.
    ''' </summary>
    Public Function getTimeTypeList() As List(Of Lorvinix.ShareModule.ValueObject)
        ' Clears the inherited list before refilling it, so no entries from an earlier builder
        ' call on the same instance remain.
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
    Public Shared Function getGaugeTypeList(ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType) As List(Of Lorvinix.ShareModule.ValueObject)
        ' Builds a new list on each call instead of using the inherited one, which is why this
        ' builder can be Shared.
        Dim lvTempList As New List(Of Lorvinix.ShareModule.ValueObject)

        With lvTempList
            ' Uses bit tests, unlike the equality tests in correspondProtocol8Meter. A protocol
            ' value sharing bits with more than one group therefore collects the entries of each
            ' matching group, in the order Enraf, Modbus, OPC.
            If (pProtocolType And DalnoLix.Entity.EnumProtocolType.EnrafGPU) > 0 OrElse (pProtocolType And DalnoLix.Entity.EnumProtocolType.EnrafTCP) > 0 Then
                .Add(New Lorvinix.ShareModule.ValueObject("Enraf 雷达液位计", DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计))
                .Add(New Lorvinix.ShareModule.ValueObject("Enraf 伺服液位计", DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计))
            End If

            ' Ltd and 表皮温度计 are not offered here, although correspondProtocol8Meter accepts both
            ' with Modbus protocols.
            If (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusTCP) > 0 Then
                .Add(New Lorvinix.ShareModule.ValueObject("Modbus 液位计", DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计))
                .Add(New Lorvinix.ShareModule.ValueObject("Modbus Plus 液位计", DalnoLix.ShareModule.EnumGaugeClass.ModbusPlus液位计))
            End If

            ' OPC contributes a single entry.
            If (pProtocolType And DalnoLix.Entity.EnumProtocolType.OPC) > 0 Then
                .Add(New Lorvinix.ShareModule.ValueObject("OPC 液位计", DalnoLix.ShareModule.EnumGaugeClass.OPC液位计))
            End If
        End With

        Return lvTempList
    End Function

    ''' <summary>
    ''' Unknown values return an empty string.
    ''' </summary>
    Public Shared Function getGaugeClassText(ByVal pType As DalnoLix.ShareModule.EnumGaugeClass) As String
        ' Ltd and 表皮温度计 have texts here even though getGaugeTypeList never lists them; they are
        ' produced only by getGaugeClassList.
        Select Case pType
            Case DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计
                Return "Enraf 雷达液位计"
            Case DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计
                Return "Enraf 伺服液位计"
            Case DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计
                Return "Mosbus液位计"
            Case DalnoLix.ShareModule.EnumGaugeClass.ModbusPlus液位计
                Return "Mosbus Plus液位计"
            Case DalnoLix.ShareModule.EnumGaugeClass.Ltd
                Return "LTD液位计"
            Case DalnoLix.ShareModule.EnumGaugeClass.OPC液位计
                Return "OPC液位计"
            Case DalnoLix.ShareModule.EnumGaugeClass.表皮温度计
                Return "表皮温度计"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' 获取当前设备被定义过的仪表类型
    ''' </summary>
    Public Shared Function getGaugeClassList(ByVal pGaugeDuty As DalnoLix.Entity.EMGaugeDuty, ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType) As List(Of Lorvinix.ShareModule.ValueObject)
        ' Labels in this list come from EnumProvider.getValueDescription, not from
        ' getGaugeClassText, so they can differ from the texts of the other lists.
        Dim lvTemp As New List(Of Lorvinix.ShareModule.ValueObject)

        With lvTemp
            ' Only EnrafGPU, ModbusRTU, ModbusTCP and OPC are tested here; any other protocol
            ' returns an empty list.
            If (pGaugeDuty And DalnoLix.Entity.EMGaugeDuty.Int_液位) > 0 OrElse (pGaugeDuty And DalnoLix.Entity.EMGaugeDuty.Int_水位) > 0 Then
                ' The ElseIf chain checks Enraf first. A protocol with both EnrafGPU and ModbusRTU
                ' bits therefore gets only the two Enraf classes. Modbus adds only Modbus液位计,
                ' never the Plus class.
                If (pProtocolType And DalnoLix.Entity.EnumProtocolType.EnrafGPU) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计), DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计))
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计), DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计))
                ElseIf (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusTCP) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计), DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计))
                ElseIf (pProtocolType And DalnoLix.Entity.EnumProtocolType.OPC) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.OPC液位计), DalnoLix.ShareModule.EnumGaugeClass.OPC液位计))
                End If

                ' Returns whenever the level or water bit is set, even if no protocol branch added
                ' anything. For example, level duty on EnrafTCP gives an empty list, and the 界面
                ' and 密度 bits are never examined.
                Return lvTemp
            End If

            ' With mHaveLTD set, temperature duty on ModbusRTU yields Ltd; any other combination
            ' falls through to the 界面 and 密度 checks. The 表皮温度 branch is used only when mHaveLTD is
            ' not set.
            If MyHub.mBase.mHaveLTD Then
                ' Only the ModbusRTU bit is tested. For example, a duty of Int_温度 alone on
                ' ModbusTCP falls through and, lacking the 界面 and 密度 bits, ends with an empty
                ' list.
                If (pGaugeDuty And DalnoLix.Entity.EMGaugeDuty.Int_温度) > 0 AndAlso (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusRTU) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Ltd), DalnoLix.ShareModule.EnumGaugeClass.Ltd))
                    Return lvTemp
                End If
            Else
                ' Once the 表皮温度 bit is set, this branch returns in every case, with an empty list
                ' if no protocol matches. Modbus is tested before Enraf here, the reverse of the
                ' level branch, so a value with both bits yields Modbus液位计 here but the Enraf pair
                ' there.
                If (pGaugeDuty And DalnoLix.Entity.EMGaugeDuty.Int_表皮温度) > 0 Then
                    If (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusTCP) > 0 Then
                        .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计), DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计))
                    ElseIf (pProtocolType And DalnoLix.Entity.EnumProtocolType.EnrafGPU) > 0 Then
                        .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计), DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计))
                        .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计), DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计))
                    ElseIf (pProtocolType And DalnoLix.Entity.EnumProtocolType.OPC) > 0 Then
                        .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.OPC液位计), DalnoLix.ShareModule.EnumGaugeClass.OPC液位计))
                    End If
                    Return lvTemp
                End If
            End If

            ' 界面 is checked before 密度, so a duty carrying both gets the 界面 result.
            If (pGaugeDuty And DalnoLix.Entity.EMGaugeDuty.Int_界面) > 0 Then
                ' Follows the same Modbus, Enraf, OPC order as the 表皮温度 branch, so the two
                ' branches give the same classes for the same protocol.
                If (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusTCP) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计), DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计))
                ElseIf (pProtocolType And DalnoLix.Entity.EnumProtocolType.EnrafGPU) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计), DalnoLix.ShareModule.EnumGaugeClass.Enraf雷达液位计))
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计), DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计))
                ElseIf (pProtocolType And DalnoLix.Entity.EnumProtocolType.OPC) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.OPC液位计), DalnoLix.ShareModule.EnumGaugeClass.OPC液位计))
                End If

                Return lvTemp
            ElseIf (pGaugeDuty And DalnoLix.Entity.EMGaugeDuty.Int_密度) > 0 Then
                ' Density duty produces 表皮温度计 only for Modbus protocols. Every other protocol
                ' returns an empty list from this branch.
                If (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusRTU) > 0 OrElse (pProtocolType And DalnoLix.Entity.EnumProtocolType.ModbusTCP) > 0 Then
                    .Add(New Lorvinix.ShareModule.ValueObject(DalnoLix.Entity.EnumProvider.getValueDescription(DalnoLix.ShareModule.EnumGaugeClass.表皮温度计), DalnoLix.ShareModule.EnumGaugeClass.表皮温度计))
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
        ' Covers nine timer types, including 作业开始 and 作业结束, so values stored elsewhere still
        ' display even though getTimeTypeList does not offer them.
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
            Case EnumTankTimerType.平均温度检测
                Return "平均温度检测"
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
    Public Function getTankTaskTypeList() As List(Of Lorvinix.ShareModule.ValueObject)
        ' Clears and refills the inherited list with four of the six tasks that
        ' getTankTaskTypeText can name.
        clear()

        add("进货", DalnoLix.ShareModule.EMTankTask.进货)
        add("出货", DalnoLix.ShareModule.EMTankTask.出货)
        add("转入", DalnoLix.ShareModule.EMTankTask.转入)
        add("转出", DalnoLix.ShareModule.EMTankTask.转出)

        Return m_enumList
    End Function

    ''' <summary>
    ''' 获取储罐使用状态，这个是系统设定的
    ''' </summary>
    Public Function getTankSetStatusList() As List(Of Lorvinix.ShareModule.ValueObject)
        ' This list includes auto as a choice, and its entries are added in the same order as in
        ' getTankRunStatusList.
        clear()

        add("进罐", DalnoLix.ShareModule.EnumTankWorkState.input)
        add("出罐", DalnoLix.ShareModule.EnumTankWorkState.output)
        add("自动", DalnoLix.ShareModule.EnumTankWorkState.auto)
        add("静止", DalnoLix.ShareModule.EnumTankWorkState.still)

        Return m_enumList
    End Function

    ''' <summary>
    ''' 获取储罐运行状态，这个是系统判断出来的
    ''' </summary>
    Public Function getTankRunStatusList() As List(Of Lorvinix.ShareModule.ValueObject)
        ' Only three states are offered here; auto is left out, although getTankRunStateText still
        ' has a text for it.
        clear()

        add("进罐", DalnoLix.ShareModule.EnumTankWorkState.input)
        add("出罐", DalnoLix.ShareModule.EnumTankWorkState.output)
        add("静止", DalnoLix.ShareModule.EnumTankWorkState.still)

        Return m_enumList
    End Function

End Class
