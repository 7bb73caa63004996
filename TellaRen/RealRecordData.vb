' Turns a list of tank history readings into one report row with fixed named columns, where a
' reading's position in the list decides which letter it appears under. Each getter reads its slot
' again on every call, so the results always follow the list's current contents and nothing is
' cached. Levels and weights come in pairs, one pair per slot from 0 to 4. The name columns come
' from the front of the list and the detail columns from the back. Callers must fill the list in
' order before reading any column.
Imports DalnoLix.AddView

''' <summary>
''' One report row built from five history readings: index 0 is A through index 4 is E. A Nothing
''' list or entry gives Nothing, but a list shorter than the index read throws.
''' </summary>
Public Class RealRecordData
    ''' <summary>
    ''' The field is public and starts as an empty list rather than Nothing, so the Nothing checks
    ''' below do not cover a new instance. Assigning Nothing to it is allowed, and every getter
    ''' checks for that before indexing.
    ''' </summary>
    Public mHistoryList As New List(Of ITankHistoryAddInView)



    ''' <summary>
    ''' Tank and product names come from the first reading only.
    ''' </summary>
    Public ReadOnly Property mTankName As String
        Get
            ' OrElse short-circuits, so mHistoryList(0) is only evaluated once the list is known
            ' to exist; a non-short-circuit Or would index a Nothing list and throw.
            If mHistoryList Is Nothing OrElse mHistoryList(0) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(0).mTankName
        End Get

    End Property


    ''' <summary>
    ''' This uses the same guard as mTankName, so a Nothing first entry blanks both names even when
    ''' later readings carry names.
    ''' </summary>
    Public ReadOnly Property mProductName As String
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(0) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(0).mProductName
        End Get
    End Property

    ''' <summary>
    ''' This is the only settable value and is not taken from the history readings.
    ''' </summary>
    Public Property mTankOilStatus As String


    ''' <summary>
    ''' Letter columns map to fixed slots: with five readings r0 to r4, mLevelA returns r0's level
    ''' and mLevelE returns r4's; readings past index 4 are never read.
    ''' </summary>
    Public ReadOnly Property mLevelA As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(0) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(0).mLevel
        End Get
    End Property


    ''' <summary>
    ''' Weight is read from mWeightInAir.
    ''' </summary>
    Public ReadOnly Property mWeightA As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(0) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(0).mWeightInAir
        End Get
    End Property

    ''' <summary>
    ''' For example, a list of only two readings serves mLevelA, mWeightA, mLevelB and mWeightB,
    ''' while reading any C, D or E column throws.
    ''' </summary>
    Public ReadOnly Property mLevelB As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(1) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(1).mLevel
        End Get
    End Property

    Public ReadOnly Property mWeightB As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(1) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(1).mWeightInAir
        End Get
    End Property

    Public ReadOnly Property mLevelC As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(2) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(2).mLevel
        End Get
    End Property

    Public ReadOnly Property mWeightC As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(2) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(2).mWeightInAir
        End Get
    End Property

    Public ReadOnly Property mLevelD As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(3) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(3).mLevel
        End Get
    End Property

    Public ReadOnly Property mWeightD As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(3) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(3).mWeightInAir
        End Get
    End Property

    ''' <summary>
    ''' Index 4 also feeds the six detail columns below, so the fifth reading must be present before
    ''' any of them can be read.
    ''' </summary>
    Public ReadOnly Property mLevelE As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).mLevel
        End Get
    End Property

    Public ReadOnly Property mWeightE As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).mWeightInAir
        End Get
    End Property

#Region "显示数据树"

    ''' <summary>
    ''' GOV, moisture, reference density, temperature, vapour temperature and VCF come only from the
    ''' last reading, index 4.
    ''' </summary>
    Public ReadOnly Property mGOVE As Decimal?
        Get
            ' Each getter checks slot 4 on its own, so a Nothing fifth entry makes mLevelE,
            ' mWeightE and all six detail columns return Nothing together.
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).mGOV
        End Get
    End Property


    ''' <summary>
    ''' The value is read from the reading's fMoistrue member, and the spelling must match that
    ''' member as written.
    ''' </summary>
    Public ReadOnly Property mMoistrueE As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).fMoistrue
        End Get
    End Property

    Public ReadOnly Property mRefDensityE As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).mRefDensity
        End Get
    End Property
    Public ReadOnly Property mTemperatureE As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).mTemperature
        End Get
    End Property
    Public ReadOnly Property mVapourTemE As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).fVapourTem
        End Get
    End Property
    ''' <summary>
    ''' VCF, like the other detail columns, is not combined with readings A through D; it only
    ''' reflects the fifth reading.
    ''' </summary>
    Public ReadOnly Property mVCFE As Decimal?
        Get
            If mHistoryList Is Nothing OrElse mHistoryList(4) Is Nothing Then
                Return Nothing
            End If
            Return mHistoryList(4).mVCF
        End Get
    End Property
#End Region

End Class
