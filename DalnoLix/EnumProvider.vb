''' <summary>
''' Supplies display-text and value pairs for list controls, and maps enum values back to display
''' text. Instance methods append fixed pairs to the one m_enumList and return that same list, so
''' calls on one instance build up entries until clear is called. Shared methods build new lists or
''' map a single value with Select Case. Texts are either written into the code or read by
''' reflection from SRDescriptionAttribute. The bind methods set the display and value member names
''' before DataSource.
''' </summary>
Public Class EnumProvider
    ''' <summary>
    ''' The list itself is returned, so a caller holding it sees every later add and clear.
    ''' </summary>
    Protected m_enumList As New List(Of ValueObject)
    Public Shared Function getValueDescription(ByVal pEnumValue As [Enum]) As String
        Dim theEnum As [Enum] = pEnumValue
        ' The field is looked up by the value's name. A value that is not a single named member
        ' has no such field, and GetCustomAttribute then throws ArgumentNullException.
        Dim theField As System.Reflection.FieldInfo = theEnum.GetType().GetField(theEnum.ToString())
        Dim theDescriptionAttr As SRDescriptionAttribute = _
            System.Attribute.GetCustomAttribute(theField, GetType(SRDescriptionAttribute), True)

        If theDescriptionAttr IsNot Nothing Then
            ' An enum member without the attribute falls back to its member name below.
            Return theDescriptionAttr.Description
        End If

        Return pEnumValue.ToString
    End Function

    Public Shared Function getValueDescriptionList(ByVal pEnumType As Type) As List(Of ValueObject)
        If pEnumType.IsEnum = False Then
            ' Only enum types are accepted; any other type throws TypeLoadException.
            Throw New TypeLoadException("getValueDescriptionList只支持枚举类型，当前传递的类型" _
                                            & pEnumType.FullName & "不是枚举类型")
        End If
        Dim theResult As New List(Of ValueObject)
        Dim agText As SRDescriptionAttribute
        Dim theFieldInfo As System.Reflection.FieldInfo
        ' GetFields also returns the enum's value__ instance field, which has no description and
        ' is skipped. Only members carrying SRDescriptionAttribute are listed, in the order
        ' reflection returns them.
        For Each theFieldInfo In pEnumType.GetFields
            agText = _
                Attribute.GetCustomAttribute(theFieldInfo, GetType(SRDescriptionAttribute), True)
            If agText IsNot Nothing Then
                ' For the static member fields, GetValue ignores its argument and returns the
                ' member's value.
                theResult.Add(New ValueObject(agText.Description, theFieldInfo.GetValue(pEnumType)))
            End If
        Next
        Return theResult
    End Function

    Public Sub clear()
        Me.m_enumList.Clear()
    End Sub

    Public Sub add(ByVal text1 As String, ByVal value1 As Object)
        ' Entries are appended without any duplicate check.
        Me.m_enumList.Add(New ValueObject(text1, value1))
    End Sub

    Public Function getTankAlertTypeList() As List(Of ValueObject)
        ' Lists the five user-settable alert kinds; data, communication, timeout and other states
        ' are not offered.
        Me.add("高", EnumAlertType.H)
        Me.add("高高", EnumAlertType.HH)
        Me.add("低", EnumAlertType.L)
        Me.add("低低", EnumAlertType.LL)
        Me.add("变化", EnumAlertType.CHANGE)

        Return Me.m_enumList
    End Function
    ''' <summary>
    ''' 按照权限返回 界面上显示的报警类型
    ''' </summary>
    ''' <param name="pAlertField">不为null时,表示以一个报警字段为准(该字段的报警类型属性),为null时,表示所有报警类型都可以操作</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getTankAlertTypeListByRight(Optional ByVal pAlertField As ATAlertFieldAttribute = Nothing) As List(Of ValueObject)
        ' Each kind needs two things: its bit must be set in the field's alert type, or no field
        ' must be given, and the user must hold that kind's permission. For example, a field
        ' flagged H and L can yield at most the H and L entries.
        If pAlertField Is Nothing OrElse (CInt(pAlertField.mAlertType) And EnumAlertType.H) > 0 Then
            If MyHub.mBase.user.myUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.H") Then
                Me.add("高", EnumAlertType.H)
            End If
        End If

        If pAlertField Is Nothing OrElse (CInt(pAlertField.mAlertType) And EnumAlertType.HH) > 0 Then
            If MyHub.mBase.user.myUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.HH") Then
                Me.add("高高", EnumAlertType.HH)
            End If
        End If

        If pAlertField Is Nothing OrElse (CInt(pAlertField.mAlertType) And EnumAlertType.L) > 0 Then
            If MyHub.mBase.user.myUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.L") Then
                Me.add("低", EnumAlertType.L)
            End If
        End If

        If pAlertField Is Nothing OrElse (CInt(pAlertField.mAlertType) And EnumAlertType.LL) > 0 Then
            If MyHub.mBase.user.myUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.LL") Then
                Me.add("低低", EnumAlertType.LL)
            End If
        End If

        If pAlertField Is Nothing OrElse (CInt(pAlertField.mAlertType) And EnumAlertType.CHANGE) > 0 Then
            If MyHub.mBase.user.myUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.Change") Then
                Me.add("变化", EnumAlertType.CHANGE)
            End If
        End If

        Return Me.m_enumList
    End Function
    ''' <summary>
    ''' 统一标准报警类型名称，现在不一致了，整理一下 2008-5-6
    ''' 比如  高 高高 低低 低 ，写报警单，显示报警标题，显示报警列表，报警音效的播放控制  都要用到它
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function getTankAlertTypeText(ByVal pEnum As EnumAlertType) As String
        ' Unlike the list methods, this covers every alert kind named here, and any other value
        ' maps to an empty string.
        Select Case pEnum
            Case EnumAlertType.DATAERROR
                Return "数据错误"
            Case EnumAlertType.H
                Return "高"
            Case EnumAlertType.HH
                Return "高高"
            Case EnumAlertType.L
                Return "低"
            Case EnumAlertType.LL
                Return "低低"
            Case EnumAlertType.AlarmFault
                Return "通讯错误"
            Case EnumAlertType.ALARM_INVALID
                Return "非法操作"
            Case EnumAlertType.ALARM_NONE
                Return "无报警"
            Case EnumAlertType.TIMEOUT
                Return "延时报警"
            Case EnumAlertType.CHANGE
                Return "变化"
            Case Else
                Return ""
        End Select
    End Function

