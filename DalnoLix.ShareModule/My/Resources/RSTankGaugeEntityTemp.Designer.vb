Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class RSTankGaugeEntityTemp
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Protected Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.ShareModule.RSTankGaugeEntityTemp", GetType(RSTankGaugeEntityTemp).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  查找类似 对沥青非40C的换算，使用VCF计算方式的类型,\r\n1,黄色部分
        '''</summary>
        Public Shared ReadOnly Property rAsphaltVCFCalculationType() As String
            Get
                Return ResourceManager.GetString("rAsphaltVCFCalculationType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 HimsCalc 大气密度,\r\n0.0012
        '''</summary>
        Public Shared ReadOnly Property rAtmosphericDensityByHimsCalc() As String
            Get
                Return ResourceManager.GetString("rAtmosphericDensityByHimsCalc", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 不存在属性为{0}的设置: {1}。
        '''</summary>
        Public Shared ReadOnly Property rAttributeDoNotExistFmt() As String
            Get
                Return ResourceManager.GetString("rAttributeDoNotExistFmt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自动分析lpModel,\r\n0,否
        '''</summary>
        Public Shared ReadOnly Property rAutoAnalyzeLP() As String
            Get
                Return ResourceManager.GetString("rAutoAnalyzeLP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自动创建任务,\r\n1,是
        ''''流量不稳定的过渡态里面是否自动创建任务
        '''</summary>
        Public Shared ReadOnly Property rAutoCreateTask() As String
            Get
                Return ResourceManager.GetString("rAutoCreateTask", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自动切换的LP纠偏方式,\r\n1,纠偏
        '''</summary>
        Public Shared ReadOnly Property rAutoLPCorrectionMode() As String
            Get
                Return ResourceManager.GetString("rAutoLPCorrectionMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 进罐静置,\r\n自动切换相应流向的LP表到静置态.纠偏模式时，不需要设置判断静态的时间\r\n0，否\r\n1，是
        '''</summary>
        Public Shared ReadOnly Property rAutoSwitchToStillForInput() As String
            Get
                Return ResourceManager.GetString("rAutoSwitchToStillForInput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 出罐静置,\r\n自动切换相应流向的LP表到静置态.纠偏模式时，不需要设置判断静态的时间\r\n0，否\r\n1，是
        '''</summary>
        Public Shared ReadOnly Property rAutoSwitchToStillForOutput() As String
            Get
                Return ResourceManager.GetString("rAutoSwitchToStillForOutput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 进罐静置等待时间,\r\n自动切换的前提下，如果是0，则立刻切换lp表到静态，不为0,则分钟后生成新的lp表,如果自动分析静态时间找到的时间比设置的时间还长，按最大的时间处理
        '''</summary>
        Public Shared ReadOnly Property rAutoSwitchToStillWaitTimeForInput() As String
            Get
                Return ResourceManager.GetString("rAutoSwitchToStillWaitTimeForInput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 出罐静置等待时间,\r\n自动切换的前提下，如果是0，则立刻切换lp表到静态，不为0,则分钟后生成新的lp表,如果自动分析静态时间找到的时间比设置的时间还长，按最大的时间处理
        '''</summary>
        Public Shared ReadOnly Property rAutoSwitchToStillWaitTimeForOutput() As String
            Get
                Return ResourceManager.GetString("rAutoSwitchToStillWaitTimeForOutput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自动更新LP,\r\n0,否
        '''</summary>
        Public Shared ReadOnly Property rAutoUpdateLP() As String
            Get
                Return ResourceManager.GetString("rAutoUpdateLP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 人工校正密度
        '''</summary>
        Public Shared ReadOnly Property rBottomPressCal_cDensityRevise() As String
            Get
                Return ResourceManager.GetString("rBottomPressCal;cDensityRevise", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 高密度
        '''</summary>
        Public Shared ReadOnly Property rBottomPressCalcDensity() As String
            Get
                Return ResourceManager.GetString("rBottomPressCalcDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 高密度安装高度
        '''</summary>
        Public Shared ReadOnly Property rBottomPressInstallHeight() As String
            Get
                Return ResourceManager.GetString("rBottomPressInstallHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 底部压力修正
        '''</summary>
        Public Shared ReadOnly Property rBottomPressureCorrection() As String
            Get
                Return ResourceManager.GetString("rBottomPressureCorrection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 命令
        '''</summary>
        Public Shared ReadOnly Property rCmd() As String
            Get
                Return ResourceManager.GetString("rCmd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 通讯地址
        '''</summary>
        Public Shared ReadOnly Property rCommAddress() As String
            Get
                Return ResourceManager.GetString("rCommAddress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 通讯地址类型
        '''</summary>
        Public Shared ReadOnly Property rCommAddressType() As String
            Get
                Return ResourceManager.GetString("rCommAddressType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 是否计算混合密度
        '''</summary>
        Public Shared ReadOnly Property rConfigTank_mEnableMixDensity() As String
            Get
                Return ResourceManager.GetString("rConfigTank_mEnableMixDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 是否是伺服液位密度仪
        '''</summary>
        Public Shared ReadOnly Property rConfigTank_mUseServoDensityLevel() As String
            Get
                Return ResourceManager.GetString("rConfigTank_mUseServoDensityLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 连续读值命令
        '''</summary>
        Public Shared ReadOnly Property rContinuousCmd() As String
            Get
                Return ResourceManager.GetString("rContinuousCmd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义字段1
        '''</summary>
        Public Shared ReadOnly Property rCustomField1() As String
            Get
                Return ResourceManager.GetString("rCustomField1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义字段2
        '''</summary>
        Public Shared ReadOnly Property rCustomField2() As String
            Get
                Return ResourceManager.GetString("rCustomField2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义字段3
        '''</summary>
        Public Shared ReadOnly Property rCustomField3() As String
            Get
                Return ResourceManager.GetString("rCustomField3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度偏差报警颜色
        '''</summary>
        Public Shared ReadOnly Property rDAColor() As String
            Get
                Return ResourceManager.GetString("rDAColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度偏差报警值
        '''</summary>
        Public Shared ReadOnly Property rDeviationAlarm() As String
            Get
                Return ResourceManager.GetString("rDeviationAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 小数点位数
        '''</summary>
        Public Shared ReadOnly Property rDisplayFloat() As String
            Get
                Return ResourceManager.GetString("rDisplayFloat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 动态lp表运用
        '''</summary>
        Public Shared ReadOnly Property rDynamicLPModel() As String
            Get
                Return ResourceManager.GetString("rDynamicLPModel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空罐锁定的深度\r\n用户设置,如果针对产品进行参考值，如果液位小于“空罐自动锁定最低刻度”或者容量小于“空罐最低可盘容量”，采用空罐数据
        '''</summary>
        Public Shared ReadOnly Property rEmptyTankAutoLockBelowTheLevel() As String
            Get
                Return ResourceManager.GetString("rEmptyTankAutoLockBelowTheLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空罐自动锁定最低刻度,\r\n单位空罐自动锁定最低刻度
        '''</summary>
        Public Shared ReadOnly Property rEmptyTankAutoLockMinLevel() As String
            Get
                Return ResourceManager.GetString("rEmptyTankAutoLockMinLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空罐自动锁定最低刻度,\r\n如果为空，则继承上位罐的值，如果上层罐的值为空，则继承全部罐的值
        '''</summary>
        Public Shared ReadOnly Property rEmptyTankLock() As String
            Get
                Return ResourceManager.GetString("rEmptyTankLock", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 启用低值报警,\r\n启用低值报警
        '''</summary>
        Public Shared ReadOnly Property rEnableDAlarm() As String
            Get
                Return ResourceManager.GetString("rEnableDAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 允许高报警
        '''</summary>
        Public Shared ReadOnly Property rEnableHAlarm() As String
            Get
                Return ResourceManager.GetString("rEnableHAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度高报警使能
        '''</summary>
        Public Shared ReadOnly Property rEnableHDAlarm() As String
            Get
                Return ResourceManager.GetString("rEnableHDAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 允许高高报警
        '''</summary>
        Public Shared ReadOnly Property rEnableHHAlarm() As String
            Get
                Return ResourceManager.GetString("rEnableHHAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 是否在主程序计算hims液位、密度、容积,\r\n0，否\r\n1，是
        '''</summary>
        Public Shared ReadOnly Property rEnableHimsCorrectionOnHost() As String
            Get
                Return ResourceManager.GetString("rEnableHimsCorrectionOnHost", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 允许低报警
        '''</summary>
        Public Shared ReadOnly Property rEnableLAlarm() As String
            Get
                Return ResourceManager.GetString("rEnableLAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度低低报警使能
        '''</summary>
        Public Shared ReadOnly Property rEnableLLAlarm() As String
            Get
                Return ResourceManager.GetString("rEnableLLAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 是否启用静态监测,\r\n1,启用
        '''</summary>
        Public Shared ReadOnly Property rEnableStaticMonitor() As String
            Get
                Return ResourceManager.GetString("rEnableStaticMonitor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 用于确认静止状态的流量比率:,\r\n单位%， 用于确认静止状态的流量比率:， 如果设为0，此项参数无效
        '''</summary>
        Public Shared ReadOnly Property rFlowFluctuationFilteringStaticRate() As String
            Get
                Return ResourceManager.GetString("rFlowFluctuationFilteringStaticRate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量历史比率:,\r\n条件:流量走向不一致时大于历史流量比率首次小于实时流量比率时开始追踪并开始调用
        '''</summary>
        Public Shared ReadOnly Property rFlowHistoricalRatio() As String
            Get
                Return ResourceManager.GetString("rFlowHistoricalRatio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量实时比率:,\r\n条件:流量走向不一致时大于历史流量比率首次小于实时流量比率时开始追踪并开始调用
        '''</summary>
        Public Shared ReadOnly Property rFlowRealRatio() As String
            Get
                Return ResourceManager.GetString("rFlowRealRatio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量采样间隔:,\r\n单位:分
        '''</summary>
        Public Shared ReadOnly Property rFlowSamplingInterval() As String
            Get
                Return ResourceManager.GetString("rFlowSamplingInterval", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量稳定时间:,\r\n单位:分
        '''</summary>
        Public Shared ReadOnly Property rFlowStabilizationTime() As String
            Get
                Return ResourceManager.GetString("rFlowStabilizationTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 跟随命令
        '''</summary>
        Public Shared ReadOnly Property rFollowedCmd() As String
            Get
                Return ResourceManager.GetString("rFollowedCmd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 强制用户确认,\r\n0,否\r\n1，是
        '''</summary>
        Public Shared ReadOnly Property rForceUserConfirmInput() As String
            Get
                Return ResourceManager.GetString("rForceUserConfirmInput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 强制用户确认,\r\n0,否\r\n1，是
        '''</summary>
        Public Shared ReadOnly Property rForceUserConfirmOutput() As String
            Get
                Return ResourceManager.GetString("rForceUserConfirmOutput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 满传伺服测量
        '''</summary>
        Public Shared ReadOnly Property rFullPatternServoMeasure() As String
            Get
                Return ResourceManager.GetString("rFullPatternServoMeasure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 全传动测水
        '''</summary>
        Public Shared ReadOnly Property rFullPatternWaterMeasure() As String
            Get
                Return ResourceManager.GetString("rFullPatternWaterMeasure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 全传动测水
        '''</summary>
        Public Shared ReadOnly Property rGasPhasePressureCorrection() As String
            Get
                Return ResourceManager.GetString("rGasPhasePressureCorrection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 按小时统计的历史扩展查询命令集
        '''</summary>
        Public Shared ReadOnly Property rGPUHourLookupCmdList() As String
            Get
                Return ResourceManager.GetString("rGPUHourLookupCmdList", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 历史扩展查询命令集
        '''</summary>
        Public Shared ReadOnly Property rGPULookupCmdList() As String
            Get
                Return ResourceManager.GetString("rGPULookupCmdList", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 HimsCalc 重力加速度,\r\n9.8
        '''</summary>
        Public Shared ReadOnly Property rGravityAccelerationByHimsCalc() As String
            Get
                Return ResourceManager.GetString("rGravityAccelerationByHimsCalc", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 总重量
        '''</summary>
        Public Shared ReadOnly Property rGrossMass() As String
            Get
                Return ResourceManager.GetString("rGrossMass", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位高报警颜色
        '''</summary>
        Public Shared ReadOnly Property rHAColor() As String
            Get
                Return ResourceManager.GetString("rHAColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位高报警值
        '''</summary>
        Public Shared ReadOnly Property rHAlarm() As String
            Get
                Return ResourceManager.GetString("rHAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度高高报警
        '''</summary>
        Public Shared ReadOnly Property rHDAColor() As String
            Get
                Return ResourceManager.GetString("rHDAColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 温度偏差报警值
        '''</summary>
        Public Shared ReadOnly Property rHDeviationAlarm() As String
            Get
                Return ResourceManager.GetString("rHDeviationAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 温度高高报警颜色
        '''</summary>
        Public Shared ReadOnly Property rHHAColor() As String
            Get
                Return ResourceManager.GetString("rHHAColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度高高报警
        '''</summary>
        Public Shared ReadOnly Property rHHAlarm() As String
            Get
                Return ResourceManager.GetString("rHHAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 是否需要隐藏该罐
        '''</summary>
        Public Shared ReadOnly Property rHiddenGauge() As String
            Get
                Return ResourceManager.GetString("rHiddenGauge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 hims是否使用DCF计算,\r\n1,使用DCF计算
        '''</summary>
        Public Shared ReadOnly Property rIFUseDCFCalculation() As String
            Get
                Return ResourceManager.GetString("rIFUseDCFCalculation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 杂质(质量)
        '''</summary>
        Public Shared ReadOnly Property rImpurityMass() As String
            Get
                Return ResourceManager.GetString("rImpurityMass", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 杂质(容量)
        '''</summary>
        Public Shared ReadOnly Property rImpurityVolume() As String
            Get
                Return ResourceManager.GetString("rImpurityVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 单独的大气密度,\r\n单位千克每升
        '''</summary>
        Public Shared ReadOnly Property rIndependentAtmosphericDensity() As String
            Get
                Return ResourceManager.GetString("rIndependentAtmosphericDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 独立的重力加速度
        '''</summary>
        Public Shared ReadOnly Property rIndependentGravityAcceleration() As String
            Get
                Return ResourceManager.GetString("rIndependentGravityAcceleration", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 杂质的重量仅限于称重段计算,\r\n0,包含\r\n1,不含
        '''</summary>
        Public Shared ReadOnly Property rInpurityMoistureOnlyCalculInWeightStage() As String
            Get
                Return ResourceManager.GetString("rInpurityMoistureOnlyCalculInWeightStage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 输入切泵流速属性: v0
        '''</summary>
        Public Shared ReadOnly Property rInputNoVelocityMonitor() As String
            Get
                Return ResourceManager.GetString("rInputNoVelocityMonitor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 输入参考罐
        '''</summary>
        Public Shared ReadOnly Property rInputTank() As String
            Get
                Return ResourceManager.GetString("rInputTank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 输入参考罐速度监视器: VM
        '''</summary>
        Public Shared ReadOnly Property rInputVelocityMonitor() As String
            Get
                Return ResourceManager.GetString("rInputVelocityMonitor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 计算液位时使用的LP表名
        '''</summary>
        Public Shared ReadOnly Property rJOActiveLPModule_mLevel() As String
            Get
                Return ResourceManager.GetString("rJOActiveLPModule_mLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 动态液位时使用的LP表名
        '''</summary>
        Public Shared ReadOnly Property rJOActiveLPModule_mLP() As String
            Get
                Return ResourceManager.GetString("rJOActiveLPModule_mLP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位低报警颜色
        '''</summary>
        Public Shared ReadOnly Property rLAColor() As String
            Get
                Return ResourceManager.GetString("rLAColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位低报警值
        '''</summary>
        Public Shared ReadOnly Property rLAlarm() As String
            Get
                Return ResourceManager.GetString("rLAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为1时的起始液位,\r\n液位
        '''</summary>
        Public Shared ReadOnly Property rLevelBegin() As String
            Get
                Return ResourceManager.GetString("rLevelBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为0时的结束液位,\r\n液位
        '''</summary>
        Public Shared ReadOnly Property rLevelEnd() As String
            Get
                Return ResourceManager.GetString("rLevelEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度低低报警颜色
        '''</summary>
        Public Shared ReadOnly Property rLLAColor() As String
            Get
                Return ResourceManager.GetString("rLLAColor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度低低报警值
        '''</summary>
        Public Shared ReadOnly Property rLLAlarm() As String
            Get
                Return ResourceManager.GetString("rLLAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 损耗
        '''</summary>
        Public Shared ReadOnly Property rLoss() As String
            Get
                Return ResourceManager.GetString("rLoss", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 动态纠偏方式:10点纠偏法（弧度）:均列纠偏法(毫米),\r\n动态纠偏基数,如果选择均值纠偏的话，则判断基数选择为1
        '''</summary>
        Public Shared ReadOnly Property rLPDynamicCorrectionMean() As String
            Get
                Return ResourceManager.GetString("rLPDynamicCorrectionMean", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 动态纠偏方式:10点纠偏法（弧度）:均列纠偏法(毫米),\r\n不代表常规液位、温度、密度，而是采用这个表所在的罐的常规液位、密度、温度,自动一点纠偏时，需要哪个罐的数据
        '''</summary>
        Public Shared ReadOnly Property rLPDynamicCorrectionRefValue() As String
            Get
                Return ResourceManager.GetString("rLPDynamicCorrectionRefValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 系统工作状态
        '''</summary>
        Public Shared ReadOnly Property rMaintenanceState() As String
            Get
                Return ResourceManager.GetString("rMaintenanceState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为1时的起始重量,\r\n称重
        '''</summary>
        Public Shared ReadOnly Property rMassInAirBegin() As String
            Get
                Return ResourceManager.GetString("rMassInAirBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为0时的结束重量,\r\n称重
        '''</summary>
        Public Shared ReadOnly Property rMassInAirEnd() As String
            Get
                Return ResourceManager.GetString("rMassInAirEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测量密度自动转化为标准密度,\r\n0，不转化\r\n1，15℃液体密度\r\n2，20℃液体密度
        '''</summary>
        Public Shared ReadOnly Property rMeasuredDensityAutoConvertStandardDensity() As String
            Get
                Return ResourceManager.GetString("rMeasuredDensityAutoConvertStandardDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 计算最低点密度的液位采样,\r\n液位值
        '''</summary>
        Public Shared ReadOnly Property rMixedDensityBottomLevelSampling() As String
            Get
                Return ResourceManager.GetString("rMixedDensityBottomLevelSampling", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度互换配置
        '''</summary>
        Public Shared ReadOnly Property rMixedDensityConfig() As String
            Get
                Return ResourceManager.GetString("rMixedDensityConfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 混合密度修正方式,\r\n0，固定修正比例\r\n1，根据液位计算该修正比例
        '''</summary>
        Public Shared ReadOnly Property rMixedDensityCorrectionType() As String
            Get
                Return ResourceManager.GetString("rMixedDensityCorrectionType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 混合密度动态修正比例,\r\n0.2-0.8，按液位动态计算
        '''</summary>
        Public Shared ReadOnly Property rMixedDensityDynamicCorrectionRatio() As String
            Get
                Return ResourceManager.GetString("rMixedDensityDynamicCorrectionRatio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 混合密度固定修正比例,\r\n0-1，按百分比
        '''</summary>
        Public Shared ReadOnly Property rMixedDensityFixedCorrectionRatio() As String
            Get
                Return ResourceManager.GetString("rMixedDensityFixedCorrectionRatio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 计算混合密度的液位采样,\r\n液位传感器
        '''</summary>
        Public Shared ReadOnly Property rMixedDensityLevelSampling() As String
            Get
                Return ResourceManager.GetString("rMixedDensityLevelSampling", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 计算最高点密度的液位采样,\r\n液位值
        '''</summary>
        Public Shared ReadOnly Property rMixedDensityTopLevelSampling() As String
            Get
                Return ResourceManager.GetString("rMixedDensityTopLevelSampling", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度数量
        '''</summary>
        Public Shared ReadOnly Property rMultipointTemNumber() As String
            Get
                Return ResourceManager.GetString("rMultipointTemNumber", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 没有伺服测量的密度
        '''</summary>
        Public Shared ReadOnly Property rNoMultipointServoDensityValue() As String
            Get
                Return ResourceManager.GetString("rNoMultipointServoDensityValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 采样范围没有伺服、测量值
        '''</summary>
        Public Shared ReadOnly Property rNoServoDensityValueInSamplingRange() As String
            Get
                Return ResourceManager.GetString("rNoServoDensityValueInSamplingRange", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位以下不计算密度
        '''</summary>
        Public Shared ReadOnly Property rNotCalcDensityUnderLevel() As String
            Get
                Return ResourceManager.GetString("rNotCalcDensityUnderLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 不修正的液位,\r\n液位
        '''</summary>
        Public Shared ReadOnly Property rNotCorrectedLevel() As String
            Get
                Return ResourceManager.GetString("rNotCorrectedLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 指定液位（不在此液位计算,采用上一个液位的值）以下不纠偏: 液位
        '''</summary>
        Public Shared ReadOnly Property rNotCorrectedWhenBelowSpecifiedLevel() As String
            Get
                Return ResourceManager.GetString("rNotCorrectedWhenBelowSpecifiedLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 本地没有此设置项
        '''</summary>
        Public Shared ReadOnly Property rNotExistConfigField() As String
            Get
                Return ResourceManager.GetString("rNotExistConfigField", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 未找到或者未处理过
        '''</summary>
        Public Shared ReadOnly Property rNotFoundOrNotProcessed() As String
            Get
                Return ResourceManager.GetString("rNotFoundOrNotProcessed", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测密度来源:,\r\n0,每个罐\r\n1,产品
        '''</summary>
        Public Shared ReadOnly Property rObsDensitySource() As String
            Get
                Return ResourceManager.GetString("rObsDensitySource", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测温度时用
        '''</summary>
        Public Shared ReadOnly Property rObsTemperature() As String
            Get
                Return ResourceManager.GetString("rObsTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 其它业务
        '''</summary>
        Public Shared ReadOnly Property rOtherBiz() As String
            Get
                Return ResourceManager.GetString("rOtherBiz", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 输出切泵流速属性: v1
        '''</summary>
        Public Shared ReadOnly Property rOutputNoVelocityMonitor() As String
            Get
                Return ResourceManager.GetString("rOutputNoVelocityMonitor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 输出参考罐
        '''</summary>
        Public Shared ReadOnly Property rOutputTank() As String
            Get
                Return ResourceManager.GetString("rOutputTank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 输出参考罐速度监视器: VM
        '''</summary>
        Public Shared ReadOnly Property rOutputVelocityMonitor() As String
            Get
                Return ResourceManager.GetString("rOutputVelocityMonitor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P1压力偏移
        '''</summary>
        Public Shared ReadOnly Property rP1Offset() As String
            Get
                Return ResourceManager.GetString("rP1Offset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P2代表大气压等
        '''</summary>
        Public Shared ReadOnly Property rP2AsAtmosphericPressure() As String
            Get
                Return ResourceManager.GetString("rP2AsAtmosphericPressure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P2压力偏移
        '''</summary>
        Public Shared ReadOnly Property rP2Offset() As String
            Get
                Return ResourceManager.GetString("rP2Offset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P3压力偏移
        '''</summary>
        Public Shared ReadOnly Property rP3Offset() As String
            Get
                Return ResourceManager.GetString("rP3Offset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 PeriodInterval
        '''</summary>
        Public Shared ReadOnly Property rPeriodInterval() As String
            Get
                Return ResourceManager.GetString("rPeriodInterval", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 可用产品(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusAvailableProduct() As String
            Get
                Return ResourceManager.GetString("rPlusAvailableProduct", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 可用空间(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusAvailableSpace() As String
            Get
                Return ResourceManager.GetString("rPlusAvailableSpace", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GOV(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusGOV() As String
            Get
                Return ResourceManager.GetString("rPlusGOV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GSV(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusGSV() As String
            Get
                Return ResourceManager.GetString("rPlusGSV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GTOV(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusGTOV() As String
            Get
                Return ResourceManager.GetString("rPlusGTOV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空气中的质量
        '''</summary>
        Public Shared ReadOnly Property rPlusMassInAir() As String
            Get
                Return ResourceManager.GetString("rPlusMassInAir", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 真空质量
        '''</summary>
        Public Shared ReadOnly Property rPlusMassInVacuum() As String
            Get
                Return ResourceManager.GetString("rPlusMassInVacuum", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测密度(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusObsDensity() As String
            Get
                Return ResourceManager.GetString("rPlusObsDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测温度(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusObsTem() As String
            Get
                Return ResourceManager.GetString("rPlusObsTem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 参考密度(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusRefDensity() As String
            Get
                Return ResourceManager.GetString("rPlusRefDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 SPV(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusSPV() As String
            Get
                Return ResourceManager.GetString("rPlusSPV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 TGSV(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusTGSV() As String
            Get
                Return ResourceManager.GetString("rPlusTGSV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 TOV(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusTOV() As String
            Get
                Return ResourceManager.GetString("rPlusTOV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 体积修正系数(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusVCF() As String
            Get
                Return ResourceManager.GetString("rPlusVCF", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 WV(+)
        '''</summary>
        Public Shared ReadOnly Property rPlusWV() As String
            Get
                Return ResourceManager.GetString("rPlusWV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 归属产品ID
        '''</summary>
        Public Shared ReadOnly Property rProductOwnerID() As String
            Get
                Return ResourceManager.GetString("rProductOwnerID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 属性{0}的值为空: {1}。
        '''</summary>
        Public Shared ReadOnly Property rPropertyValueEmptyFmt() As String
            Get
                Return ResourceManager.GetString("rPropertyValueEmptyFmt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 接收缓冲区配置
        '''</summary>
        Public Shared ReadOnly Property rReceiveBufferConfig() As String
            Get
                Return ResourceManager.GetString("rReceiveBufferConfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 参考液位,\r\n浮子液位
        '''</summary>
        Public Shared ReadOnly Property rRefLevel() As String
            Get
                Return ResourceManager.GetString("rRefLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 备注
        '''</summary>
        Public Shared ReadOnly Property rRemark() As String
            Get
                Return ResourceManager.GetString("rRemark", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 运行状态合集
        '''</summary>
        Public Shared ReadOnly Property rRunStateSet() As String
            Get
                Return ResourceManager.GetString("rRunStateSet", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 16点温度
        '''</summary>
        Public Shared ReadOnly Property rs16PointTem() As String
            Get
                Return ResourceManager.GetString("rs16PointTem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 实际的操作状态
        '''</summary>
        Public Shared ReadOnly Property rsActualOperationState() As String
            Get
                Return ResourceManager.GetString("rsActualOperationState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 alarm
        '''</summary>
        Public Shared ReadOnly Property rsAlarm() As String
            Get
                Return ResourceManager.GetString("rsAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 所有空余的容量
        '''</summary>
        Public Shared ReadOnly Property rsAllEmptyCapacity() As String
            Get
                Return ResourceManager.GetString("rsAllEmptyCapacity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 环境温度
        '''</summary>
        Public Shared ReadOnly Property rsAmbientTem() As String
            Get
                Return ResourceManager.GetString("rsAmbientTem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 环境温度状态
        '''</summary>
        Public Shared ReadOnly Property rsAmbientTemState() As String
            Get
                Return ResourceManager.GetString("rsAmbientTemState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 环境温度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsAmbientTemTime() As String
            Get
                Return ResourceManager.GetString("rsAmbientTemTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 和A
        '''</summary>
        Public Shared ReadOnly Property rsAndA() As String
            Get
                Return ResourceManager.GetString("rsAndA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 是否自动一点纠偏
        '''</summary>
        Public Shared ReadOnly Property rsAutomaticProfileEnable() As String
            Get
                Return ResourceManager.GetString("rsAutomaticProfileEnable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 小时
        '''</summary>
        Public Shared ReadOnly Property rsAutomaticProfileHour() As String
            Get
                Return ResourceManager.GetString("rsAutomaticProfileHour", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 间隔天数或月份
        '''</summary>
        Public Shared ReadOnly Property rsAutomaticProfileInterval() As String
            Get
                Return ResourceManager.GetString("rsAutomaticProfileInterval", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 分钟
        '''</summary>
        Public Shared ReadOnly Property rsAutomaticProfileMinute() As String
            Get
                Return ResourceManager.GetString("rsAutomaticProfileMinute", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 纠偏方式
        '''</summary>
        Public Shared ReadOnly Property rsAutomaticProfileMode() As String
            Get
                Return ResourceManager.GetString("rsAutomaticProfileMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 可用空余容量
        '''</summary>
        Public Shared ReadOnly Property rsAvailableEmptyCapacity() As String
            Get
                Return ResourceManager.GetString("rsAvailableEmptyCapacity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 可用空余容量状态
        '''</summary>
        Public Shared ReadOnly Property rsAvailableEmptyCapacityState() As String
            Get
                Return ResourceManager.GetString("rsAvailableEmptyCapacityState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 可用产品
        '''</summary>
        Public Shared ReadOnly Property rsAvailableProduct() As String
            Get
                Return ResourceManager.GetString("rsAvailableProduct", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 可用产品状态
        '''</summary>
        Public Shared ReadOnly Property rsAvailableProductState() As String
            Get
                Return ResourceManager.GetString("rsAvailableProductState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 平均密度
        '''</summary>
        Public Shared ReadOnly Property rsAverageDensity() As String
            Get
                Return ResourceManager.GetString("rsAverageDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 平均温度
        '''</summary>
        Public Shared ReadOnly Property rsAverageTemperature() As String
            Get
                Return ResourceManager.GetString("rsAverageTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 平均值
        '''</summary>
        Public Shared ReadOnly Property rsAverageValue() As String
            Get
                Return ResourceManager.GetString("rsAverageValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 AvgDensity
        '''</summary>
        Public Shared ReadOnly Property rsAvgDensity() As String
            Get
                Return ResourceManager.GetString("rsAvgDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 平均温度单位
        '''</summary>
        Public Shared ReadOnly Property rsAvgTemperatureWithUnit() As String
            Get
                Return ResourceManager.GetString("rsAvgTemperatureWithUnit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 基础数据
        '''</summary>
        Public Shared ReadOnly Property rsBaseData() As String
            Get
                Return ResourceManager.GetString("rsBaseData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 计算结果时间
        '''</summary>
        Public Shared ReadOnly Property rsCalcTime() As String
            Get
                Return ResourceManager.GetString("rsCalcTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 计算结果数据
        '''</summary>
        Public Shared ReadOnly Property rsCalculatedData() As String
            Get
                Return ResourceManager.GetString("rsCalculatedData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 CEStatus
        '''</summary>
        Public Shared ReadOnly Property rsCEStatus() As String
            Get
                Return ResourceManager.GetString("rsCEStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 代码
        '''</summary>
        Public Shared ReadOnly Property rsCode() As String
            Get
                Return ResourceManager.GetString("rsCode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 通讯断开
        '''</summary>
        Public Shared ReadOnly Property rsCommDisconnection() As String
            Get
                Return ResourceManager.GetString("rsCommDisconnection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 转换质量
        '''</summary>
        Public Shared ReadOnly Property rsConvertMassOfFloat() As String
            Get
                Return ResourceManager.GetString("rsConvertMassOfFloat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 转换容量
        '''</summary>
        Public Shared ReadOnly Property rsConvertVolumeOfFloat() As String
            Get
                Return ResourceManager.GetString("rsConvertVolumeOfFloat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 矫正后的值
        '''</summary>
        Public Shared ReadOnly Property rsCorrection() As String
            Get
                Return ResourceManager.GetString("rsCorrection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 点位
        '''</summary>
        Public Shared ReadOnly Property rsCurrentPoint() As String
            Get
                Return ResourceManager.GetString("rsCurrentPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 点位密度
        '''</summary>
        Public Shared ReadOnly Property rsCurrentPointDensity() As String
            Get
                Return ResourceManager.GetString("rsCurrentPointDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 点位液位
        '''</summary>
        Public Shared ReadOnly Property rsCurrentPointLevel() As String
            Get
                Return ResourceManager.GetString("rsCurrentPointLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 点位温度
        '''</summary>
        Public Shared ReadOnly Property rsCurrentPointTemperature() As String
            Get
                Return ResourceManager.GetString("rsCurrentPointTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义数据1
        '''</summary>
        Public Shared ReadOnly Property rsCustomData1() As String
            Get
                Return ResourceManager.GetString("rsCustomData1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义数据2
        '''</summary>
        Public Shared ReadOnly Property rsCustomData2() As String
            Get
                Return ResourceManager.GetString("rsCustomData2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义数据3
        '''</summary>
        Public Shared ReadOnly Property rsCustomData3() As String
            Get
                Return ResourceManager.GetString("rsCustomData3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义字段1
        '''</summary>
        Public Shared ReadOnly Property rsCustomField1() As String
            Get
                Return ResourceManager.GetString("rsCustomField1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义字段2
        '''</summary>
        Public Shared ReadOnly Property rsCustomField2() As String
            Get
                Return ResourceManager.GetString("rsCustomField2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 自定义字段3
        '''</summary>
        Public Shared ReadOnly Property rsCustomField3() As String
            Get
                Return ResourceManager.GetString("rsCustomField3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 发生变化的数据
        '''</summary>
        Public Shared ReadOnly Property rsDataChaned() As String
            Get
                Return ResourceManager.GetString("rsDataChaned", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 DCF
        '''</summary>
        Public Shared ReadOnly Property rsDCF() As String
            Get
                Return ResourceManager.GetString("rsDCF", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 DCF状态
        '''</summary>
        Public Shared ReadOnly Property rsDCFState() As String
            Get
                Return ResourceManager.GetString("rsDCFState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 DCF状态
        '''</summary>
        Public Shared ReadOnly Property rsDCFStatus() As String
            Get
                Return ResourceManager.GetString("rsDCFStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 DCF计算时间
        '''</summary>
        Public Shared ReadOnly Property rsDCFTime() As String
            Get
                Return ResourceManager.GetString("rsDCFTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度
        '''</summary>
        Public Shared ReadOnly Property rsDensity() As String
            Get
                Return ResourceManager.GetString("rsDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 常规密度的单位
        '''</summary>
        Public Shared ReadOnly Property rsDensityDefaultUnit() As String
            Get
                Return ResourceManager.GetString("rsDensityDefaultUnit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度偏差报警值
        '''</summary>
        Public Shared ReadOnly Property rsDensityDeviationAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsDensityDeviationAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 描述
        '''</summary>
        Public Shared ReadOnly Property rsDescription() As String
            Get
                Return ResourceManager.GetString("rsDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 断开
        '''</summary>
        Public Shared ReadOnly Property rsDisconnection() As String
            Get
                Return ResourceManager.GetString("rsDisconnection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 浮子位置
        '''</summary>
        Public Shared ReadOnly Property rsDisplacerPosition() As String
            Get
                Return ResourceManager.GetString("rsDisplacerPosition", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 浮子
        '''</summary>
        Public Shared ReadOnly Property rsDobber() As String
            Get
                Return ResourceManager.GetString("rsDobber", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 浮子液位
        '''</summary>
        Public Shared ReadOnly Property rsDobberLevel() As String
            Get
                Return ResourceManager.GetString("rsDobberLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 浮子液位状态
        '''</summary>
        Public Shared ReadOnly Property rsDobberState() As String
            Get
                Return ResourceManager.GetString("rsDobberState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 对象不存在有效属性
        '''</summary>
        Public Shared ReadOnly Property rSearchObjectNoValidAttr() As String
            Get
                Return ResourceManager.GetString("rSearchObjectNoValidAttr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 AlarmBitTestMode
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mAlarmBitTestMode() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mAlarmBitTestMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 BitTestMode
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mBitTestMode() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mBitTestMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 BottomReference
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mBottomReference() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mBottomReference", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 DriveDisable
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mDriveDisable() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mDriveDisable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Interlock
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mInterlock() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mInterlock", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 InternalTimer
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mInternalTimer() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mInternalTimer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LowerSensor
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mLowerSensor() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mLowerSensor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Metric
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mMetric() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mMetric", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 ProbeAtLiquidLevel
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mProbeAtLiquidLevel() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mProbeAtLiquidLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 ProbeUncalibrated
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mProbeUncalibrated() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mProbeUncalibrated", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 ReelAlarm
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mReelAlarm() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mReelAlarm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 ReelAlarmDisable
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mReelAlarmDisable() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mReelAlarmDisable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 SCNotResponding
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mSCNotResponding() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mSCNotResponding", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 SimulatorMode
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mSimulatorMode() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mSimulatorMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 UpperSensor
        '''</summary>
        Public Shared ReadOnly Property rsEMLTDExtendStatus_mUpperSensor() As String
            Get
                Return ResourceManager.GetString("rsEMLTDExtendStatus_mUpperSensor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空字符串
        '''</summary>
        Public Shared ReadOnly Property rsEmptyOrSpace() As String
            Get
                Return ResourceManager.GetString("rsEmptyOrSpace", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mLG
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mLG() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mLG", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mLM
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mLM() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mLM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mLN
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mLN() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mLN", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mLP
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mLP() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mLP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mLPTime
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mLPTime() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mLPTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mQ1
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mQ1() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mQ1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mRF
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mRF() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mRF", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 mRG
        '''</summary>
        Public Shared ReadOnly Property rsEnrafGPUExtendCommand_mRG() As String
            Get
                Return ResourceManager.GetString("rsEnrafGPUExtendCommand_mRG", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服是否包含测水
        '''</summary>
        Public Shared ReadOnly Property rServoIncludesWaterMeasurement() As String
            Get
                Return ResourceManager.GetString("rServoIncludesWaterMeasurement", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 预计用时
        '''</summary>
        Public Shared ReadOnly Property rsEstimatedTime() As String
            Get
                Return ResourceManager.GetString("rsEstimatedTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 执行状态
        '''</summary>
        Public Shared ReadOnly Property rsExecuteStatus() As String
            Get
                Return ResourceManager.GetString("rsExecuteStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 浮动罐塔水容积转换状态
        '''</summary>
        Public Shared ReadOnly Property rsFloatingDiskConvertMassState() As String
            Get
                Return ResourceManager.GetString("rsFloatingDiskConvertMassState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 浮动罐塔水容积转换状态
        '''</summary>
        Public Shared ReadOnly Property rsFloatingDiskConvertVolumeState() As String
            Get
                Return ResourceManager.GetString("rsFloatingDiskConvertVolumeState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量
        '''</summary>
        Public Shared ReadOnly Property rsFlow() As String
            Get
                Return ResourceManager.GetString("rsFlow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量数据
        '''</summary>
        Public Shared ReadOnly Property rsFlowData() As String
            Get
                Return ResourceManager.GetString("rsFlowData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量高度
        '''</summary>
        Public Shared ReadOnly Property rsFlowLevel() As String
            Get
                Return ResourceManager.GetString("rsFlowLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量质量
        '''</summary>
        Public Shared ReadOnly Property rsFlowMass() As String
            Get
                Return ResourceManager.GetString("rsFlowMass", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量液位状态
        '''</summary>
        Public Shared ReadOnly Property rsFlowOfLevelState() As String
            Get
                Return ResourceManager.GetString("rsFlowOfLevelState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量质量转换状态
        '''</summary>
        Public Shared ReadOnly Property rsFlowOfMassState() As String
            Get
                Return ResourceManager.GetString("rsFlowOfMassState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量容量转换状态
        '''</summary>
        Public Shared ReadOnly Property rsFlowOfVolumeState() As String
            Get
                Return ResourceManager.GetString("rsFlowOfVolumeState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 流量体积
        '''</summary>
        Public Shared ReadOnly Property rsFlowVolume() As String
            Get
                Return ResourceManager.GetString("rsFlowVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 格式
        '''</summary>
        Public Shared ReadOnly Property rsFormat() As String
            Get
                Return ResourceManager.GetString("rsFormat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GasAvgTemperature
        '''</summary>
        Public Shared ReadOnly Property rsGasAvgTemperature() As String
            Get
                Return ResourceManager.GetString("rsGasAvgTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气体空气中质量状态
        '''</summary>
        Public Shared ReadOnly Property rsGasMassInAirState() As String
            Get
                Return ResourceManager.GetString("rsGasMassInAirState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 WV状态
        '''</summary>
        Public Shared ReadOnly Property rsGasMassInVacuumState() As String
            Get
                Return ResourceManager.GetString("rsGasMassInVacuumState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气体温度
        '''</summary>
        Public Shared ReadOnly Property rsGasTemperature() As String
            Get
                Return ResourceManager.GetString("rsGasTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气体温度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsGasTemperatureTime() As String
            Get
                Return ResourceManager.GetString("rsGasTemperatureTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GasTemState
        '''</summary>
        Public Shared ReadOnly Property rsGasTemState() As String
            Get
                Return ResourceManager.GetString("rsGasTemState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 转液体体积
        '''</summary>
        Public Shared ReadOnly Property rsGasToLiquidVolume() As String
            Get
                Return ResourceManager.GetString("rsGasToLiquidVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 转液体体积状态
        '''</summary>
        Public Shared ReadOnly Property rsGasToLiquidVolumeState() As String
            Get
                Return ResourceManager.GetString("rsGasToLiquidVolumeState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 表
        '''</summary>
        Public Shared ReadOnly Property rsGauge() As String
            Get
                Return ResourceManager.GetString("rsGauge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位高度
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fLevel() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测密度
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fMeasureDensity() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fMeasureDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 FMeasureDensity3
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fMeasureDensity3() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fMeasureDensity3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P1(压力1)
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fP1() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fP1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P2
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fP2() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fP2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P3
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fP3() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fP3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度(标准密度)
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fServoDensity() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fServoDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 一侧罐壁温度
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fShellTemperatures() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fShellTemperatures", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 温度
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fTemperature() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气象温度
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fVapourTemp() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fVapourTemp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 FWaterLevel
        '''</summary>
        Public Shared ReadOnly Property rsGaugeData_fWaterLevel() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fWaterLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 表的信息
        '''</summary>
        Public Shared ReadOnly Property rsGaugeInfo() As String
            Get
                Return ResourceManager.GetString("rsGaugeInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位报警开关
        '''</summary>
        Public Shared ReadOnly Property rsGaugeLevelAlarmSwitch() As String
            Get
                Return ResourceManager.GetString("rsGaugeLevelAlarmSwitch", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 表的名称
        '''</summary>
        Public Shared ReadOnly Property rsGaugeName() As String
            Get
                Return ResourceManager.GetString("rsGaugeName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 gauge状态
        '''</summary>
        Public Shared ReadOnly Property rsGaugeStatus() As String
            Get
                Return ResourceManager.GetString("rsGaugeStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 表状态的时间戳
        '''</summary>
        Public Shared ReadOnly Property rsGaugeStatusTime() As String
            Get
                Return ResourceManager.GetString("rsGaugeStatusTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 创建任务的ID
        '''</summary>
        Public Shared ReadOnly Property rsGeneratorGID() As String
            Get
                Return ResourceManager.GetString("rsGeneratorGID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GOVTime
        '''</summary>
        Public Shared ReadOnly Property rsGOV() As String
            Get
                Return ResourceManager.GetString("rsGOV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GOV状态
        '''</summary>
        Public Shared ReadOnly Property rsGOVState() As String
            Get
                Return ResourceManager.GetString("rsGOVState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 总重量
        '''</summary>
        Public Shared ReadOnly Property rsGrossWeight() As String
            Get
                Return ResourceManager.GetString("rsGrossWeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GSV
        '''</summary>
        Public Shared ReadOnly Property rsGSV() As String
            Get
                Return ResourceManager.GetString("rsGSV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GSVStatus
        '''</summary>
        Public Shared ReadOnly Property rsGSVState() As String
            Get
                Return ResourceManager.GetString("rsGSVState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 GTOV
        '''</summary>
        Public Shared ReadOnly Property rsGTOV() As String
            Get
                Return ResourceManager.GetString("rsGTOV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 BVPState
        '''</summary>
        Public Shared ReadOnly Property rsGTOVState() As String
            Get
                Return ResourceManager.GetString("rsGTOVState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 高度
        '''</summary>
        Public Shared ReadOnly Property rsHeight() As String
            Get
                Return ResourceManager.GetString("rsHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位高高报警值
        '''</summary>
        Public Shared ReadOnly Property rsHHLevelAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsHHLevelAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 高密度报警值
        '''</summary>
        Public Shared ReadOnly Property rsHighDensityAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsHighDensityAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位高报警值
        '''</summary>
        Public Shared ReadOnly Property rsHighLevelAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsHighLevelAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 高温度报警值
        '''</summary>
        Public Shared ReadOnly Property rsHighTemperatureAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsHighTemperatureAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Hims密度
        '''</summary>
        Public Shared ReadOnly Property rsHimsDensity() As String
            Get
                Return ResourceManager.GetString("rsHimsDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度转换状态
        '''</summary>
        Public Shared ReadOnly Property rsHimsDensityState() As String
            Get
                Return ResourceManager.GetString("rsHimsDensityState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度转换时间戳
        '''</summary>
        Public Shared ReadOnly Property rsHimsDensityTime() As String
            Get
                Return ResourceManager.GetString("rsHimsDensityTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 序号
        '''</summary>
        Public Shared ReadOnly Property rsIndex() As String
            Get
                Return ResourceManager.GetString("rsIndex", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 顺序
        '''</summary>
        Public Shared ReadOnly Property rsIndexOrder() As String
            Get
                Return ResourceManager.GetString("rsIndexOrder", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 安装高度
        '''</summary>
        Public Shared ReadOnly Property rsInstallHeight() As String
            Get
                Return ResourceManager.GetString("rsInstallHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 预估剩余时间
        '''</summary>
        Public Shared ReadOnly Property rsJobRemainingTimeForecast() As String
            Get
                Return ResourceManager.GetString("rsJobRemainingTimeForecast", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 预计剩余时间
        '''</summary>
        Public Shared ReadOnly Property rsJobRemainingTimeForecastFormat() As String
            Get
                Return ResourceManager.GetString("rsJobRemainingTimeForecastFormat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 预计剩余时间状态
        '''</summary>
        Public Shared ReadOnly Property rsJobRemainingTimeForecastState() As String
            Get
                Return ResourceManager.GetString("rsJobRemainingTimeForecastState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁温度报警信息
        '''</summary>
        Public Shared ReadOnly Property rSkinTemAlarmConfig() As String
            Get
                Return ResourceManager.GetString("rSkinTemAlarmConfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁温度采样范围
        '''</summary>
        Public Shared ReadOnly Property rSkinTemRadiationRange() As String
            Get
                Return ResourceManager.GetString("rSkinTemRadiationRange", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 高度单位
        '''</summary>
        Public Shared ReadOnly Property rsLengthDefaultUnit() As String
            Get
                Return ResourceManager.GetString("rsLengthDefaultUnit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位
        '''</summary>
        Public Shared ReadOnly Property rsLevel() As String
            Get
                Return ResourceManager.GetString("rsLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位1
        '''</summary>
        Public Shared ReadOnly Property rsLevel1() As String
            Get
                Return ResourceManager.GetString("rsLevel1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LevelFlowType
        '''</summary>
        Public Shared ReadOnly Property rsLevelFlowForModbusReceive() As String
            Get
                Return ResourceManager.GetString("rsLevelFlowForModbusReceive", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位状态
        '''</summary>
        Public Shared ReadOnly Property rsLevelState() As String
            Get
                Return ResourceManager.GetString("rsLevelState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位状态
        '''</summary>
        Public Shared ReadOnly Property rsLevelStatus() As String
            Get
                Return ResourceManager.GetString("rsLevelStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位时间
        '''</summary>
        Public Shared ReadOnly Property rsLevelTime() As String
            Get
                Return ResourceManager.GetString("rsLevelTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位单位
        '''</summary>
        Public Shared ReadOnly Property rsLevelWithUnit() As String
            Get
                Return ResourceManager.GetString("rsLevelWithUnit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位低低报警值
        '''</summary>
        Public Shared ReadOnly Property rsLLLevelAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsLLLevelAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空重
        '''</summary>
        Public Shared ReadOnly Property rsLossWeight() As String
            Get
                Return ResourceManager.GetString("rsLossWeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度低报警值
        '''</summary>
        Public Shared ReadOnly Property rsLowDensityAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsLowDensityAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液位低报警值
        '''</summary>
        Public Shared ReadOnly Property rsLowLevelAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsLowLevelAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 低温度报警值
        '''</summary>
        Public Shared ReadOnly Property rsLowTemperatureAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsLowTemperatureAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD点位密度
        '''</summary>
        Public Shared ReadOnly Property rsLTDCurrentPointDensity() As String
            Get
                Return ResourceManager.GetString("rsLTDCurrentPointDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD点位温度
        '''</summary>
        Public Shared ReadOnly Property rsLTDCurrentPointTemperature() As String
            Get
                Return ResourceManager.GetString("rsLTDCurrentPointTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD密度高报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDDensityHA() As String
            Get
                Return ResourceManager.GetString("rsLTDDensityHA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD密度低报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDDensityLA() As String
            Get
                Return ResourceManager.GetString("rsLTDDensityLA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面扩展状态值
        '''</summary>
        Public Shared ReadOnly Property rsLTDExtendState() As String
            Get
                Return ResourceManager.GetString("rsLTDExtendState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD液位高报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDLevelHA() As String
            Get
                Return ResourceManager.GetString("rsLTDLevelHA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD液位高报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDLevelHH() As String
            Get
                Return ResourceManager.GetString("rsLTDLevelHH", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD液位低报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDLevelLA() As String
            Get
                Return ResourceManager.GetString("rsLTDLevelLA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD液位低低报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDLevelLL() As String
            Get
                Return ResourceManager.GetString("rsLTDLevelLL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面模式
        '''</summary>
        Public Shared ReadOnly Property rsLTDMode() As String
            Get
                Return ResourceManager.GetString("rsLTDMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD模式自动
        '''</summary>
        Public Shared ReadOnly Property rsLTDModeAuto() As String
            Get
                Return ResourceManager.GetString("rsLTDModeAuto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD模式校准
        '''</summary>
        Public Shared ReadOnly Property rsLTDModeCalibrate() As String
            Get
                Return ResourceManager.GetString("rsLTDModeCalibrate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD模式手动
        '''</summary>
        Public Shared ReadOnly Property rsLTDModeManual() As String
            Get
                Return ResourceManager.GetString("rsLTDModeManual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD模式纠偏
        '''</summary>
        Public Shared ReadOnly Property rsLTDModeProfile() As String
            Get
                Return ResourceManager.GetString("rsLTDModeProfile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面方向
        '''</summary>
        Public Shared ReadOnly Property rsLTDModeTopScan() As String
            Get
                Return ResourceManager.GetString("rsLTDModeTopScan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面向下降速度向下快速移动
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunDownFast() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunDownFast", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面向下降速度中速移动
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunDownMedium() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunDownMedium", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面向下降速度慢速移动
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunDownSlow() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunDownSlow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面运行状态
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunState() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面向下降速停止向下移动
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunStop() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunStop", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面向下降速度向上快速移动
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunUpFast() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunUpFast", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面向下降速度向上中速移动
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunUpMedium() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunUpMedium", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面向下降速度向上慢速移动
        '''</summary>
        Public Shared ReadOnly Property rsLTDProbeRunUpSlow() As String
            Get
                Return ResourceManager.GetString("rsLTDProbeRunUpSlow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面完成
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileComplete() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileComplete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面一个月的几号
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileDayOfTime() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileDayOfTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面密度偏差状态
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileDensityDeviation() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileDensityDeviation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面一天的几点
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileHourOfTime() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileHourOfTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面一个小时的几分
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileMinuteOfTime() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileMinuteOfTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面一年的几月
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileMonthOfTime() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileMonthOfTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面点数
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileNumberOfPoints() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileNumberOfPoints", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面密度
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfilePointsDensity() As String
            Get
                Return ResourceManager.GetString("rsLTDProfilePointsDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面密度数组
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfilePointsDensityArray() As String
            Get
                Return ResourceManager.GetString("rsLTDProfilePointsDensityArray", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面点位密度状态集合
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfilePointsDensityStateArray() As String
            Get
                Return ResourceManager.GetString("rsLTDProfilePointsDensityStateArray", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面液位
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfilePointsLevel() As String
            Get
                Return ResourceManager.GetString("rsLTDProfilePointsLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面液位数组
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfilePointsLevelArray() As String
            Get
                Return ResourceManager.GetString("rsLTDProfilePointsLevelArray", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面温度数组
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfilePointsTemArray() As String
            Get
                Return ResourceManager.GetString("rsLTDProfilePointsTemArray", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面点温度
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfilePointsTemperature() As String
            Get
                Return ResourceManager.GetString("rsLTDProfilePointsTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面温度偏差
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileTemperatureDeviation() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileTemperatureDeviation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面类型
        '''</summary>
        Public Shared ReadOnly Property rsLTDProfileType() As String
            Get
                Return ResourceManager.GetString("rsLTDProfileType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD温度高报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDTemperatureHA() As String
            Get
                Return ResourceManager.GetString("rsLTDTemperatureHA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 LTD温度低报警阈值
        '''</summary>
        Public Shared ReadOnly Property rsLTDTemperatureLA() As String
            Get
                Return ResourceManager.GetString("rsLTDTemperatureLA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 主表地址
        '''</summary>
        Public Shared ReadOnly Property rsMainGaugeAddress() As String
            Get
                Return ResourceManager.GetString("rsMainGaugeAddress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 主要信息
        '''</summary>
        Public Shared ReadOnly Property rsMainInfo() As String
            Get
                Return ResourceManager.GetString("rsMainInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 计算数据状态
        '''</summary>
        Public Shared ReadOnly Property rsMassCalculationDataStatus() As String
            Get
                Return ResourceManager.GetString("rsMassCalculationDataStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 重量修正状态
        '''</summary>
        Public Shared ReadOnly Property rsMassCorrectionState() As String
            Get
                Return ResourceManager.GetString("rsMassCorrectionState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 称重数据
        '''</summary>
        Public Shared ReadOnly Property rsMassData() As String
            Get
                Return ResourceManager.GetString("rsMassData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 MassInAir状态
        '''</summary>
        Public Shared ReadOnly Property rsMassInAirState() As String
            Get
                Return ResourceManager.GetString("rsMassInAirState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 WV状态
        '''</summary>
        Public Shared ReadOnly Property rsMassInVacuumState() As String
            Get
                Return ResourceManager.GetString("rsMassInVacuumState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 最大值和最小值不能相等
        '''</summary>
        Public Shared ReadOnly Property rsMaxCannotEqualMin() As String
            Get
                Return ResourceManager.GetString("rsMaxCannotEqualMin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 最大安全高度
        '''</summary>
        Public Shared ReadOnly Property rsMaxSafeHeight() As String
            Get
                Return ResourceManager.GetString("rsMaxSafeHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 最大安全容量
        '''</summary>
        Public Shared ReadOnly Property rsMaxSafeVolume() As String
            Get
                Return ResourceManager.GetString("rsMaxSafeVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 最大值不能为空
        '''</summary>
        Public Shared ReadOnly Property rsMaxValueCannotEmpty() As String
            Get
                Return ResourceManager.GetString("rsMaxValueCannotEmpty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测量密度
        '''</summary>
        Public Shared ReadOnly Property rsMeasuredDensity() As String
            Get
                Return ResourceManager.GetString("rsMeasuredDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测量密度
        '''</summary>
        Public Shared ReadOnly Property rsMeasureDensity() As String
            Get
                Return ResourceManager.GetString("rsMeasureDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测量密度状态
        '''</summary>
        Public Shared ReadOnly Property rsMeasureDensityState() As String
            Get
                Return ResourceManager.GetString("rsMeasureDensityState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测量密度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsMeasureDensityTime() As String
            Get
                Return ResourceManager.GetString("rsMeasureDensityTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测量位置
        '''</summary>
        Public Shared ReadOnly Property rsMeasurePosition() As String
            Get
                Return ResourceManager.GetString("rsMeasurePosition", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测量时间
        '''</summary>
        Public Shared ReadOnly Property rsMeasureTime() As String
            Get
                Return ResourceManager.GetString("rsMeasureTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 最小安全高度
        '''</summary>
        Public Shared ReadOnly Property rsMinSafeHeight() As String
            Get
                Return ResourceManager.GetString("rsMinSafeHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 最小安全容量
        '''</summary>
        Public Shared ReadOnly Property rsMinSafeVolume() As String
            Get
                Return ResourceManager.GetString("rsMinSafeVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 最小值不能为空
        '''</summary>
        Public Shared ReadOnly Property rsMinValueCannotEmpty() As String
            Get
                Return ResourceManager.GetString("rsMinValueCannotEmpty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Moisture
        '''</summary>
        Public Shared ReadOnly Property rsMoisture() As String
            Get
                Return ResourceManager.GetString("rsMoisture", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 摩尔
        '''</summary>
        Public Shared ReadOnly Property rsMolarWeight() As String
            Get
                Return ResourceManager.GetString("rsMolarWeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Tcs.Entity.MultipointTem[]
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTem() As String
            Get
                Return ResourceManager.GetString("rsMultipointTem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度索引不能小于0
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemIndexCannotLess0() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemIndexCannotLess0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度索引超过范围
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemIndexOutRange() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemIndexOutRange", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度列表不能为空
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemListCannotEmpty() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemListCannotEmpty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V1
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV1() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V10
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV10() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V11
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV11() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V12
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV12() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV12", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V13
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV13() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV13", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V14
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV14() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV14", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V15
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV15() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV15", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V16
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV16() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV16", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V2
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV2() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V3
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV3() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V4
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV4() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V5
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV5() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V6
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV6() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V7
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV7() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V8
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV8() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV8", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度V9
        '''</summary>
        Public Shared ReadOnly Property rsMultipointTemV9() As String
            Get
                Return ResourceManager.GetString("rsMultipointTemV9", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度
        '''</summary>
        Public Shared ReadOnly Property rsMultiTemperature() As String
            Get
                Return ResourceManager.GetString("rsMultiTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度高度集合
        '''</summary>
        Public Shared ReadOnly Property rsMultiTemPointHeight() As String
            Get
                Return ResourceManager.GetString("rsMultiTemPointHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度高度偏移量集合
        '''</summary>
        Public Shared ReadOnly Property rsMultiTemPointHeightOffset() As String
            Get
                Return ResourceManager.GetString("rsMultiTemPointHeightOffset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度高度状态集合
        '''</summary>
        Public Shared ReadOnly Property rsMultiTemPointHeightStatus() As String
            Get
                Return ResourceManager.GetString("rsMultiTemPointHeightStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 多点温度值集合
        '''</summary>
        Public Shared ReadOnly Property rsMultiTemPointValue() As String
            Get
                Return ResourceManager.GetString("rsMultiTemPointValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 MY状态
        '''</summary>
        Public Shared ReadOnly Property rsMYStatus() As String
            Get
                Return ResourceManager.GetString("rsMYStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 提示用户入罐开始
        '''</summary>
        Public Shared ReadOnly Property rsNotifyUserWhenInputBegin() As String
            Get
                Return ResourceManager.GetString("rsNotifyUserWhenInputBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 提示用户出罐开始
        '''</summary>
        Public Shared ReadOnly Property rsNotifyUserWhenOutputBegin() As String
            Get
                Return ResourceManager.GetString("rsNotifyUserWhenOutputBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 NSV
        '''</summary>
        Public Shared ReadOnly Property rsNSV() As String
            Get
                Return ResourceManager.GetString("rsNSV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 NSVStatus
        '''</summary>
        Public Shared ReadOnly Property rsNSVState() As String
            Get
                Return ResourceManager.GetString("rsNSVState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测密度
        '''</summary>
        Public Shared ReadOnly Property rsObsDensity() As String
            Get
                Return ResourceManager.GetString("rsObsDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测密度状态
        '''</summary>
        Public Shared ReadOnly Property rsObsDensityState() As String
            Get
                Return ResourceManager.GetString("rsObsDensityState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测密度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsObsDensityTime() As String
            Get
                Return ResourceManager.GetString("rsObsDensityTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测温度状态
        '''</summary>
        Public Shared ReadOnly Property rsObsTemState() As String
            Get
                Return ResourceManager.GetString("rsObsTemState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 观测温度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsObsTemTime() As String
            Get
                Return ResourceManager.GetString("rsObsTemTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 p1 A:\t观测温度\t压力\tR: VT1/VT2
        '''</summary>
        Public Shared ReadOnly Property rsP1() As String
            Get
                Return ResourceManager.GetString("rsP1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P1Status
        '''</summary>
        Public Shared ReadOnly Property rsP1State() As String
            Get
                Return ResourceManager.GetString("rsP1State", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P1时间
        '''</summary>
        Public Shared ReadOnly Property rsP1Time() As String
            Get
                Return ResourceManager.GetString("rsP1Time", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 p2 密度温度\t压力\tR: VT1/VT2
        '''</summary>
        Public Shared ReadOnly Property rsP2() As String
            Get
                Return ResourceManager.GetString("rsP2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P2Status
        '''</summary>
        Public Shared ReadOnly Property rsP2State() As String
            Get
                Return ResourceManager.GetString("rsP2State", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P2时间
        '''</summary>
        Public Shared ReadOnly Property rsP2Time() As String
            Get
                Return ResourceManager.GetString("rsP2Time", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 p3 密度温度\t观测压力\tR: VT1/VT2
        '''</summary>
        Public Shared ReadOnly Property rsP3() As String
            Get
                Return ResourceManager.GetString("rsP3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P3Status
        '''</summary>
        Public Shared ReadOnly Property rsP3State() As String
            Get
                Return ResourceManager.GetString("rsP3State", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P3时间
        '''</summary>
        Public Shared ReadOnly Property rsP3Time() As String
            Get
                Return ResourceManager.GetString("rsP3Time", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 P7状态
        '''</summary>
        Public Shared ReadOnly Property rsP7State() As String
            Get
                Return ResourceManager.GetString("rsP7State", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 压力修正体积
        '''</summary>
        Public Shared ReadOnly Property rsPressureCorrectionVolume() As String
            Get
                Return ResourceManager.GetString("rsPressureCorrectionVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 压力修正体积状态
        '''</summary>
        Public Shared ReadOnly Property rsPressureCorrectionVolumeState() As String
            Get
                Return ResourceManager.GetString("rsPressureCorrectionVolumeState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Product
        '''</summary>
        Public Shared ReadOnly Property rsProduct() As String
            Get
                Return ResourceManager.GetString("rsProduct", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 产品温度
        '''</summary>
        Public Shared ReadOnly Property rsProductTem() As String
            Get
                Return ResourceManager.GetString("rsProductTem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 产品温度
        '''</summary>
        Public Shared ReadOnly Property rsProductTemperature() As String
            Get
                Return ResourceManager.GetString("rsProductTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 产品温度状态
        '''</summary>
        Public Shared ReadOnly Property rsProductTemState() As String
            Get
                Return ResourceManager.GetString("rsProductTemState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 产品温度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsProductTemTime() As String
            Get
                Return ResourceManager.GetString("rsProductTemTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面密度偏差
        '''</summary>
        Public Shared ReadOnly Property rsProfileDensityDeviation() As String
            Get
                Return ResourceManager.GetString("rsProfileDensityDeviation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 未知
        '''</summary>
        Public Shared ReadOnly Property rsProfileDensityDeviationUnknow() As String
            Get
                Return ResourceManager.GetString("rsProfileDensityDeviationUnknow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面密度高报警
        '''</summary>
        Public Shared ReadOnly Property rsProfileDensityHA() As String
            Get
                Return ResourceManager.GetString("rsProfileDensityHA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度261剖面密度低报警
        '''</summary>
        Public Shared ReadOnly Property rsProfileDensityLA() As String
            Get
                Return ResourceManager.GetString("rsProfileDensityLA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 无偏差
        '''</summary>
        Public Shared ReadOnly Property rsProfileDensityNotDeviation() As String
            Get
                Return ResourceManager.GetString("rsProfileDensityNotDeviation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 每阵停止时间
        '''</summary>
        Public Shared ReadOnly Property rsProfileDwellTime() As String
            Get
                Return ResourceManager.GetString("rsProfileDwellTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 第一个点
        '''</summary>
        Public Shared ReadOnly Property rsProfileFirstPoint() As String
            Get
                Return ResourceManager.GetString("rsProfileFirstPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面索引不能小于0
        '''</summary>
        Public Shared ReadOnly Property rsProfileIndexCannotLess0() As String
            Get
                Return ResourceManager.GetString("rsProfileIndexCannotLess0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面索引超过范围
        '''</summary>
        Public Shared ReadOnly Property rsProfileIndexOutOfRange() As String
            Get
                Return ResourceManager.GetString("rsProfileIndexOutOfRange", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面列表不能为空
        '''</summary>
        Public Shared ReadOnly Property rsProfileListEmpty() As String
            Get
                Return ResourceManager.GetString("rsProfileListEmpty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面列表没有初始化
        '''</summary>
        Public Shared ReadOnly Property rsProfileListNotInitialized() As String
            Get
                Return ResourceManager.GetString("rsProfileListNotInitialized", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 增量
        '''</summary>
        Public Shared ReadOnly Property rsProfilemIncrement() As String
            Get
                Return ResourceManager.GetString("rsProfilemIncrement", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面温度偏差
        '''</summary>
        Public Shared ReadOnly Property rsProfileTemperatureDeviation() As String
            Get
                Return ResourceManager.GetString("rsProfileTemperatureDeviation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 未知
        '''</summary>
        Public Shared ReadOnly Property rsProfileTemperatureDeviationUnknow() As String
            Get
                Return ResourceManager.GetString("rsProfileTemperatureDeviationUnknow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面温度高报警
        '''</summary>
        Public Shared ReadOnly Property rsProfileTemperatureHA() As String
            Get
                Return ResourceManager.GetString("rsProfileTemperatureHA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面温度低报警
        '''</summary>
        Public Shared ReadOnly Property rsProfileTemperatureLA() As String
            Get
                Return ResourceManager.GetString("rsProfileTemperatureLA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 密度剖面温度无偏差
        '''</summary>
        Public Shared ReadOnly Property rsProfileTemperatureNotDeviation() As String
            Get
                Return ResourceManager.GetString("rsProfileTemperatureNotDeviation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 转换16位有符号整数
        '''</summary>
        Public Shared ReadOnly Property rsRange32767Convert() As String
            Get
                Return ResourceManager.GetString("rsRange32767Convert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 转换16位无符号整数
        '''</summary>
        Public Shared ReadOnly Property rsRange65535Convert() As String
            Get
                Return ResourceManager.GetString("rsRange65535Convert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 记录时间
        '''</summary>
        Public Shared ReadOnly Property rsRecordTime() As String
            Get
                Return ResourceManager.GetString("rsRecordTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 参考密度
        '''</summary>
        Public Shared ReadOnly Property rsRefDensity() As String
            Get
                Return ResourceManager.GetString("rsRefDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 参考密度状态
        '''</summary>
        Public Shared ReadOnly Property rsRefDensityState() As String
            Get
                Return ResourceManager.GetString("rsRefDensityState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 参考密度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsRefDensityTime() As String
            Get
                Return ResourceManager.GetString("rsRefDensityTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 参考温度
        '''</summary>
        Public Shared ReadOnly Property rsReferenceTemperature() As String
            Get
                Return ResourceManager.GetString("rsReferenceTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 参考温度状态
        '''</summary>
        Public Shared ReadOnly Property rsReferenceTemperatureState() As String
            Get
                Return ResourceManager.GetString("rsReferenceTemperatureState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 返回
        '''</summary>
        Public Shared ReadOnly Property rsReturn() As String
            Get
                Return ResourceManager.GetString("rsReturn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 运行状态
        '''</summary>
        Public Shared ReadOnly Property rsRunStatus() As String
            Get
                Return ResourceManager.GetString("rsRunStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 保存时间
        '''</summary>
        Public Shared ReadOnly Property rsSaveTime() As String
            Get
                Return ResourceManager.GetString("rsSaveTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 保存类型
        '''</summary>
        Public Shared ReadOnly Property rsSaveType() As String
            Get
                Return ResourceManager.GetString("rsSaveType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Scan
        '''</summary>
        Public Shared ReadOnly Property rsScan() As String
            Get
                Return ResourceManager.GetString("rsScan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服平均密度
        '''</summary>
        Public Shared ReadOnly Property rsServoAvgDensity() As String
            Get
                Return ResourceManager.GetString("rsServoAvgDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度
        '''</summary>
        Public Shared ReadOnly Property rsServoDensity() As String
            Get
                Return ResourceManager.GetString("rsServoDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点1
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint1() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点10
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint10() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点2
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint2() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点3
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint3() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点4
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint4() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点5
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint5() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点6
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint6() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点7
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint7() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点8
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint8() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint8", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点9
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPoint9() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPoint9", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度1
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH1() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度10
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH10() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度2
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH2() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度3
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH3() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度4
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH4() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度5
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH5() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度6
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH6() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度7
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH7() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度8
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH8() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH8", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度点高度9
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityPointH9() As String
            Get
                Return ResourceManager.GetString("rsServoDensityPointH9", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度状态
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityState() As String
            Get
                Return ResourceManager.GetString("rsServoDensityState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服密度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsServoDensityTime() As String
            Get
                Return ResourceManager.GetString("rsServoDensityTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 伺服测量
        '''</summary>
        Public Shared ReadOnly Property rsServoMeasure() As String
            Get
                Return ResourceManager.GetString("rsServoMeasure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁平均温度状态
        '''</summary>
        Public Shared ReadOnly Property rsShellAvgTemState() As String
            Get
                Return ResourceManager.GetString("rsShellAvgTemState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁平均温度时间戳
        '''</summary>
        Public Shared ReadOnly Property rsShellAvgTemTime() As String
            Get
                Return ResourceManager.GetString("rsShellAvgTemTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 state
        '''</summary>
        Public Shared ReadOnly Property rsState() As String
            Get
                Return ResourceManager.GetString("rsState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 未知
        '''</summary>
        Public Shared ReadOnly Property rsStateless() As String
            Get
                Return ResourceManager.GetString("rsStateless", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 统计数据
        '''</summary>
        Public Shared ReadOnly Property rsStatisticalData() As String
            Get
                Return ResourceManager.GetString("rsStatisticalData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 状态
        '''</summary>
        Public Shared ReadOnly Property rsStatus() As String
            Get
                Return ResourceManager.GetString("rsStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 停止测量
        '''</summary>
        Public Shared ReadOnly Property rsStopMeasure() As String
            Get
                Return ResourceManager.GetString("rsStopMeasure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 开关
        '''</summary>
        Public Shared ReadOnly Property rsSwitch() As String
            Get
                Return ResourceManager.GetString("rsSwitch", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐总容量
        '''</summary>
        Public Shared ReadOnly Property rsTankAllVolume() As String
            Get
                Return ResourceManager.GetString("rsTankAllVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐基本数据状态
        '''</summary>
        Public Shared ReadOnly Property rsTankBaseDataState() As String
            Get
                Return ResourceManager.GetString("rsTankBaseDataState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐基本数据时间戳
        '''</summary>
        Public Shared ReadOnly Property rsTankBaseDataTime() As String
            Get
                Return ResourceManager.GetString("rsTankBaseDataTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐计算结果
        '''</summary>
        Public Shared ReadOnly Property rsTankCalculation() As String
            Get
                Return ResourceManager.GetString("rsTankCalculation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐计算数据状态
        '''</summary>
        Public Shared ReadOnly Property rsTankCalculationDataStatus() As String
            Get
                Return ResourceManager.GetString("rsTankCalculationDataStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐计算结果时间戳
        '''</summary>
        Public Shared ReadOnly Property rsTankCalculationDataTime() As String
            Get
                Return ResourceManager.GetString("rsTankCalculationDataTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 大气压力
        '''</summary>
        Public Shared ReadOnly Property rsTankData_AtmoTemperature() As String
            Get
                Return ResourceManager.GetString("rsTankData_AtmoTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐液位
        '''</summary>
        Public Shared ReadOnly Property rsTankData_fLevel() As String
            Get
                Return ResourceManager.GetString("rsTankData_fLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐含水量
        '''</summary>
        Public Shared ReadOnly Property rsTankData_fMoistrue() As String
            Get
                Return ResourceManager.GetString("rsTankData_fMoistrue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐温度
        '''</summary>
        Public Shared ReadOnly Property rsTankData_fTemperature() As String
            Get
                Return ResourceManager.GetString("rsTankData_fTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐气象温度
        '''</summary>
        Public Shared ReadOnly Property rsTankData_fVapourTemp() As String
            Get
                Return ResourceManager.GetString("rsTankData_fVapourTemp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 塔水位
        '''</summary>
        Public Shared ReadOnly Property rsTankData_fWaterLevel() As String
            Get
                Return ResourceManager.GetString("rsTankData_fWaterLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐id
        '''</summary>
        Public Shared ReadOnly Property rsTankData_GID() As String
            Get
                Return ResourceManager.GetString("rsTankData_GID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐组别id
        '''</summary>
        Public Shared ReadOnly Property rsTankData_Group() As String
            Get
                Return ResourceManager.GetString("rsTankData_Group", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐名称
        '''</summary>
        Public Shared ReadOnly Property rsTankData_Name() As String
            Get
                Return ResourceManager.GetString("rsTankData_Name", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐观测温度
        '''</summary>
        Public Shared ReadOnly Property rsTankData_ObsTemperature() As String
            Get
                Return ResourceManager.GetString("rsTankData_ObsTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 产品
        '''</summary>
        Public Shared ReadOnly Property rsTankData_Product() As String
            Get
                Return ResourceManager.GetString("rsTankData_Product", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐高度
        '''</summary>
        Public Shared ReadOnly Property rsTankHeight() As String
            Get
                Return ResourceManager.GetString("rsTankHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐编号
        '''</summary>
        Public Shared ReadOnly Property rsTankIndex() As String
            Get
                Return ResourceManager.GetString("rsTankIndex", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁温度
        '''</summary>
        Public Shared ReadOnly Property rsTankWallTem() As String
            Get
                Return ResourceManager.GetString("rsTankWallTem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁温度修正状态
        '''</summary>
        Public Shared ReadOnly Property rsTankWallTemCorrectionState() As String
            Get
                Return ResourceManager.GetString("rsTankWallTemCorrectionState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁温度状态
        '''</summary>
        Public Shared ReadOnly Property rsTankWallTemState() As String
            Get
                Return ResourceManager.GetString("rsTankWallTemState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 TC
        '''</summary>
        Public Shared ReadOnly Property rsTC() As String
            Get
                Return ResourceManager.GetString("rsTC", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 TCV状态
        '''</summary>
        Public Shared ReadOnly Property rsTCState() As String
            Get
                Return ResourceManager.GetString("rsTCState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 温度
        '''</summary>
        Public Shared ReadOnly Property rsTemperature() As String
            Get
                Return ResourceManager.GetString("rsTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 温度默认单位
        '''</summary>
        Public Shared ReadOnly Property rsTemperatureDefaultUnit() As String
            Get
                Return ResourceManager.GetString("rsTemperatureDefaultUnit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 温度偏差报警值
        '''</summary>
        Public Shared ReadOnly Property rsTemperatureDeviationAlarmSetPoint() As String
            Get
                Return ResourceManager.GetString("rsTemperatureDeviationAlarmSetPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 温度单位
        '''</summary>
        Public Shared ReadOnly Property rsTemperatureWithUnit() As String
            Get
                Return ResourceManager.GetString("rsTemperatureWithUnit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测试单一线圈写入
        '''</summary>
        Public Shared ReadOnly Property rsTestSingleCoilWrite() As String
            Get
                Return ResourceManager.GetString("rsTestSingleCoilWrite", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 时间戳
        '''</summary>
        Public Shared ReadOnly Property rsTime() As String
            Get
                Return ResourceManager.GetString("rsTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 TNSV
        '''</summary>
        Public Shared ReadOnly Property rsTNSV() As String
            Get
                Return ResourceManager.GetString("rsTNSV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Top扫描方向
        '''</summary>
        Public Shared ReadOnly Property rsTopScanDirection() As String
            Get
                Return ResourceManager.GetString("rsTopScanDirection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Top扫描驻留时间
        '''</summary>
        Public Shared ReadOnly Property rsTopScanDwellTime() As String
            Get
                Return ResourceManager.GetString("rsTopScanDwellTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Top扫描开始位置
        '''</summary>
        Public Shared ReadOnly Property rsTopScanFirstPoint() As String
            Get
                Return ResourceManager.GetString("rsTopScanFirstPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Top扫描增量
        '''</summary>
        Public Shared ReadOnly Property rsTopScanIncrement() As String
            Get
                Return ResourceManager.GetString("rsTopScanIncrement", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Top扫描总距离
        '''</summary>
        Public Shared ReadOnly Property rsTopScanTotalDistance() As String
            Get
                Return ResourceManager.GetString("rsTopScanTotalDistance", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 TOV
        '''</summary>
        Public Shared ReadOnly Property rsTOV() As String
            Get
                Return ResourceManager.GetString("rsTOV", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 TOVStatus
        '''</summary>
        Public Shared ReadOnly Property rsTOVState() As String
            Get
                Return ResourceManager.GetString("rsTOVState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 更新标志
        '''</summary>
        Public Shared ReadOnly Property rsUpdateMark() As String
            Get
                Return ResourceManager.GetString("rsUpdateMark", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 时间
        '''</summary>
        Public Shared ReadOnly Property rsUpdateTime() As String
            Get
                Return ResourceManager.GetString("rsUpdateTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空气中单独的气体称重
        '''</summary>
        Public Shared ReadOnly Property rsVaporWeight() As String
            Get
                Return ResourceManager.GetString("rsVaporWeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气相重量
        '''</summary>
        Public Shared ReadOnly Property rsVaporWeightInAir() As String
            Get
                Return ResourceManager.GetString("rsVaporWeightInAir", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气体摩尔质量
        '''</summary>
        Public Shared ReadOnly Property rsVapourMolar() As String
            Get
                Return ResourceManager.GetString("rsVapourMolar", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气体摩尔质量
        '''</summary>
        Public Shared ReadOnly Property rsVapourMolarMass() As String
            Get
                Return ResourceManager.GetString("rsVapourMolarMass", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气象温度
        '''</summary>
        Public Shared ReadOnly Property rsVapourTemperature() As String
            Get
                Return ResourceManager.GetString("rsVapourTemperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 Volume Correlation Factor,体积修正系数
        '''</summary>
        Public Shared ReadOnly Property rsVCF() As String
            Get
                Return ResourceManager.GetString("rsVCF", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 VCFState
        '''</summary>
        Public Shared ReadOnly Property rsVCFState() As String
            Get
                Return ResourceManager.GetString("rsVCFState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 VCF时间戳
        '''</summary>
        Public Shared ReadOnly Property rsVCFTime() As String
            Get
                Return ResourceManager.GetString("rsVCFTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 容量
        '''</summary>
        Public Shared ReadOnly Property rsVolume() As String
            Get
                Return ResourceManager.GetString("rsVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 容量计算数据状态
        '''</summary>
        Public Shared ReadOnly Property rsVolumeCalculationDataStatus() As String
            Get
                Return ResourceManager.GetString("rsVolumeCalculationDataStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 容量数据
        '''</summary>
        Public Shared ReadOnly Property rsVolumeData() As String
            Get
                Return ResourceManager.GetString("rsVolumeData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 VolumeFlowType
        '''</summary>
        Public Shared ReadOnly Property rsVolumeFlowForModbusReceive() As String
            Get
                Return ResourceManager.GetString("rsVolumeFlowForModbusReceive", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 容量/罐总容量
        '''</summary>
        Public Shared ReadOnly Property rsVolumeToTankRatio() As String
            Get
                Return ResourceManager.GetString("rsVolumeToTankRatio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐壁温度修正容积
        '''</summary>
        Public Shared ReadOnly Property rsWallTemCorrectionVolume() As String
            Get
                Return ResourceManager.GetString("rsWallTemCorrectionVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 测水值
        '''</summary>
        Public Shared ReadOnly Property rsWaterDip() As String
            Get
                Return ResourceManager.GetString("rsWaterDip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 水位
        '''</summary>
        Public Shared ReadOnly Property rsWaterLevel() As String
            Get
                Return ResourceManager.GetString("rsWaterLevel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 水位状态
        '''</summary>
        Public Shared ReadOnly Property rsWaterLevelState() As String
            Get
                Return ResourceManager.GetString("rsWaterLevelState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 水位时间戳
        '''</summary>
        Public Shared ReadOnly Property rsWaterLevelTime() As String
            Get
                Return ResourceManager.GetString("rsWaterLevelTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 水容积
        '''</summary>
        Public Shared ReadOnly Property rsWaterVolume() As String
            Get
                Return ResourceManager.GetString("rsWaterVolume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 WaterVolume状态
        '''</summary>
        Public Shared ReadOnly Property rsWaterVolumeState() As String
            Get
                Return ResourceManager.GetString("rsWaterVolumeState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 重量数据
        '''</summary>
        Public Shared ReadOnly Property rsWeightData() As String
            Get
                Return ResourceManager.GetString("rsWeightData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 WeightFlowType
        '''</summary>
        Public Shared ReadOnly Property rsWeightFlowForModbusReceive() As String
            Get
                Return ResourceManager.GetString("rsWeightFlowForModbusReceive", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 真空中的重量
        '''</summary>
        Public Shared ReadOnly Property rsWeightInAir() As String
            Get
                Return ResourceManager.GetString("rsWeightInAir", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 空气中称重
        '''</summary>
        Public Shared ReadOnly Property rsWeightInBook() As String
            Get
                Return ResourceManager.GetString("rsWeightInBook", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 液体中称重
        '''</summary>
        Public Shared ReadOnly Property rsWeightInVacuum() As String
            Get
                Return ResourceManager.GetString("rsWeightInVacuum", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐底径
        '''</summary>
        Public Shared ReadOnly Property rTankBottomDiameter() As String
            Get
                Return ResourceManager.GetString("rTankBottomDiameter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 HimsCalc 罐高度,\r\n18.527
        '''</summary>
        Public Shared ReadOnly Property rTankHeightByHimsCalc() As String
            Get
                Return ResourceManager.GetString("rTankHeightByHimsCalc", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 罐顶径
        '''</summary>
        Public Shared ReadOnly Property rTankTopDiameter() As String
            Get
                Return ResourceManager.GetString("rTankTopDiameter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为1时的起始温度,\r\n温度
        '''</summary>
        Public Shared ReadOnly Property rTemperatureBegin() As String
            Get
                Return ResourceManager.GetString("rTemperatureBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为0时的结束温度,\r\n温度
        '''</summary>
        Public Shared ReadOnly Property rTemperatureEnd() As String
            Get
                Return ResourceManager.GetString("rTemperatureEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为1时的起始总观测体积,\r\n总观测体积
        '''</summary>
        Public Shared ReadOnly Property rTGSVBegin() As String
            Get
                Return ResourceManager.GetString("rTGSVBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为0时的结束总观测体积,\r\n总观测体积
        '''</summary>
        Public Shared ReadOnly Property rTGSVEnd() As String
            Get
                Return ResourceManager.GetString("rTGSVEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 总观测体积状态
        '''</summary>
        Public Shared ReadOnly Property rTGSVState() As String
            Get
                Return ResourceManager.GetString("rTGSVState", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为1时的起始总测量体积,\r\n总测量体积
        '''</summary>
        Public Shared ReadOnly Property rTOVBegin() As String
            Get
                Return ResourceManager.GetString("rTOVBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐出入罐标识为0时的结束总测量体积,\r\n总测量体积
        '''</summary>
        Public Shared ReadOnly Property rTOVEnd() As String
            Get
                Return ResourceManager.GetString("rTOVEnd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 入罐
        '''</summary>
        Public Shared ReadOnly Property rTransferInto() As String
            Get
                Return ResourceManager.GetString("rTransferInto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 出罐
        '''</summary>
        Public Shared ReadOnly Property rTransferOut() As String
            Get
                Return ResourceManager.GetString("rTransferOut", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 使用最靠近那一点的值
        '''</summary>
        Public Shared ReadOnly Property rUseNearestValueWhenNoValue() As String
            Get
                Return ResourceManager.GetString("rUseNearestValueWhenNoValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 设置了对产品进行参考，密度采用产品的值,\r\n1.设置产品，采用产品密度;\r\n0.设置罐密度
        '''</summary>
        Public Shared ReadOnly Property rUseRefDensityWhenChemical() As String
            Get
                Return ResourceManager.GetString("rUseRefDensityWhenChemical", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 在HimsCalc中，是否采用简易算法
        '''</summary>
        Public Shared ReadOnly Property rUseSimplifiedHimsCalculation() As String
            Get
                Return ResourceManager.GetString("rUseSimplifiedHimsCalculation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 气相密度:,\r\n吨每立方米
        '''</summary>
        Public Shared ReadOnly Property rVaporPhaseDensity() As String
            Get
                Return ResourceManager.GetString("rVaporPhaseDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 更新说明
        '''</summary>
        Public Shared ReadOnly Property rVolumeTableUpdateDescription() As String
            Get
                Return ResourceManager.GetString("rVolumeTableUpdateDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 上传时间
        '''</summary>
        Public Shared ReadOnly Property rVolumeTableUpdateTime() As String
            Get
                Return ResourceManager.GetString("rVolumeTableUpdateTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 上传人
        '''</summary>
        Public Shared ReadOnly Property rVolumeTableUpdateUser() As String
            Get
                Return ResourceManager.GetString("rVolumeTableUpdateUser", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 版本
        '''</summary>
        Public Shared ReadOnly Property rVolumeTableVersion() As String
            Get
                Return ResourceManager.GetString("rVolumeTableVersion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐入罐标识为1时的起始水位,\r\n水位
        '''</summary>
        Public Shared ReadOnly Property rWaterLevelBegin() As String
            Get
                Return ResourceManager.GetString("rWaterLevelBegin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 油罐入罐标识为0时的结束水位,\r\n水位
        '''</summary>
        Public Shared ReadOnly Property rWaterLevelEnd() As String
            Get
                Return ResourceManager.GetString("rWaterLevelEnd", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
