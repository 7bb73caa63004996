Imports Lorvinix.DBProxy.DBArmor
Imports System.Data.SqlClient
Imports System.Drawing
Imports DalnoLix.Contracts.TankMonitor
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports System.Reflection
Imports Newtonsoft.Json
Imports Lorvinix.DBProxy
Imports DalnoLix.Entity.My.Resources
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType
<Serializable, JsonObject(MemberSerialization.OptIn)>
Public Class EBShellTemAlarmConfig
    Inherits ExtendBase

    Public Sub New()
        mHHColor = Color.Red
        mHColor = Color.Red
        mLColor = Color.Red
        mLLColor = Color.Red
        mDiffColor = Color.Red
        mHDiffColor = Color.Red
    End Sub

    ''' <summary>
    ''' 温度HH
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rHHAlarm)), JsonProperty> Public Property mHH As Double?

    ''' <summary>
    ''' 温度H
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rHAlarm)), JsonProperty> Public Property mH As Double?

    ''' <summary>
    ''' 温度L
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rLAlarm)), JsonProperty> Public Property mL As Double?

    ''' <summary>
    ''' 温度LL
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rLLAlarm)), JsonProperty> Public Property mLL As Double?

    ''' <summary>
    ''' 温度偏差
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rDeviationAlarm)), JsonProperty> Public Property mDiff As Double?

    ''' <summary>
    ''' 温度偏差
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rHDeviationAlarm)), JsonProperty> Public Property mHDiff As Double?

    ''' <summary>
    ''' 温度HH是否启用
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rEnableHHAlarm)), JsonProperty> Public Property mHHEnable As Boolean

    ''' <summary>
    ''' 温度H是否启用
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rEnableHAlarm)), JsonProperty> Public Property mHEnable As Boolean

    ''' <summary>
    ''' 温度L是否启用
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rEnableLAlarm)), JsonProperty> Public Property mLEnable As Boolean

    ''' <summary>
    ''' 温度LL是否启用
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rEnableLLAlarm)), JsonProperty> Public Property mLLEnable As Boolean

    ''' <summary>
    ''' 温度偏差是否启用
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rEnableDAlarm)), JsonProperty> Public Property mDiffEnable As Boolean

    ''' <summary>
    ''' 温度偏差是否启用
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rEnableHDAlarm)), JsonProperty> Public Property mHDiffEnable As Boolean

    ''' <summary>
    ''' 温度HH报警显示颜色
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rHHAColor)), JsonProperty> Public Property mHHColor As Color

    ''' <summary>
    ''' 温度H报警显示颜色
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rHAColor)), JsonProperty> Public Property mHColor As Color

    ''' <summary>
    ''' 温度L报警显示颜色
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rLAColor)), JsonProperty> Public Property mLColor As Color

    ''' <summary>
    ''' 温度LL报警显示颜色
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rLLAColor)), JsonProperty> Public Property mLLColor As Color

    ''' <summary>
    ''' 温度偏差报警显示颜色
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rDAColor)), JsonProperty> Public Property mDiffColor As Color

    ''' <summary>
    ''' 温度偏差报警显示颜色
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rHDAColor)), JsonProperty> Public Property mHDiffColor As Color

