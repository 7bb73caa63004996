' Describes gauge data entities through MEF metadata attributes and compares them by entity key.
' The base attribute holds the key, the value type and display titles. It builds titles from a
' resource type plus a chain of resource keys, joining the resolved strings with underscores. The
' Modbus subclass adds register addressing, repeat settings, defaults and supported function and
' data-type lists. Two static helpers turn an older-interface instance into this class, and the
' comparer treats entities whose keys differ only in letter case as equal. Because the title-key
' setter resolves strings straight away, mResourceType has to be set before mTitleResourceKeys.
Imports System.ComponentModel.Composition
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.TankMonitor.V1
<MetadataAttribute()>
<AttributeUsage(AttributeTargets.Class, Inherited:=True, AllowMultiple:=True)>
Public Class ATGaugeDataParseAttribute
    Inherits Attribute
    Implements IGaugeDataParseAttribute

    Public mResourceType As Type
    Public Property mEntityKey As String Implements IGaugeDataParseAttribute.mEntityKey
    ''' <summary>
    ''' With no title source given, the key itself serves as both the short title and the full
    ''' title.
    ''' </summary>
    Public Sub New(ByVal pEntityKey As String)
        mEntityKey = pEntityKey
        mTitle = pEntityKey
        mFullTitle = pEntityKey
    End Sub

    ''' <summary>
    ''' The title comes from resource key pTitleRSKey looked up on pType through ResourceHelper, and
    ''' the full title is set to the same text.
    ''' </summary>
    Public Sub New(ByVal pEntityKey As String, ByVal pTitleRSKey As String, ByVal pType As Type)
        mEntityKey = pEntityKey
        mResourceType = pType
        mTitle = ResourceHelper.replaceByRS(pType, pTitleRSKey, Nothing).mValue
        mFullTitle = mTitle
    End Sub

    Public Sub New(ByVal pEntityKey As String, ByVal pTitle As String)
        mEntityKey = pEntityKey
        mTitle = pTitle
        mFullTitle = mTitle
    End Sub

    <Obsolete("请使用带Type参数的New，此接口只兼容早期不带Type，新的实现类请不要使用")>
    Public Sub New(ByVal pEntityKey As String, ByVal pTitleResourceKeys As String())
        ' Setting mResourceType before mTitleResourceKeys matters: the keys setter calls
        ' parseTitleResourceKeys at once, and that lookup uses mResourceType, which would
        ' otherwise still be Nothing here.
        Me.New(pEntityKey)
        mResourceType = GetType(RSTankGaugeEntityTemp)
        mTitleResourceKeys = pTitleResourceKeys
    End Sub

    Public Sub New(ByVal pEntityKey As String, ByVal pTitleResourceKeys As String(), ByVal pType As Type)
        ' Titles first default to the key, then the same ordering rule applies; assigning the keys
        ' replaces mTitle and mFullTitle with the resolved text.
        Me.New(pEntityKey)
        mResourceType = pType
        mTitleResourceKeys = pTitleResourceKeys
    End Sub

    Public Sub New(ByVal pEntityKey As String, ByVal pValueType As EnumGaugeValueType)
        Me.New(pEntityKey)
        mValueType = pValueType
    End Sub

    Public Property mValueType() As EnumGaugeValueType Implements IGaugeDataParseAttribute.mValueType

    Public Property mFullTitle As String Implements IGaugeDataParseAttribute.mFullTitle

    Public Property mTitle As String Implements IGaugeDataParseAttribute.mTitle

    Public Property mImportLevel As Integer Implements IGaugeDataParseAttribute.mImportLevel

    Public ReadOnly Property realFullTitle As String Implements IGaugeDataParseAttribute.realFullTitle
        Get
            Return mFullTitle
        End Get
    End Property

    Public Function getRealFullTitle() As String
        Return mFullTitle
    End Function

    ''' <summary>
    ''' A positive level is put in front of the full title, e.g. level 2 and "Tank_Level" give
    ''' "2:Tank_Level"; zero or a negative level returns the plain full title.
    ''' </summary>
    Public ReadOnly Property mFullTitleWithLevel As String Implements IGaugeDataParseAttribute.mFullTitleWithLevel
        Get
            If mImportLevel > 0 Then
                Return $"{mImportLevel}:" & mFullTitle
            Else
                Return mFullTitle
            End If
        End Get
    End Property

    ''' <summary>
    ''' Each key is resolved against mResourceType in the resource culture, and the results are
    ''' joined with "_" into mFullTitle, while the last key's text becomes mTitle. For example, keys
    ''' {"A","B"} where "A" resolves to "Tank" and "B" finds nothing give mFullTitle "Tank_B" and
    ''' mTitle "B". A null or empty array leaves both titles unchanged.
    ''' </summary>
    Protected Sub parseTitleResourceKeys()
        If _TitleResourceKeys IsNot Nothing AndAlso _TitleResourceKeys.Count > 0 Then
            Dim lCheckCountSb As New System.Text.StringBuilder()
            For mSIndex = 0 To _TitleResourceKeys.Count - 1
                Dim lGaugeItemPRK = _TitleResourceKeys(mSIndex)
                Try
                    Dim ls = ResourceHelper.getStringFromResByTypeWithBeginRWR(mResourceType, lGaugeItemPRK,
                                                                               My.Resources.Resources.Culture)
                    ' A failed or empty lookup falls back to the raw key, so the title never loses
                    ' that segment.
                    If ls.isFalseOrNothing Or String.IsNullOrEmpty(ls.mValue) Then
                        lCheckCountSb.Append(lGaugeItemPRK)
                    Else
                        lCheckCountSb.Append(ls.mValue)
                    End If
                    If mSIndex < _TitleResourceKeys.Count - 1 Then
                        lCheckCountSb.Append("_")
                    Else
                        If ls.isFalseOrNothing Or String.IsNullOrEmpty(ls.mValue) Then
                            mTitle = lGaugeItemPRK
                        Else
                            mTitle = ls.mValue
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next
            mFullTitle = lCheckCountSb.ToString()
        End If
    End Sub

    Private _TitleResourceKeys As String()

    ''' <summary>
    ''' Assigning this property re-runs the title parse, so it overwrites any title set earlier,
    ''' including one set by a constructor.
    ''' </summary>
    Public Property mTitleResourceKeys() As String()
        Get
            Return _TitleResourceKeys
        End Get
        Set(ByVal pValue As String())
            _TitleResourceKeys = pValue
            parseTitleResourceKeys()
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so callers can check its contents without a
    ''' null test unless someone assigns Nothing.
    ''' </summary>
    Dim _SupportCIUName() As String = New String() {}

    Public Property mSupportCIUName As String() Implements IGaugeDataParseAttribute.mSupportCIUName
        Get
            Return _SupportCIUName
        End Get
        Set(pValue As String())
            _SupportCIUName = pValue
        End Set
    End Property

    Dim _RemarkInfo As String
    Public Property mRemarkInfo As String Implements IGaugeDataParseAttribute.mRemarkInfo
        Get
            Return _RemarkInfo
        End Get
        Set(pValue As String)
            _RemarkInfo = pValue
        End Set
    End Property
    ''' --------------------------------------------------
    ''' <summary>
    ''' 描述说明备注信息从资源的Rskey中通过GetString获取
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Public Property mRemarkRsKey As String
        Get
            Return _RemarkRsKey
        End Get
        Set(pValue As String)
            _RemarkRsKey = pValue
            ' The remark text is looked up on this assembly's own resource manager, not on
            ' mResourceType, and it replaces any mRemarkInfo set directly before.
            _RemarkInfo = My.Resources.Resources.ResourceManager.GetString(_RemarkRsKey, My.Resources.Resources.Culture)
        End Set
    End Property
    Private _RemarkRsKey As String

    Public Overrides Function ToString() As String
        Return getRealFullTitle()
    End Function
End Class

''' <summary>
''' Modbus-specific descriptor; AllowMultiple is False, so a class carries at most one, and each
''' constructor forwards to the matching base overload.
''' </summary>
<MetadataAttribute()>
<AttributeUsage(AttributeTargets.Class, Inherited:=True, AllowMultiple:=False)>
Public Class ATModbusGaugeDataReceiveEntityAttribute
    Inherits ATGaugeDataParseAttribute
    Implements IModbusGaugeDataParseAttribute
    Implements IModbusGaugeDataParseAttributeV1

    Public Sub New(ByVal pEntityKey As String)
        MyBase.New(pEntityKey)
        initDefault()
    End Sub
    <Obsolete("请使用带Type参数的New，此接口只兼容早期不带Type，新的实现类请不要使用")>
    Public Sub New(ByVal pEntityKey As String, ByVal pTitleResourceKeys As String())
        MyBase.New(pEntityKey, pTitleResourceKeys)
        initDefault()
    End Sub
    Public Sub New(ByVal pEntityKey As String, ByVal pTitleResourceKeys As String(), ByVal pType As Type)
        MyBase.New(pEntityKey, pTitleResourceKeys, pType)
        initDefault()
    End Sub
    Public Sub New(ByVal pEntityKey As String, ByVal pTitle As String, ByVal pType As Type)
        MyBase.New(pEntityKey, pTitle, pType)
        initDefault()
    End Sub

    Public Sub New(ByVal pEntityKey As String, ByVal pTitle As String)
        MyBase.New(pEntityKey, pTitle)
        initDefault()
    End Sub

    Public Sub New(ByVal pEntityKey As String, ByVal pValueType As EnumGaugeValueType)
        MyBase.New(pEntityKey, pValueType)
        initDefault()
        mValueType = pValueType
    End Sub

    Private Sub initDefault()

    End Sub

    Public Property mDisableUserDefind As Boolean Implements IModbusGaugeDataParseAttribute.mDisableUserDefind
    Public Property mHideInLTDConfigView As Boolean Implements IModbusGaugeDataParseAttribute.mHideInLTDConfigView
    Public Property mExecuteCommand As String Implements IModbusGaugeDataParseAttribute.mExecuteCommand
    Public Property mExcludeFromCycle As Boolean Implements IModbusGaugeDataParseAttribute.mExcludeFromCycle

    Public Property mRepeat As Boolean Implements IModbusGaugeDataParseAttribute.mRepeat
    Public Property mRepeatNumber As Integer Implements IModbusGaugeDataParseAttribute.mRepeatNumber
    Public Property mRepeatIncrement As Integer Implements IModbusGaugeDataParseAttribute.mRepeatIncrement
    Public Property mRepeatKey As String Implements IModbusGaugeDataParseAttribute.mRepeatKey

    Public Property mAddress As Integer Implements IModbusGaugeDataParseAttribute.mAddress
    Public Property mAbsouluteAddress As Integer Implements IModbusGaugeDataParseAttribute.mAbsouluteAddress
    Public Property mIsRelationAddress As Boolean Implements IModbusGaugeDataParseAttribute.mIsRelationAddress
    Public Property mStartAddress As Integer Implements IModbusGaugeDataParseAttribute.mStartAddress
    Public Property mAddressIntervalByGauge As Integer Implements IModbusGaugeDataParseAttribute.mAddressIntervalByGauge

    Public Property mSupportGaugeClass() As EnumGaugeClass() = New EnumGaugeClass() {} Implements IModbusGaugeDataParseAttribute.mSupportGaugeClass
    Public Property mSupportModbusFunction() As EMModbusFunction() = New EMModbusFunction() {} Implements IModbusGaugeDataParseAttribute.mSupportModbusFunction
    ''' --------------------------------------------------
    ''' <summary>
    ''' 是否支持写入
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Public Function supportWrite() As Boolean Implements IModbusGaugeDataParseAttribute.supportWrite

        ' Checks only for the two read function codes listed; any other entries in
        ' mSupportModbusFunction do not affect the result.
        If (mSupportModbusFunction.Contains(EMModbusFunction.Read_Coil_Status) OrElse
                mSupportModbusFunction.Contains(EMModbusFunction.Read_Multiple_Holding_Registers)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Property mSupportDataType() As EMModbusDataType() = New EMModbusDataType() {} Implements IModbusGaugeDataParseAttribute.mSupportDataType

    ''' --------------------------------------------------
    ''' <summary>
    '''
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>true=float,doubl等类型的需要2个Address定位的类型</remarks>
    ''' --------------------------------------------------
    Public Function supportFloat() As Boolean Implements IModbusGaugeDataParseAttribute.supportFloat
        ' True when either register-reading function is listed; per the remark, these are the
        ' types that span two addresses, such as float or double.
        If mSupportModbusFunction.Contains(EMModbusFunction.Read_Multiple_Holding_Registers) OrElse
                mSupportModbusFunction.Contains(EMModbusFunction.Read_Input_Registers) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Property mRegisterNumber As Integer Implements IModbusGaugeDataParseAttribute.mRegisterNumber
    Public Property mDefaultScaling As String Implements IModbusGaugeDataParseAttribute.mDefaultScaling
    Public Property mDefaultOffset As String Implements IModbusGaugeDataParseAttribute.mDefaultOffset
    Public Property mDefaultMin As String Implements IModbusGaugeDataParseAttribute.mDefaultMin
    Public Property mDefaultMax As String Implements IModbusGaugeDataParseAttribute.mDefaultMax

    ''' <summary>
    ''' 新版本的实体中，加载时出现了同一设备会出现重複KEY的情况，因此这里去掉重複項，保证取第一个，
    ''' 
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetHashCode() As Integer
        Return mEntityKey.GetHashCode()
    End Function

    ''' <summary>
    ''' 为了兼容，使用 V0版本的接口进行初始化
    ''' </summary>
    ''' <param name="pSource"></param>
    ''' <returns></returns>
    Public Shared Function createFromIModbusGaugeDataParseAttributeV0(ByVal pSource As IModbusGaugeDataParseAttribute) As SuccessFailResult(Of ATModbusGaugeDataReceiveEntityAttribute)
        If pSource Is Nothing Then
            Return SuccessFailResult(Of ATModbusGaugeDataReceiveEntityAttribute).createFail("pSource is nothing")
        End If
        Return SuccessFailResult(Of ATModbusGaugeDataReceiveEntityAttribute).createSuccess(
            New ATModbusGaugeDataReceiveEntityAttribute(pSource.mEntityKey) With {
                .mAddress = pSource.mAddress,
                .mAbsouluteAddress = pSource.mAbsouluteAddress,
                .mAddressIntervalByGauge = pSource.mAddressIntervalByGauge,
                .mDefaultMax = pSource.mDefaultMax,
                .mDefaultMin = pSource.mDefaultMin,
                .mDefaultOffset = pSource.mDefaultOffset,
                .mDefaultScaling = pSource.mDefaultScaling,
                .mDisableUserDefind = pSource.mDisableUserDefind,
                .mExecuteCommand = pSource.mExecuteCommand,
                .mExcludeFromCycle = pSource.mExcludeFromCycle,
                .mHideInLTDConfigView = pSource.mHideInLTDConfigView,
                .mIsRelationAddress = pSource.mIsRelationAddress,
                .mRegisterNumber = pSource.mRegisterNumber,
                .mRepeat = pSource.mRepeat,
                .mRepeatIncrement = pSource.mRepeatIncrement,
                .mRepeatKey = "",
                .mRepeatNumber = pSource.mRepeatNumber,
                .mStartAddress = pSource.mStartAddress,
                .mSupportDataType = pSource.mSupportDataType,
                .mSupportGaugeClass = pSource.mSupportGaugeClass,
                .mSupportModbusFunction = pSource.mSupportModbusFunction,
                .mValueType = pSource.mValueType
            }
        )
    End Function

    ''' <summary>
    ''' 只处理跟接口继承关系的可以向下转化的对象
    ''' </summary>
    ''' <param name="pSource"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function adapterV0ToV1(ByVal pSource As IModbusGaugeDataParseAttribute) As SuccessFailResult(Of IModbusGaugeDataParseAttributeV1)
        Try
            Return SuccessFailResult(Of IModbusGaugeDataParseAttributeV1).createSuccess(
                createFromIModbusGaugeDataParseAttributeV0(pSource).throwIfFalseOrNothing().mValue)
        Catch ex As Exception
            Return SuccessFailResult(Of IModbusGaugeDataParseAttributeV1).createExceptionFail(ex)
        End Try
    End Function
End Class

''' <summary>
''' Keys are compared with case ignored in the current culture, so "TankLevel" and "tanklevel" count
''' as the same entity; a Nothing argument throws on the key access.
''' </summary>
Public Class GaugeModbusEntityCompare
    Implements IEqualityComparer(Of IModbusGaugeDataParseAttributeV1)

    Public Overloads Function Equals(x As IModbusGaugeDataParseAttributeV1, y As IModbusGaugeDataParseAttributeV1) As Boolean Implements IEqualityComparer(Of IModbusGaugeDataParseAttributeV1).Equals
        If String.Compare(x.mEntityKey, y.mEntityKey, True) = 0 Then
            Return True
        End If
        Return False
    End Function

    Public Overloads Function GetHashCode(obj As IModbusGaugeDataParseAttributeV1) As Integer Implements IEqualityComparer(Of IModbusGaugeDataParseAttributeV1).GetHashCode
        ' Uses the same case-insensitive current-culture rule as Equals, so keys that compare
        ' equal also hash equally, which hash-based collections and Distinct rely on.
        Return StringComparer.CurrentCultureIgnoreCase.GetHashCode(obj.mEntityKey)
    End Function
End Class
