' Describes one Modbus read request setting (table TM_ModbusRequest_Config): the object it belongs
' to, function code, address, data type, scaling and repeat layout, plus the value read back.
' Persisted fields sit on the class, while title, unit conversion id, cycle flags and the creation
' flag live on the inner extend object reached through mInnerExtend. Most setters call
' autoChangeRowStateInEdit so that edits mark the row for saving. The read value reaches gauges
' through the IGaugeDataValueAgent converters, and items sort by function code and address through
' CompareTo or the shared ModbusItemComparer.
Imports Lorvinix.DBProxy.DBArmor

Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports System.ComponentModel

<DBTable("TM_ModbusRequest_Config", True)>
Public Class ModbusItem
	Inherits EntityFixedNameInnerExtendAbleBase(Of ModbusItemExtend)
	Implements ICloneable,
				IComparable(Of ModbusItem),
		IGaugeDataValueAgent

    Private Shared _Comparer As ModbusItemComparer
    Public Shared ReadOnly Property Comparer As ModbusItemComparer
        Get
            ' The comparer is built on the first read and the same instance is handed out
            ' afterward.
            If _Comparer Is Nothing Then
                _Comparer = New ModbusItemComparer
            End If
            Return _Comparer
        End Get
    End Property
    ''' <summary>
    ''' Mixes object GID, function code and, when present, field name by XOR, the same three parts
    ''' ModbusItemComparer.Equals compares. A Nothing or empty field takes the same branch, matching
    ''' Equals, which treats the two as equal.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        If String.IsNullOrEmpty(mModbusField) = True Then
            Return mObjGID.GetHashCode Xor mModbusFunction.GetHashCode
        Else
            Return mObjGID.GetHashCode Xor mModbusField.GetHashCode Xor mModbusFunction.GetHashCode
        End If
    End Function
    <DBField, DBKey>
    Public Property fGID As Guid
        Get
            ' The key is stored in the base class field mGID, not in a field of this class.
            Return MyBase.mGID
        End Get
        Set(ByVal value As Guid)
            MyBase.mGID = value
        End Set
    End Property
    Private _objGid As Guid
	''' <summary>對象GID(Tank, etc)</summary>
    <DBCondition("Object"), DBField("fObjectGID"), DBCondition("checkOne")>
    Public Property mObjGID As Guid
        Get
            Return _objGid
        End Get
        Set(ByVal value As Guid)
            _objGid = value
            autoChangeRowStateInEdit()
        End Set
    End Property

	''' <summary>Modbus的欄位(FieldName)</summary>
    <DBField("fDataField"), DBCondition("checkOne")>
    Public Property mModbusField As String
        Get
            Return _modbusField
        End Get
        Set(value As String)
            _modbusField = value
            autoChangeRowStateInEdit()
        End Set
    End Property
    Private _modbusField As String

    <DBField>
    Public Property fExecuteCommand As String

    <DBField>
    Public Property fExtendGID As Guid?

	''' <summary>Modbus的功能碼</summary>
    <DBIndexAttribute(), DBField("fFunctionCode"), DBCondition("checkOne")>
    Public Property mModbusFunction As EMModbusFunction
        Get
            Return _modbusFunction
        End Get
        Set(value As EMModbusFunction)
            _modbusFunction = value
            autoChangeRowStateInEdit()
        End Set
    End Property
    Private _modbusFunction As EMModbusFunction = EMModbusFunction.ReadInputRegister_04

	''' <summary>Modbus的位移地址</summary>
    <DBIndexAttribute(), DBField("fValueAddress"), DBCondition("checkOne")>
    Public Property mValueAddress As Int32
        Get
            Return _valueAddress
        End Get
        Set(value As Int32)
            _valueAddress = value
            autoChangeRowStateInEdit()
        End Set
    End Property

    <DBField("fOffset")>
    Public Property mOffset As Integer = 0
    Private _valueAddress As Int32

	''' <summary>資料型態</summary> 
	<DBField("fDataType")>
    Public Property mDataType As EMModbusDataType
        Get
            Return _dataType
        End Get
        Set(value As EMModbusDataType)
            _dataType = value
            autoChangeRowStateInEdit()
        End Set
    End Property
    Private _dataType As EMModbusDataType

    ''' <summary> Used for quantity of 64 bits condition </summary>
    <DBField("fPrecision")>
    Public Property mPrecision As Decimal
        Get
            Return _precision
        End Get
        Set(value As Decimal)
            _precision = value
            autoChangeRowStateInEdit()
        End Set
    End Property
    Private _precision As Decimal

    ''' <summary>單位轉換因子 （靠度）</summary>
    <DBField("fUnitAdjust")>
    Public Property mUnitAdjust As Double
        Get
            Return _unitAdjust
        End Get
        Set(value As Double)
            _unitAdjust = value
            autoChangeRowStateInEdit()
        End Set
    End Property
    Private _unitAdjust As Double


    Public Property mUnitConvertID As Integer
        Get
            ' Unit conversion, title, cycle and creation flags are read and written on the inner
            ' extend object, not as columns of this table.
            Return mInnerExtend.mUnitConvertID
        End Get
        Set(value As Integer)
            If mInnerExtend.mUnitConvertID <> value Then
                mInnerExtend.mUnitConvertID = value
                '清除單位換算的Offset.....還是有的話應當通知使用者？USER要知道啊....
                _unitAdjust = 0
                autoChangeRowStateInEdit()
            End If
        End Set
    End Property
    Public Property mTitle As String
        Get
            Return mInnerExtend.mTitle
        End Get
        Set(value As String)
            ' IsNot compares references, so an equal string held in a different instance still
            ' counts as a change and marks the row.
            If mInnerExtend.mTitle IsNot value Then
                mInnerExtend.mTitle = value
                autoChangeRowStateInEdit()
            End If

        End Set
    End Property
    Public Property mExcludeFromCycle As Boolean
        Get
            Return mInnerExtend.mExcludeFromCycle
        End Get
        Set(value As Boolean)
            If mInnerExtend.mExcludeFromCycle <> value Then
                mInnerExtend.mExcludeFromCycle = value
                autoChangeRowStateInEdit()
            End If
        End Set
    End Property

    Public Property mCycle As Boolean
        Get
            ' An excluded item reports False whatever the stored flag is. The setter still stores
            ' the flag, so it shows again once exclusion is cleared.
            Return If(mExcludeFromCycle = True, False, mInnerExtend.mCycle)
        End Get
        Set(value As Boolean)
            If mInnerExtend.mCycle <> value Then
                mInnerExtend.mCycle = value
                autoChangeRowStateInEdit()
            End If
        End Set
    End Property

    Public Property mCreateFromEntityDefind As Boolean
        Get
            Return mInnerExtend.mCreateFromEntityDefind
        End Get
        Set(value As Boolean)
            If mInnerExtend.mCreateFromEntityDefind <> value Then
                mInnerExtend.mCreateFromEntityDefind = value
                autoChangeRowStateInEdit()
            End If
        End Set
    End Property
    ''' <summary>
    ''' 從設備或VM讀回來的數值，這是一個非序列化的屬性
    ''' </summary>
    Public Property mReadValue As Object
        Get
            Return _value
        End Get
        Set(value As Object)
            _value = value
            ' Storing a read value also marks the row edited, the same as a change of setting.
            autoChangeRowStateInEdit()
        End Set
    End Property
    Private _value As Object
	''' <summary>執行優先權</summary>
	''' <remarks>1最高優先，數字越大優先權越低</remarks>
    <DBField("fPriority")>
    Public Property mPriority As Integer
    Private _IntervalCounter As Int32 = 0
    ''' <summary>
    ''' Priority 1 passes every call. For priority N the counter counts up to N, then resets, so the
    ''' call passes once in every N calls; for priority 3 the calls give False, False, True and
    ''' repeat. A priority of 0 or less passes every call, because the counter of 1 already reaches
    ''' it.
    ''' </summary>
    Public Function haveRunPriority() As Boolean
        If mPriority = 1 Then
            Return True
        End If

        _IntervalCounter += 1
        If _IntervalCounter >= mPriority Then
            _IntervalCounter = 0
            Return True
        End If

        Return False
    End Function

    Public Function findByGID(pItem As ModbusItem) As Boolean
        ' Matches on fGID alone; no other field is looked at.
        If pItem.fGID = Me.fGID Then
            Return True
        Else
            Return False
        End If
    End Function

	<DBField("fRemark", 100, mAllowNull:=True)>
	Public Property mRemark As String
        Get
            Return _Remark
        End Get
        Set(value As String)
            _Remark = value
            autoChangeRowStateInEdit()
        End Set
    End Property
    Private _Remark As String = String.Empty

    ''' <summary>記錄更新的使用者，一般是視窗名稱,資料來源是多變的，需保留原來的值</summary>
	<DBField("fLaster", 50)>
	Public Property mLastUser As String
    ''' <summary>記錄更新的時間</summary>
    ''' <remarks>一般在DBProxy才處理更新時間，但是有些資料需在Client及時看到結果，故也在Client先預設處理，但要保留資料的主要是DBProxy的時間</remarks>
    <DBField("fLasteTime")>
    Public Property mLastTime As Date?

    ''' <summary>是否為陣列類型</summary>
    <DBField("fRepeat")>
    Public Property mRepeat As Boolean
    ''' <summary>累計數</summary>
    <DBField("fRepeatIncrement")>
    Public Property mRepeatIncrement As Int32

    ''' <summary>
    ''' Not copied by cloneTo.
    ''' </summary>
    Public Property mRepeatKey As String
    ''' <summary>
    ''' A plain field with no DBField attribute; getArrayIndex returns it as the current group
    ''' index.
    ''' </summary>
    Public mRepeatIndex As Int32 '目前重複到第幾組
    ''' <summary>重複次數</summary>
    <DBField("fRepeatNumber")>
    Public Property mRepeatNumber As Int32

    <DBField("fMin")>
    Public Property fMin As Decimal?

    <DBField("fMax")>
    Public Property fMax As Decimal?

    Public Overloads Function Clone() As Object Implements ICloneable.Clone
        ' Builds a new item and fills it through cloneTo, so both copies share the same fGID.
        Dim obj As New ModbusItem
        cloneTo(obj)
        Return obj
    End Function
    Public Overloads Sub cloneTo(pClone As ModbusItem)
        ' Each assignment goes through the target's setters, most of which mark the target row
        ' edited along the way.
        pClone.fGID = Me.fGID
        pClone.mObjGID = Me.mObjGID
        pClone.mModbusField = Me.mModbusField
        pClone.fExecuteCommand = Me.fExecuteCommand
        pClone.fExtendGID = Me.fExtendGID
        pClone.mModbusFunction = Me.mModbusFunction
        pClone.mValueAddress = Me.mValueAddress
        pClone.mDataType = Me.mDataType
        pClone.mPrecision = Me.mPrecision
        pClone.mUnitAdjust = Me.mUnitAdjust
        pClone.mRemark = Me.mRemark
        pClone.mLastUser = Me.mLastUser
        pClone.mLastTime = Me.mLastTime
        pClone.mReadValue = Me.mReadValue
        pClone.mPriority = Me.mPriority
        pClone.mOffset = Me.mOffset
        pClone.mRepeat = Me.mRepeat
        pClone.mRepeatIncrement = Me.mRepeatIncrement
        pClone.mRepeatIndex = Me.mRepeatIndex
        pClone.mRepeatNumber = Me.mRepeatNumber
        pClone.fMax = Me.fMax
        pClone.fMin = Me.fMin
        With pClone
            ' The extend values are written straight to the target's inner extend, so the unit
            ' conversion setter's reset of mUnitAdjust is not triggered and the copied factor
            ' stays.
            .mInnerExtend.mCreateFromEntityDefind = Me.mInnerExtend.mCreateFromEntityDefind
            .mInnerExtend.mExcludeFromCycle = Me.mInnerExtend.mExcludeFromCycle
            .mInnerExtend.mUnitConvertID = Me.mInnerExtend.mUnitConvertID
            .mInnerExtend.mCycle = Me.mInnerExtend.mCycle
            .mInnerExtend.mTitle = Me.mInnerExtend.mTitle
            .mRowIndex = Me.mRowIndex
            ' Set last, so the source row state replaces whatever state the setters above left on
            ' the target.
            .mRowState = Me.mRowState
        End With
    End Sub
    ''' <summary>
    ''' Orders by function code, then by address; object GID, field and offset are not looked at, so
    ''' two items of different objects with the same function and address give 0. For example,
    ''' function 04 at address 10 against function 03 at address 99 gives 1.
    ''' </summary>
    Public Function CompareTo(other As ModbusItem) As Integer Implements IComparable(Of ModbusItem).CompareTo
        If Me.mModbusFunction = other.mModbusFunction Then
            If Me.mValueAddress > other.mValueAddress Then
                Return 1
            ElseIf Me.mValueAddress < other.mValueAddress Then
                Return -1
            Else
                Return 0
            End If
        Else
            If Me.mModbusFunction > other.mModbusFunction Then
                Return 1
            Else
                Return -1
            End If
        End If
    End Function
    ''' <summary>
    ''' Shadows hides any base member of the same name; calls made through the interface reach
    ''' these.
    ''' </summary>
    Public Shadows Function getName() As String Implements IGaugeDataValueAgent.getName
        Return Me.mModbusField
    End Function

    Public Shadows Function getValue() As Object Implements IGaugeDataValueAgent.getValue
        Return Me.mReadValue
    End Function

    Public Shadows Function getDecimalValue() As Decimal Implements IGaugeDataValueAgent.getDecimalValue
        ' Convert turns a Nothing read value into 0 and throws when the value cannot be converted.
        Return Convert.ToDecimal(Me.mReadValue)
    End Function

    Public Shadows Function getDoubleValue() As Double Implements IGaugeDataValueAgent.getDoubleValue
        Return Convert.ToDouble(Me.mReadValue)
    End Function

    Public Shadows Function getObjGID() As Guid Implements IGaugeDataValueAgent.getObjGID
        Return Me.mObjGID
    End Function

    Public Shadows Function isArray() As Boolean Implements IGaugeDataValueAgent.isArray
        Return Me.mRepeat
    End Function

    Public Shadows Function getArrayIndex() As Integer Implements IGaugeDataValueAgent.getArrayIndex
        Return Me.mRepeatIndex
    End Function

    Public Function getInt16Value() As Int16 Implements IGaugeDataValueAgent.getInt16Value
        ' Convert.ToInt16 throws an OverflowException for a value outside the Int16 range, for
        ' example 40000.
        Return Convert.ToInt16(Me.mReadValue)
    End Function

    Public Function getIntValue() As Integer Implements IGaugeDataValueAgent.getIntValue
        Return Convert.ToInt32(Me.mReadValue)
    End Function