End Class
''' <summary>
''' 默认数据类型检查
''' </summary>
<DBTable("TM_Config_Rang", True, "")>
Public Class ETRangConfig
    Inherits EntityBase
    Implements ICloneable, DalnoLix.Contracts.Models.IETRangConfig

    <DBField> Public Overrides Property mGID As Guid Implements DalnoLix.Contracts.Models.IETRangConfig.Gid

    ''' <summary>
    ''' 关联的设备
    ''' </summary>
    Public Property fObjectGID As Guid Implements DalnoLix.Contracts.Models.IETRangConfig.fObjectGID

    ''' <summary>
    ''' 对象类型
    ''' </summary>
    <DBField, DBIndex(True), DBCondition("fObject", CompareType.Equal)> Public Property fObjectType As EMObjectType

    ''' <summary>
    ''' 表计类型
    ''' </summary>
    <DBField> Public Property fGaugeType As EnumGaugeClass

    ''' <summary>
    ''' 参数Key
    ''' </summary>
    Public Property fKey As String Implements DalnoLix.Contracts.Models.IETRangConfig.fKey

    ''' <summary>
    ''' 量程最小
    ''' </summary>
    Public Property fMin As Decimal? Implements DalnoLix.Contracts.Models.IETRangConfig.fMin

    ''' <summary>
    ''' 量程最小(安全)
    ''' </summary>
    Public Property fSafeMin As Decimal? Implements DalnoLix.Contracts.Models.IETRangConfig.fSafeMin

    ''' <summary>
    ''' 量程最大
    ''' </summary>
    Public Property fMax As Decimal? Implements DalnoLix.Contracts.Models.IETRangConfig.fMax

    ''' <summary>
    ''' 量程最大(安全)
    ''' </summary>
    Public Property fSafeMax As Decimal? Implements DalnoLix.Contracts.Models.IETRangConfig.fSafeMax

    ''' <summary>
    ''' 量程单位
    ''' </summary>
    <DBField> Public Property fUnitClass As EMUnitClass

    ''' <summary>
    ''' 是否导入数据
    ''' </summary>
    Public Property fIsImportData As Boolean Implements DalnoLix.Contracts.Models.IETRangConfig.fIsImportData

    ''' <summary>
    ''' 超时时间 S
    ''' </summary>
    Public Property fOverTime As Integer? Implements DalnoLix.Contracts.Models.IETRangConfig.fOverTime

    ''' <summary>
    ''' 最后保存时间
    ''' </summary>
    Public Property mLastTime As DateTime Implements DalnoLix.Contracts.Models.IETRangConfig.mLastTime

    ''' <summary>
    ''' 最后保存用户GID
    ''' </summary>
    Public Property mLastUser As String Implements DalnoLix.Contracts.Models.IETRangConfig.mLastUser

    ''' <summary>
    ''' 备注
    ''' </summary>
    Public Property mRemark As String Implements DalnoLix.Contracts.Models.IETRangConfig.mRemark

    Private ReadOnly Property fGaugeType1 As Integer Implements Contracts.Models.IETRangConfig.fGaugeType
        Get
            Return fGaugeType
        End Get
    End Property

    Private ReadOnly Property fObjectType1 As Integer Implements Contracts.Models.IETRangConfig.fObjectType
        Get
            Return fObjectType
        End Get
    End Property

    Private ReadOnly Property IETRangConfig_fUnitClass As Integer Implements Contracts.Models.IETRangConfig.fUnitClass
        Get
            Return Me.fUnitClass
        End Get
    End Property

    Public Function Clone() As Object Implements ICloneable.Clone
        Dim oTemp = New ETRangConfig
        Me.copyTo(oTemp, GetType(ETRangConfig), False, False)
        Return oTemp
    End Function
End Class

''' <summary>
''' 表计数据类型标签
''' </summary>
<AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property, Inherited:=True, AllowMultiple:=True)>
Public Class GaugeDataAttribute
    Inherits Attribute
    Public mText As String
    Public mName As String
    Public mValueType As EnumGaugeValueType
    Public mNotSupportProtocol() As EnumProtocolType
    Public mSupportGaugeClass As EnumGaugeClass
    Public mActiveTypeFormat As String
    Public mExecuteCommand As String
    Public mIsExtend As Boolean
    Public mExtendKey As String
    Public Function getName(pProperty As PropertyInfo) As String
        If String.IsNullOrEmpty(Me.mName) Then
            Return pProperty.Name
        Else
            Return Me.mName
        End If
    End Function
    Public Property mSupportModbusFunction() As EMModbusFunction() = {}
    Public mRepeat As Boolean
    Public mRepeatIncrement As Integer
    Public mRepeatKey As String = String.Empty
    Public Property mNotShowInConfig As Boolean
    Public mRepeatNumber As Integer
    Public Sub New(pText As String, pValueType As EnumGaugeValueType)
        Me.mText = (ResourceHelper.replaceByRS(GetType(RSTankGaugeEntity), pText, Nothing)).mValue
        Me.mValueType = pValueType
    End Sub

    Public Sub New(pText As String, pName As String, Optional pValueType As EnumGaugeValueType = EnumGaugeValueType.NONE)
        Me.New(pText, pValueType)
        Me.mName = pName
    End Sub

    Public Sub New(pText As String, pName As String, pValueType As EnumGaugeValueType, pReadCommand As String)
        Me.New(pText, pName, pValueType)
        Me.mExecuteCommand = pReadCommand
    End Sub

    Public Sub New(pText As String, pValueType As EnumGaugeValueType, pReadCommand As String)
        Me.New(pText, pValueType)
        Me.mExecuteCommand = pReadCommand
    End Sub

    Public Shared Function searchAndHandleGaugeDataType(pType As Type, pValueObject As Object(), pHandle As Func(Of Type, PropertyInfo, GaugeDataAttribute, Object(), NextStepResult)) As SuccessFailResult(Of GaugeDataAttribute)
        Dim oProperties = pType.GetProperties
        If oProperties.Length = 0 Then
            Return SuccessFailResult(Of GaugeDataAttribute).createFailResult(RSTankGaugeEntity.rSearchObjectNoValidAttr)
        End If
        For Each oProperty In oProperties
            Dim oTemp As GaugeDataAttribute
            If oProperty.IsDefined(GetType(GaugeDataAttribute), True) Then
                Dim oAttributes = System.Attribute.GetCustomAttributes(oProperty, GetType(GaugeDataAttribute))
                If oAttributes.Length > 0 Then
                    For Each oAttribute In oAttributes
                        oTemp = DirectCast(oAttribute, GaugeDataAttribute)
                        If (oTemp IsNot Nothing AndAlso pHandle IsNot Nothing) Then
                            Dim oHandleResult = pHandle.Invoke(pType, oProperty, oTemp, pValueObject)
                            If oHandleResult IsNot Nothing AndAlso oHandleResult.mResult = EMEndContinue.resultEnd Then
                                Return oHandleResult.toSuccessFailResult(oTemp)
                            End If
                        End If
                    Next
                End If
            End If
        Next
        Return SuccessFailResult(Of GaugeDataAttribute).createFailResult(RSTankGaugeEntity.rNotFoundOrNotProcessed)
    End Function

    Public Shared Function searchAndHandleGaugeDataType(pType As Type, pPropertyName As String, pValueObject As Object(), pHandle As Func(Of Type, PropertyInfo, GaugeDataAttribute, Object(), NextStepResult)) As SuccessFailResult(Of GaugeDataAttribute)
        Dim oProperties = pType.GetProperties
        If oProperties.Length = 0 Then
            Return SuccessFailResult(Of GaugeDataAttribute).createFailResult(RSTankGaugeEntity.rSearchObjectNoValidAttr)
        End If
        Dim oProperty = pType.GetProperty(pPropertyName)
        If oProperty Is Nothing Then
            Return SuccessFailResult(Of GaugeDataAttribute).createFailResult(RSTankGaugeEntity.rNotExistConfigField)
        Else
            If (oProperty.IsDefined(GetType(GaugeDataAttribute), True)) Then
                Dim oAttributes = System.Attribute.GetCustomAttributes(oProperty, GetType(GaugeDataAttribute))
                If oAttributes.Length > 0 Then
                    For Each oAttribute In oAttributes
                        Dim oSet = DirectCast(oAttribute, GaugeDataAttribute)
                        If (oSet IsNot Nothing) Then
                            Dim oHandleResult = pHandle.Invoke(pType, oProperty, oSet, pValueObject)
                            If oHandleResult.mResult = EMEndContinue.resultEnd Then
                                If oHandleResult.mStatus = EMSuccessFail.resultFail Then
                                    Return New SuccessFailResult(Of GaugeDataAttribute)(EMSuccessFail.resultFail, oHandleResult.mInfo)
                                Else
                                    Return New SuccessFailResult(Of GaugeDataAttribute)(EMSuccessFail.resultSuccess, oSet)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Return SuccessFailResult(Of GaugeDataAttribute).createFailResult(RSTankGaugeEntity.rNotFoundOrNotProcessed)
    End Function

    Public Shared Function searchAndHandleGaugeDataTypeV2(pType As Type, pValueObject As Object(), pHandle As Func(Of Type, PropertyInfo, GaugeDataAttribute, Object(), SuccessFailResult)) As SuccessFailResult
        Dim oProperties = pType.GetProperties
        If oProperties.Length = 0 Then
            Return SuccessFailResult.createDoNothing(RSTankGaugeEntity.rSearchObjectNoValidAttr)
        End If
        Dim oHandleResult As SuccessFailResult = Nothing
        For Each oProperty In oProperties
            Dim oTemp As GaugeDataAttribute
            If oProperty.IsDefined(GetType(GaugeDataAttribute), True) Then
                Dim oAttributes = System.Attribute.GetCustomAttributes(oProperty, GetType(GaugeDataAttribute))
                If oAttributes.Length > 0 Then
                    For Each oAttribute In oAttributes
                        oTemp = DirectCast(oAttribute, GaugeDataAttribute)
                        If (oTemp IsNot Nothing AndAlso pHandle IsNot Nothing) Then
                            oHandleResult = pHandle.Invoke(pType, oProperty, oTemp, pValueObject)
                            If oHandleResult IsNot Nothing Then
                                If oHandleResult.isTrue Then
                                    If oHandleResult.isEndNext Then
                                        Return oHandleResult
                                    End If
                                ElseIf oHandleResult.isFalse Then
                                    Return oHandleResult
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
        If oHandleResult Is Nothing Then
            Return SuccessFailResult.createDoNothing(RSTankGaugeEntity.rNotFoundOrNotProcessed)
        End If
        Return oHandleResult
    End Function

    Public Shared Function searchAndHandleGaugeDataType2(pType As Type, pPropertyName As String, pValueObject As Object(), pHandle As Func(Of Type, PropertyInfo, GaugeDataAttribute, Object(), SuccessFailResult)) As SuccessFailResult
        Dim oProperties = pType.GetProperties
        If oProperties.Length = 0 Then
            Return SuccessFailResult.createDoNothing(RSTankGaugeEntity.rSearchObjectNoValidAttr)
        End If
        Dim oProperty = pType.GetProperty(pPropertyName)
        If oProperty Is Nothing Then
            Return SuccessFailResult.createDoNothing(RSTankGaugeEntity.rNotExistConfigField)
        Else
            Dim oHandleResult As SuccessFailResult = Nothing
            If (oProperty.IsDefined(GetType(GaugeDataAttribute), True)) Then
                Dim oAttributes = System.Attribute.GetCustomAttributes(oProperty, GetType(GaugeDataAttribute))
                If oAttributes.Length > 0 Then
                    For Each oAttribute In oAttributes
                        Dim oSet = DirectCast(oAttribute, GaugeDataAttribute)
                        If (oSet IsNot Nothing) Then
                            oHandleResult = pHandle.Invoke(pType, oProperty, oSet, pValueObject)
                            If oHandleResult.isTrue Then
                                If oHandleResult.isEndNext Then
                                    Return oHandleResult
                                End If
                            ElseIf oHandleResult.isFalse Then
                                Return oHandleResult
                            End If
                        End If
                    Next
                End If
            End If
            If oHandleResult Is Nothing Then
                Return SuccessFailResult.createDoNothing(RSTankGaugeEntity.rNotFoundOrNotProcessed)
            End If
            Return oHandleResult
        End If
    End Function

End Class
