' Defines one database-mapped configuration row that describes a single value exported over
' Modbus: the object it belongs to, its field name, data type, address, function code, numeric
' limits and adjustments, null handling and optional repeated upload. The class attributes map the
' `f` properties to columns of the `TMF_ModbusExport_Config` table. `fGID` is the key, and
' address, object and function are indexed. Beyond plain storage, `getRepeatIncrement` gives the
' address step between repeats, and `CompareMe` orders rows by address. `Clone` makes a
' field-by-field copy, and `isValidState` filters out rows whose base-class row state is deleted
' or detached.
Imports Lorvinix.Contracts.DBProxy.V1
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Entity

<DBTable(ETConfigModbusExport.TABLE_CNAME, True, "")>
Public Class ETConfigModbusExport
    Inherits EntityBase
    Implements ICloneable


    Public Const TABLE_CNAME As String = "TMF_ModbusExport_Config"
    ''' <summary>
    ''' The backing field `mGID` is not declared in this class, so the key is stored in state
    ''' inherited from `EntityBase`.
    ''' </summary>
    <DBKey, DBField> Public Property fGID As Guid
        Get
            Return mGID
        End Get
        Set(value As Guid)
            mGID = value
        End Set
    End Property
    <DBField> Public Property fModuleType As Integer
    <DBField(50)> Public Property fFieldName As String
    <DBField> Public Property fDataType As EMModbusDataType
    <DBIndex, DBField> Property fValueAddress As Integer
    <DBField> Property fPrecision As Double
    <DBField> Property fUnitAdjust As Double
    <DBField> Property fMax As Double
    <DBField> Property fMin As Double
    <DBField(250)> Public Property fRemark As String
    <DBField(50)> Public Property fModifyUser As String
    <DBField> Public Property fModifyTime As DateTime

    <DBIndex, DBField> Public Property fObjectGID As Guid
    <DBField> Public Property fObjectType As EMObjectType


    <DBField()> Public Property fOffset As Double
    ''' <summary>
    ''' Unlike the auto-properties, this setter and the one for `fNullValueHandle` call
    ''' `autoSetChangedInEdit`, so only these two assignments go through the base class's change
    ''' hook.
    ''' </summary>
    <DBIndex, DBField("fModbusFunction"),
    DBCondition("checkOne")> Public Property fModbusFunction As EMModbusFunction
        Get
            Return _modbusFunction
        End Get
        Set(ByVal value As EMModbusFunction)
            _modbusFunction = value
            autoSetChangedInEdit()
        End Set
    End Property
    Dim _modbusFunction As EMModbusFunction
    <DBField> Public Property fNullValueHandle As EMNullValueHandle
        Get
            Return _NullValueHandle
        End Get
        Set(ByVal value As EMNullValueHandle)
            _NullValueHandle = value
            autoSetChangedInEdit()
        End Set
    End Property
    Dim _NullValueHandle As EMNullValueHandle
    <DBField> Public Property fUserDefindExport As Double?


    ''' <summary>
    ''' 重复上传
    ''' </summary>
    <DBField> Public Property fRepeat As Boolean

    ''' <summary>
    ''' 重复增量地址
    ''' </summary>
    <DBField> Public Property fRepeatIncrement As Integer

    ''' <summary>
    ''' Picks a minimum step from the data type, falling back to 1 for any unlisted type, and lets
    ''' `fRepeatIncrement` only widen it. For example, `LongFloat` with `fRepeatIncrement` 2 gives
    ''' Max(4, 2) = 4, while 6 gives 6. Zero or negative increments yield the type minimum.
    ''' </summary>
    Public Function getRepeatIncrement() As Integer
        Dim oFix As Integer
        Select Case fDataType
            Case EMModbusDataType.Byte,
                EMModbusDataType.Word1C,
                EMModbusDataType.Word61
                oFix = 1
            Case EMModbusDataType.Long1C,
                EMModbusDataType.Long61,
                EMModbusDataType.WordInteger,
                EMModbusDataType.WordIntegerExchange
                oFix = 2
            Case EMModbusDataType.LongFloat,
                EMModbusDataType.LongIntegerExchange
                oFix = 4
            Case Else
                oFix = 1
        End Select

        Return Math.Max(oFix, fRepeatIncrement)

    End Function

    ''' <summary>
    ''' 重复上传次数
    ''' </summary>
    <DBField> Public Property fRepeatNumber As Integer
    ''' <summary>
    ''' Matches the `Comparison(Of ETConfigModbusExport)` shape, so it can be passed to `List.Sort`.
    ''' `Nothing` sorts before any row. Rows with equal `fValueAddress` compare as 0, so their
    ''' relative order is left to the sort.
    ''' </summary>
    Public Shared Function CompareMe(x As ETConfigModbusExport, y As ETConfigModbusExport) As Integer
        If x Is Nothing Then
            If y Is Nothing Then
                Return 0
            Else
                Return -1
            End If
        Else
            If y Is Nothing Then
                Return 1
            Else
                Return x.fValueAddress.CompareTo(y.fValueAddress)
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a new instance by copying each property explicitly, so any property added later must
    ''' also be added here or the copy will lose it. Base-class state such as `mRowState` is not
    ''' copied. Assigning `fModbusFunction` and `fNullValueHandle` runs their setters, and with them
    ''' `autoSetChangedInEdit`, on the copy.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone ''征对上端用
        '实验研究的时候发现有给引用课题内容后，如果修改这个实时库，会修改掉其他的库。。。。

        Dim oAns As New ETConfigModbusExport
        oAns.fDataType = fDataType
        oAns.fFieldName = fFieldName
        oAns.fGID = fGID

        oAns.fValueAddress = fValueAddress
        oAns.fMax = fMax
        oAns.fMin = fMin
        oAns.fModifyTime = fModifyTime
        oAns.fModifyUser = fModifyUser
        oAns.fModuleType = fModuleType
        oAns.fObjectGID = fObjectGID
        oAns.fObjectType = fObjectType
        oAns.fPrecision = fPrecision
        oAns.fRemark = fRemark
        oAns.fUnitAdjust = fUnitAdjust
        oAns.fModbusFunction = fModbusFunction

        oAns.fRepeat = fRepeat
        oAns.fRepeatIncrement = fRepeatIncrement
        oAns.fRepeatNumber = fRepeatNumber

        oAns.mRepeatIndex = mRepeatIndex

        oAns.fNullValueHandle = fNullValueHandle
        oAns.fUserDefindExport = fUserDefindExport
        oAns.fOffset = fOffset

        Return oAns
    End Function
    ''' <summary>
    ''' A public field without `DBField`, so it is not persisted. `Clone` copies it along with the
    ''' mapped properties.
    ''' </summary>
    Public mRepeatIndex As Integer

    ''' <summary>
    ''' The row still counts in the list: it is neither deleted nor detached.
    ''' </summary>
    Public Function isValidState() As Boolean
        ' Reads `mRowState` from the base class. Any other state, including `Added` and
        ' `Modified`, counts as valid.
        Return mRowState <> System.Data.DataRowState.Deleted AndAlso mRowState <> System.Data.DataRowState.Detached
    End Function

End Class