#Region "罐类型"
    Public Function getTankTypeList() As List(Of ValueObject)
        ' The value carried by each entry is the tank-type enum member, in the same wording
        ' getTankTypeText returns.
        Me.add("浮顶罐", EnumTankType.fuDingTank)
        Me.add("拱顶罐", EnumTankType.gondDingTank)
        Me.add("球罐", EnumTankType.ballTank)
        Me.add("卧罐", EnumTankType.woTank)

        Return Me.m_enumList
    End Function

    Public Shared Function getTankTypeText(ByVal pEnum As EnumTankType) As String
        Select Case pEnum
            Case EnumTankType.ballTank
                Return "球罐"
            Case EnumTankType.fuDingTank
                Return "浮顶罐"
            Case EnumTankType.gondDingTank
                Return "拱顶罐"
            Case EnumTankType.woTank
                Return "卧罐"
            Case Else
                ' Values outside the four tank types map to an unknown-type text rather than
                ' failing.
                Return "未知类型罐"
        End Select
    End Function
#End Region


#Region "串口优先级"
    Public Function getCommPriorityList() As List(Of ValueObject)
        ' The values are process priority classes; Idle and BelowNormal are not offered.
        Me.add("普通级", System.Diagnostics.ProcessPriorityClass.Normal)
        Me.add("优先级", System.Diagnostics.ProcessPriorityClass.AboveNormal)
        Me.add("高优先级", System.Diagnostics.ProcessPriorityClass.High)
        Me.add("实时级", System.Diagnostics.ProcessPriorityClass.RealTime)

        Return Me.m_enumList
    End Function

    Public Sub bindCommPriority(ByVal _cmb As ComboBox)
        ' The names must match properties of the list item type. Because getCommPriorityList
        ' appends, binding twice on one instance shows each priority twice.
        _cmb.DisplayMember = "text"
        _cmb.ValueMember = "theValue"
        _cmb.DataSource = Me.getCommPriorityList()
    End Sub
