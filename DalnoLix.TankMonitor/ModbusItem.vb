' Describes one Modbus point to poll: its function code, register address, data type and scaling,
' the last scaled value read, and how often it is polled. Request packets use the function code
' and address to decide whether items sit next to each other. Response packets write the scaled
' reading back into mValue. haveRunPriority counts its own calls, so each call stands for one
' polling tick. copy clones the item field by field for separate use.
Imports Lorvinix.DBProxy.DBFacade

Public Class ModbusItem
    Inherits EntityBase

    Private _objGid As Guid
    Public Property mObjGID() As Guid
        Get
            Return _objGid
        End Get
        Set(ByVal Value As Guid)
            _objGid = Value
        End Set
    End Property

    Private _modbusField As String
    Public Property mModbusField() As String
        Get
            Return _modbusField
        End Get
        Set(ByVal Value As String)
            _modbusField = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to function code 4. A request compares it with its own mFunction before it merges
    ''' items.
    ''' </summary>
    Private _modbusFunction As Byte = 4
    Public Property mModbusFunction() As Byte
        Get
            Return _modbusFunction
        End Get
        Set(ByVal Value As Byte)
            _modbusFunction = Value
        End Set
    End Property

    Public Property mOffset As Integer = 0

    Private _valueAddress As Integer
    Public Property mValueAddress() As Integer
        Get
            Return _valueAddress
        End Get
        Set(ByVal Value As Integer)
            _valueAddress = Value
        End Set
    End Property

    Private _dataType As DalnoLix.Entity.EMModubsDataType
    Public Property mDataType() As DalnoLix.Entity.EMModubsDataType
        Get
            Return _dataType
        End Get
        Set(ByVal Value As DalnoLix.Entity.EMModubsDataType)
            _dataType = Value
        End Set
    End Property

    ''' <summary>
    ''' Divisor applied to the raw register value. A 0 makes the reading infinite or NaN, which the
    ''' response rejects by throwing.
    ''' </summary>
    Private _precision As Double
    Public Property mPrecision() As Double
        Get
            Return _precision
        End Get
        Set(ByVal Value As Double)
            _precision = Value
        End Set
    End Property

    ''' <summary>
    ''' Multiplier applied after the precision division: raw 1234 with precision 10 and adjust 1
    ''' gives 123.4.
    ''' </summary>
    Private _unitAdjust As Double
    Public Property mUnitAdjust() As Double
        Get
            Return _unitAdjust
        End Get
        Set(ByVal Value As Double)
            _unitAdjust = Value
        End Set
    End Property

    Private _value As Object
    Public Property mValue() As Object
        Get
            Return _value
        End Get
        Set(ByVal Value As Object)
            _value = Value
        End Set
    End Property

    ''' <summary>
    ''' 优先级,如:每多少秒/2秒/3秒...一次更新
    ''' </summary>
    Public Property mPriority As Integer

    ''' <summary>
    ''' -1 marks an unseeded counter. The first haveRunPriority call replaces it with a random
    ''' start.
    ''' </summary>
    Private _IntervalCounter As Integer = -1
    ''' <summary>
    ''' Shared by every item, so access goes through SyncLock, because Random is not thread-safe.
    ''' </summary>
    Private Shared ReadOnly _sharedRandom As New Random

    ''' <summary>
    ''' Returns True once every mPriority calls. The random start in 0..mPriority-1 staggers items
    ''' so they do not all fire on the same call. With mPriority 3 and seed 1, the calls give False,
    ''' True, False, False, True. An mPriority of 0 or 1 gives True on every call, and a negative
    ''' value makes Random.Next throw.
    ''' </summary>
    Public Function haveRunPriority() As Boolean
        If Me._IntervalCounter < 0 Then
            SyncLock _sharedRandom
                _IntervalCounter = _sharedRandom.Next(mPriority)
            End SyncLock
        End If
        Me._IntervalCounter = Me._IntervalCounter + 1
        If Me._IntervalCounter >= Me.mPriority Then
            Me._IntervalCounter = 0
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Matches on the inherited mGID only; all other fields are ignored.
    ''' </summary>
    Public Function findByGID(ByVal pItem As ModbusItem) As Boolean
        If pItem.mGID = Me.mGID Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Includes the inherited bookkeeping fields, the current value and the priority. It does not
    ''' copy the interval counter, so the copy starts unseeded and picks its own random phase.
    ''' </summary>
    Public Function copy() As ModbusItem
        Dim yItem As New ModbusItem
        yItem.mGID = Me.mGID
        yItem.mObjGID = Me.mObjGID
        yItem.mModbusField = Me.mModbusField
        yItem.mModbusFunction = Me.mModbusFunction
        yItem.mOffset = Me.mOffset
        yItem.mValueAddress = Me.mValueAddress
        yItem.mDataType = Me.mDataType
        yItem.mPrecision = Me.mPrecision
        yItem.mUnitAdjust = Me.mUnitAdjust
        yItem.mRemark = Me.mRemark
        yItem.mLastUser = Me.mLastUser
        yItem.mLastTime = Me.mLastTime

        yItem.mValue = Me.mValue
        yItem.mPriority = Me.mPriority

        yItem.mRowIndex = Me.mRowIndex
        yItem.mRowState = Me.mRowState
        Return yItem
    End Function

End Class
