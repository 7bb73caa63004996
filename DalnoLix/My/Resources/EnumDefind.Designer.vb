Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class EnumDefind

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.EnumDefind", GetType(EnumDefind).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  查找类似 报警 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMGaugeDuty_alarm() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_alarm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 局域网 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMGaugeDuty_ltd() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_ltd", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 主表 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMGaugeDuty_main() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_main", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 副表 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMGaugeDuty_second() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_second", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 第三方 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMGaugeDuty_third() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_third", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 添加 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_add() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_add", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 备份 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_backup() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_backup", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 通讯设置 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_comm() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_comm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 确认 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_confirm() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_confirm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 删除 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_delete() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_delete", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 设备故障 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_fault() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_fault", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 修改 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_modify() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_modify", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 安全 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_security() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_security", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 任务执行 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_task() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_task", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 定时器 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_timer() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_timer", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 未定义 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_unknown() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_unknown", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 更新 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_update() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_update", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 查看 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMLogType_view() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_view", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 以太网端口 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMMediaType_ethernetPort() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_ethernetPort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 OPC量油标 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMMediaType_opc() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_opc", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 串口 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMMediaType_serialPort() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_serialPort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 USB端口 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEMMediaType_usbPort() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_usbPort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 无效数据报警 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_ALARM_INVALID() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_ALARM_INVALID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 解除报警 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_ALARM_NONE() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_ALARM_NONE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 故障报警 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_AlarmFault() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_AlarmFault", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 异常报警 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_CHANGE() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_CHANGE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 数据错误报警 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_DATAERROR() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_DATAERROR", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 高液位报警（H） 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_H() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_H", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 高高液位报警（HH） 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_HH() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_HH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 低液位报警（L） 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_L() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_L", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 低低液位报警（LL） 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_LL() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_LL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 超时未更新数据 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumAlertType_TIMEOUT() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_TIMEOUT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 雷达仪表 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumGaugeClass_enrafLeidaGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_enrafLeidaGauge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 伺服仪表 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumGaugeClass_enrafServoGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_enrafServoGauge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 局域网 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumGaugeClass_LTDGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_LTDGauge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 Modbus仪表 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumGaugeClass_modbusGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_modbusGauge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 OPC量油标 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumGaugeClass_opcGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_opcGauge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 PlusModbus 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumGaugeClass_plusModbusGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_plusModbusGauge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 自动模式 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumTankRunState_auto() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_auto", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 进油状态 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumTankRunState_input() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_input", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 收油状态 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumTankRunState_output() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_output", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找类似 静置状态 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsEnumTankRunState_still() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_still", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