#End Region

#Region "波特率,数据位，停止位，奇偶校验"

    Public Function getBaudRateList() As List(Of ValueObject)
        ' The text and the integer value are the same number, from 300 to 115200.
        Me.add("300", 300)
        Me.add("600", 600)
        Me.add("1200", 1200)
        Me.add("2400", 2400)
        Me.add("4800", 4800)
        Me.add("9600", 9600)
        Me.add("19200", 19200)
        Me.add("38400", 38400)
        Me.add("56000", 56000)
        Me.add("115200", 115200)

        Return Me.m_enumList
    End Function

    ''' <summary>
    '''    检查位，0 为没有检查位
    '''    1 为奇检查（O=odd），
    '''    2 为偶检查(E=even)，
    '''    3 忽略检查位(M = mark), 
    '''    4 空格检查位(S = space)；
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getParityList() As List(Of ValueObject)
        ' The value of each entry is the Parity member itself; the order shown differs from the
        ' members' numeric order.
        Me.add("无校验", System.IO.Ports.Parity.None)
        Me.add("校验位为1 Mark", System.IO.Ports.Parity.Mark)
        Me.add("偶校验为0 Space", System.IO.Ports.Parity.Space)
        Me.add("偶校验 Even", System.IO.Ports.Parity.Even)
        Me.add("奇校验 Odd", System.IO.Ports.Parity.Odd)

        Return Me.m_enumList
    End Function

    Public Shared Function getParityText(ByVal parityValue As System.IO.Ports.Parity) As String
        Select Case parityValue
            Case IO.Ports.Parity.None
                Return "无校验"
            Case IO.Ports.Parity.Mark
                Return "校验位为1"
            Case IO.Ports.Parity.Space
                Return "偶校验为0"
            Case IO.Ports.Parity.Even
                Return "偶校验"
            Case IO.Ports.Parity.Odd
                Return "奇校验"
            Case Else
                ' Any value outside the five Parity members maps to an unknown-type text.
                Return "未知类型"
        End Select
    End Function

    Public Function getDataBitsList() As List(Of ValueObject)
        ' Only 7 and 8 data bits are offered, as plain integers.
        Me.add("7位数据位", 7)
        Me.add("8位数据位", 8)

        Return Me.m_enumList
    End Function

    Public Function getStopBitsList() As List(Of ValueObject)
        ' StopBits.None is not offered, since SerialPort rejects it, although getStopBitsText
        ' still names it.
        Me.add("1位", IO.Ports.StopBits.One)
        Me.add("1.5位", IO.Ports.StopBits.OnePointFive)
        Me.add("2位", IO.Ports.StopBits.Two)

        Return Me.m_enumList
    End Function

    Public Shared Function getStopBitsText(ByVal theValue As System.IO.Ports.StopBits) As String
        Select Case theValue
            Case IO.Ports.StopBits.None
                Return "无停止位"
            Case IO.Ports.StopBits.One
                Return "1位"
            Case IO.Ports.StopBits.OnePointFive
                Return "1.5位"
            Case IO.Ports.StopBits.Two
                Return "2位"
            Case Else
                Return "未知类型"
        End Select
    End Function

    Public Function getHandShakeTypeList() As List(Of ValueObject)
        ' Each entry carries the Handshake member; its text matches getHandShakeTypeText.
        Me.add("无", IO.Ports.Handshake.None)
        Me.add("Xon/Xoff", IO.Ports.Handshake.XOnXOff)
        Me.add("RTS", IO.Ports.Handshake.RequestToSend)
        Me.add("RTS And Xon/Xoff", IO.Ports.Handshake.RequestToSendXOnXOff)

        Return Me.m_enumList
    End Function

    Public Shared Function getHandShakeTypeText(ByVal theValue As System.IO.Ports.Handshake) As String
        Select Case theValue
            Case IO.Ports.Handshake.None
                Return "无"
            Case IO.Ports.Handshake.XOnXOff
                Return "Xon/Xoff"
            Case IO.Ports.Handshake.RequestToSend
                Return "RTS"
            Case IO.Ports.Handshake.RequestToSendXOnXOff
                Return "RTS And Xon/Xoff"
            Case Else
                Return "未知类型"
        End Select
    End Function

    Public Function getActiveComList() As List(Of ValueObject)
        ' Returns the ports present at call time. Text and value are both the port name, and with
        ' no ports nothing is added.
        Dim serialPortName() As String = IO.Ports.SerialPort.GetPortNames()
        Dim portName As String

        For Each portName In serialPortName
            Me.add(portName, portName)
        Next

        Return m_enumList
    End Function

