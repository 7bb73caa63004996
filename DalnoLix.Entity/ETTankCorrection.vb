' Holds one tank correction row mapped to table TM_Tank_Correction, keyed by tank GID, correction
' type and height. Each change goes through the overridden sendPropertyChanged, which marks the
' row state as edited before passing the notice to the base class, so any change flags the row for
' saving. Constructors chain so that every instance starts with a begin time of now and no end
' time, and then fills in the key parts it was given. CompareTo orders rows by the same three key
' parts, so a sorted list groups rows by tank, then by type, then by height.
Imports Lorvinix.DBProxy.DBArmor

<DBTable("TM_Tank_Correction")>
Public Class ETTankCorrection
    Inherits EntityNotifyableBase
    Implements IComparable(Of ETTankCorrection)
    ''' <summary>
    ''' The second condition name is shared with fCorrectionType, so a query by that condition
    ''' filters on both tank and type, while the first filters on tank alone.
    ''' </summary>
    <DBField, DBKey, DBCondition("fTankGID"), DBCondition("fTankGID8CorrectionType")>
    Public Property fTankGID As Guid
        'vtank.fGID
        Get
            Return _fTankGID
        End Get
        Set(value As Guid)
            If _fTankGID <> value Then
                _fTankGID = value
                Me.sendPropertyChanged("fTankGID")
            End If
        End Set
    End Property
    Private _fTankGID As Guid

    <DBField, DBKey, DBCondition("fTankGID8CorrectionType")>
    Public Property fCorrectionType As String
        Get
            Return _fCorrectionType
        End Get
        Set(value As String)
            ' This setter has no equality check, unlike the others, so assigning the same type
            ' again still raises a notice and marks the row edited.
            _fCorrectionType = value
            Me.sendPropertyChanged("fCorrectionType")
        End Set
    End Property
    ''' <summary>
    ''' Used as the type when a constructor is called without one.
    ''' </summary>
    Private _fCorrectionType As String = "fHIMSDensity"

    <DBField, DBKey>
    Public Property fHeight As Double
        Get
            Return _fHeight
        End Get
        Set(value As Double)
            If _fHeight <> value Then
                _fHeight = value
                Me.sendPropertyChanged("fHeight")
            End If
        End Set
    End Property
    Private _fHeight As Double

    ''' <summary>
    ''' 量測值：舊的予實際顯示數量設定
    ''' </summary>
    <DBField>
    Public Property fMeasureValue As Double
        Get
            Return _fMeasureValue
        End Get
        Set(value As Double)
            If Me._fMeasureValue <> value Then
                Me._fMeasureValue = value
                Me.sendPropertyChanged("fMeasureValue")
            End If
        End Set
    End Property
    Private _fMeasureValue As Double

    ''' <summary>
    ''' 實際量：量出來實際數量是多少
    ''' </summary>
    <DBField>
    Public Property fRealValue As Double
        Get
            Return _fRealValue
        End Get
        Set(value As Double)
            If Me._fRealValue <> value Then
                Me._fRealValue = value
                Me.sendPropertyChanged("fRealValue")
            End If
        End Set
    End Property
    Private _fRealValue As Double

    ''' <summary>
    ''' 修正量 fRealValue - fMeasureValue
    ''' </summary>
    <DBField>
    Public Property fCorrectionValue As Double
        Get
            Return _fCorrectionValue
        End Get
        Set(value As Double)
            If Me._fCorrectionValue <> value Then
                Me._fCorrectionValue = value
                Me.sendPropertyChanged("fCorrectionValue")
            End If
        End Set
    End Property
    Private _fCorrectionValue As Double

    ''' <summary>
    ''' 修正時間
    ''' </summary>
    <DBField>
    Public Property fBeginTime As Date
        Get
            Return _fBeginTime
        End Get
        Set(value As Date)
            If Me._fBeginTime <> value Then
                Me._fBeginTime = value
                Me.sendPropertyChanged("fBeginTime")
            End If
        End Set
    End Property
    Private _fBeginTime As Date
    ''' <summary>
    ''' 修正量的失效時間，若沒有設定則表示當下仍有效的修正量
    ''' </summary>
    <DBField>
    Public Property fEndTime As Date?
        Get
            Return _fEndTime
        End Get
        Set(value As Date?)
            ' Nullable.Equals counts two Nothing values as equal, so clearing an end time that is
            ' already empty raises no notice.
            If Not System.Nullable.Equals(Me._fEndTime, value) Then
                Me._fEndTime = value
                Me.sendPropertyChanged("fEndTime")
            End If
        End Set
    End Property
    Private _fEndTime As Date?
    Public Sub New()
        ' Both values are set through the properties, so sendPropertyChanged and the row-state
        ' update already run during construction.
        Me.fBeginTime = Date.Now
        Me.fEndTime = Nothing
    End Sub
    Public Sub New(pTankGID As Guid)
        Me.New()
        Me.fTankGID = pTankGID
    End Sub
    Public Sub New(pTankGID As Guid, pCorrectionType As String)
        Me.New(pTankGID)
        Me.fCorrectionType = pCorrectionType
    End Sub
    Public Sub New(pTankGID As Guid, pCorrectionType As String, pHeight As Double)
        ' Chains to the one-argument constructor and sets type and height itself, which gives the
        ' same start state as going through the two-argument form.
        Me.New(pTankGID)
        Me.fCorrectionType = pCorrectionType
        Me.fHeight = pHeight
    End Sub
    Public Overrides Sub sendPropertyChanged(propertyName As String)
        ' The row state is updated before listeners are told, so a handler that reads the row
        ' state during the notice already sees the edit.
        autoChangeRowStateInEdit()
        MyBase.sendPropertyChanged(propertyName)
    End Sub

    ''' <summary>
    ''' other must not be Nothing. For example, two rows with the same tank and type and heights 1.5
    ''' and 2.0 fall through to the height test and give -1.
    ''' </summary>
    Public Function CompareTo(other As ETTankCorrection) As Integer Implements IComparable(Of ETTankCorrection).CompareTo
        If Me.fTankGID <> other.fTankGID Then
            Return Me.fTankGID.CompareTo(other.fTankGID)
        ElseIf Me.fCorrectionType <> other.fCorrectionType Then
            Return Me.fCorrectionType.CompareTo(other.fCorrectionType)

        Else
            Return Me.fHeight.CompareTo(other.fHeight)

        End If
    End Function
End Class