End Class
''' <summary>
''' Sorts with the same order as ModbusItem.CompareTo and puts Nothing first. Equality compares the
''' object GID, field name and function code. Hashing uses ModbusItem.GetHashCode.
''' </summary>
Public Class ModbusItemComparer
    Implements IComparer(Of ModbusItem)
    Implements IEqualityComparer(Of ModbusItem)

    Public Overloads Function Equals(x As ModbusItem, y As ModbusItem) As Boolean Implements IEqualityComparer(Of ModbusItem).Equals
        If x Is Nothing AndAlso y Is Nothing Then Return True
        If x Is Nothing AndAlso y IsNot Nothing Then Return False
        If x IsNot Nothing AndAlso y Is Nothing Then Return False
        ' Reached only when both are set, so the reference test is a shortcut before comparing
        ' fields.
        If Object.ReferenceEquals(x, y) Then Return True

        ' A Nothing field is read as an empty string, so Nothing and "" count as the same field,
        ' in line with ModbusItem.GetHashCode.
        Return x.mObjGID = y.mObjGID AndAlso
            String.Equals(If(x.mModbusField, String.Empty), If(y.mModbusField, String.Empty)) AndAlso
            x.mModbusFunction = y.mModbusFunction
    End Function

    Public Overloads Function GetHashCode(obj As ModbusItem) As Integer Implements IEqualityComparer(Of ModbusItem).GetHashCode
        If obj Is Nothing Then Return 0
        Return obj.GetHashCode
    End Function

    Public Function Compare(x As ModbusItem, y As ModbusItem) As Integer Implements IComparer(Of ModbusItem).Compare
        If x Is Nothing AndAlso y Is Nothing Then Return 0
        If x Is Nothing Then Return -1
        If y Is Nothing Then Return 1

        ' Function code decides first; address is compared only within the same function.
        If x.mModbusFunction = y.mModbusFunction Then
            If x.mValueAddress > y.mValueAddress Then
                Return 1
            ElseIf x.mValueAddress < y.mValueAddress Then
                Return -1
            Else
                Return 0
            End If
        Else
            If x.mModbusFunction > y.mModbusFunction Then
                Return 1
            Else
                Return -1
            End If
        End If
    End Function
End Class