#End Region

#Region "状态"

    Public Function getState() As List(Of ValueObject)
        ' Offers all four statuses, with getStateText wording.
        Me.add("正常", StatusEnum.g_eNatural)
        Me.add("暂停使用", StatusEnum.g_eInvalid)
        Me.add("完成", StatusEnum.g_eComplete)
        Me.add("作废", StatusEnum.g_eCancellation)

        Return Me.m_enumList
    End Function
    ''' <summary>
    ''' 目前用于修改销售商品,基本资料的状态修改!  
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getBaseState() As List(Of ValueObject)
        ' Offers only the normal and stopped statuses, worded as getBaseDataStateText words them.
        Me.add("正常使用", StatusEnum.g_eNatural)
        Me.add("停止使用", StatusEnum.g_eInvalid)

        Return Me.m_enumList
    End Function

    Public Shared Function getStateText(ByVal e1 As StatusEnum) As String
        Select Case e1
            ' The same status values get different wording in the alert, base-data and instrument
            ' variants below.
            Case StatusEnum.g_eInvalid
                Return "暂停使用"
            Case StatusEnum.g_eNatural
                Return "正常"
            Case StatusEnum.g_eComplete
                Return "完成"
            Case StatusEnum.g_eCancellation
                Return "作废"
            Case Else
                Return "未知"
        End Select
    End Function

    Public Shared Function getAlertStateText(ByVal e1 As StatusEnum) As String
        Select Case e1
            Case StatusEnum.g_eInvalid
                Return "暂停"
            Case StatusEnum.g_eNatural
                Return "未处理"
            Case StatusEnum.g_eComplete
                Return "已处理"
            Case StatusEnum.g_eCancellation
                Return "作废"
            Case Else
                Return "未知"
        End Select
    End Function

    Public Shared Function getBaseDataStateText(ByVal e1 As StatusEnum) As String
        Select Case e1
            Case StatusEnum.g_eInvalid
                Return "停止使用"
            Case StatusEnum.g_eNatural
                Return "正常使用"
            Case Else
                Return "未知"
        End Select
    End Function

    Public Shared Function getInstrumentsStateText(ByVal e1 As StatusEnum) As String
        Select Case e1
            Case StatusEnum.g_eInvalid
                Return "断开"
            Case StatusEnum.g_eNatural
                Return "连接"
            Case StatusEnum.g_eComplete
                Return "结束"
            Case StatusEnum.g_eCancellation
                Return "作废"
            Case Else
        End Select
    End Function

#End Region

#Region "交通工具类型"
    Public Function getConveyanceType() As List(Of ValueObject)
        ' Entries carry ConveyanceType members.
        Me.add("车", ConveyanceType.car)
        Me.add("船", ConveyanceType.ship)

        Return Me.m_enumList
    End Function
#End Region

    Public Function getExtendModual() As List(Of ValueObject)
        ' The full module list, including the send monitor and the tank monitor facade.
        Me.add("进销存管理", ExtendModuleEnum.manager)
        Me.add("发货监控", ExtendModuleEnum.sendMonitor)
        Me.add("罐监控接口组件", ExtendModuleEnum.tankMonitorFacade)
        Me.add("LNG罐监控模块", ExtendModuleEnum.tankMonitorLNG)
        Me.add("通用罐监控模块", ExtendModuleEnum.tankMonitor)

        Return Me.m_enumList
    End Function
    ''' <summary>
    ''' 仪表服务器有一个控制,是否禁止仪表服务器删除二站的罐 2010-05-07
    ''' </summary>
    ''' <param name="pLocalIsServer"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getExtendModual(ByVal pLocalIsServer As Boolean) As List(Of ValueObject)
        If pLocalIsServer = True Then
            ' On the server the full list is used. Elsewhere the send monitor and tank monitor
            ' facade modules are left out.
            Return getExtendModual()
        End If

        Me.add("进销存管理", ExtendModuleEnum.manager)
        Me.add("LNG罐监控模块", ExtendModuleEnum.tankMonitorLNG)
        Me.add("通用罐监控模块", ExtendModuleEnum.tankMonitor)


        Return Me.m_enumList
    End Function

    ''' <summary>
    ''' 系统中用到物品分类的地方很多，按道理应该从产品和定义中获取产品分类集合，考虑到沥青系统要上马，时间上比较紧张，目前将产品分类拦位于此
    ''' 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getProductClass(Optional ByVal pAddAll As Boolean = False) As List(Of ValueObject)
        If pAddAll = True Then
            ' The all-classes entry, when asked for, comes first so it heads a filter list.
            Me.add("所有", EnumProductClass.nullOrAll)
        End If
        Me.add("成品油", EnumProductClass.oilCheng)
        Me.add("润滑油", EnumProductClass.oilRun)
        Me.add("原油", EnumProductClass.oilYuan)
        Me.add("沥青", EnumProductClass.pitch)
        Me.add("化工品", EnumProductClass.huanGongPing)
        ' LNG is not offered here, although getProductClassString has a text for it.
        Me.add("LPG", EnumProductClass.LPG)


        Return Me.m_enumList
    End Function

    Public Shared Function getProductClassList() As List(Of EnumProductClass)
        ' A new list on each call, holding the same six classes as getProductClass but in a
        ' different order, without the all entry.
        Dim theResult As New List(Of EnumProductClass)
        theResult.Add(EnumProductClass.oilCheng)
        theResult.Add(EnumProductClass.oilRun)
        theResult.Add(EnumProductClass.oilYuan)
        theResult.Add(EnumProductClass.huanGongPing)
        theResult.Add(EnumProductClass.LPG)
        theResult.Add(EnumProductClass.pitch)

        Return theResult
    End Function

    ''' <summary>
    ''' 按道理产品分类应该从
    ''' </summary>
    ''' <param name="type1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getProductClassString(ByVal type1 As EnumProductClass) As String
        Select Case type1
            Case EnumProductClass.oilCheng
                Return "成品油"
            Case EnumProductClass.oilRun
                Return "润滑油"
            Case EnumProductClass.oilYuan
                Return "原油"
            Case EnumProductClass.huanGongPing
                Return "化工品"
            Case EnumProductClass.LPG
                ' LPG and LNG get their full names here, while the list methods show LPG by its
                ' abbreviation.
                Return "液化石油气"
            Case EnumProductClass.LNG
                Return "液化天然气"
            Case EnumProductClass.pitch
                Return "沥青"
            Case Else
                Return "其他"
        End Select
    End Function

#Region "罐职责"
    Public Shared Function getGaugeDutyList() As List(Of ValueObject(Of EMGaugeDuty))
        Dim theResult As New List(Of ValueObject(Of EMGaugeDuty))
        ' Texts come from each member's SRDescriptionAttribute, or from the member name if it has
        ' none.
        theResult.Add(New ValueObject(Of EMGaugeDuty)(getValueDescription(EMGaugeDuty.main), EMGaugeDuty.main))
        theResult.Add(New ValueObject(Of EMGaugeDuty)(getValueDescription(EMGaugeDuty.second), EMGaugeDuty.second))

        Return theResult
    End Function

    Public Shared Function getGaugeDutyName(ByVal pGaugeDuty As EMGaugeDuty) As String
        ' Same lookup as the list above, so names and list texts always agree.
        Return getValueDescription(pGaugeDuty)
    End Function

    Public Shared Sub bindGaugeDuty(ByVal pList As ListControl)
        ' A missing control is ignored rather than raising an error.
        If pList Is Nothing Then
            Exit Sub
        End If
        ' These member names differ from bindCommPriority's because the items are the generic
        ' ValueObject.
        pList.DisplayMember = "mText"
        pList.ValueMember = "mValue"
        pList.DataSource = getGaugeDutyList()

    End Sub
#End Region

End Class
