' Accumulates tank level, volume and weight readings, turns them into per-field means, and derives
' hourly flow rates by comparing two snapshots. add sums the samples, avg returns a new instance
' holding the means, and calcFlow takes the change from an earlier instance over elapsed seconds,
' setting a status for each quantity.
Imports DalnoLix.Entity

Public Class FlowCalcData
    ''' <summary>
    ''' While add is in use these hold running sums; otherwise they hold one reading or a mean.
    ''' Nothing means no sample of that kind.
    ''' </summary>
    Public mLevel As Double?
    Public mVolume As Double?
    Public mWeight As Double?
    Public mCounter As Integer = 0
    ''' <summary>
    ''' Each field has its own count, so a call that leaves one value Nothing does not dilute that
    ''' field's mean.
    ''' </summary>
    Private mLevelCounter As Integer = 0
    Private mVolumeCounter As Integer = 0
    Private mWeightCounter As Integer = 0

    Public Sub add(pLevel As Double?, pVolume As Double?, pWeight As Double?)

        If (pLevel IsNot Nothing) Then
            ' GetValueOrDefault treats a Nothing sum as 0, so adding 2 and then 4 gives a sum of 6
            ' with a count of 2, and avg gives 3.
            mLevel = mLevel.GetValueOrDefault + pLevel
            mLevelCounter += 1
        End If
        If (pVolume IsNot Nothing) Then
            mVolume = mVolume.GetValueOrDefault + pVolume
            mVolumeCounter += 1
        End If
        If (pWeight IsNot Nothing) Then
            mWeight = mWeight.GetValueOrDefault + pWeight
            mWeightCounter += 1
        End If
        ' This counts every call, even one with all values Nothing; avg divides each sum by
        ' that field's own sample count.
        mCounter += 1
    End Sub

    Public Function calcFlow(pLast As FlowCalcData, pTotalSecond As Integer) As FlowEventArgs
        Dim result As New FlowEventArgs
        If (mLevel IsNot Nothing) AndAlso (pLast.mLevel IsNot Nothing) Then
            ' The change per second times 3600 gives a rate per hour: a level of 10.5 now, 10.0
            ' before, over 60 seconds gives 30.
            result.mLevelFlow = ((mLevel - pLast.mLevel) / pTotalSecond) * 3600
            result.mLevelFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "")
        Else
            result.mLevelFlow = 0
            result.mLevelFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无液位数据，不能计算液位流速")
        End If
        If (mVolume IsNot Nothing) AndAlso (pLast.mVolume IsNot Nothing) Then
            result.mVolumeFlow = ((mVolume - pLast.mVolume) / pTotalSecond) * 3600
            result.mVolumeFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "")
        Else
            result.mVolumeFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无体积数据，不能计算体积流速")
        End If
        If (mWeight IsNot Nothing) AndAlso (pLast.mWeight IsNot Nothing) Then
            result.mWeightFlow = ((mWeight - pLast.mWeight) / pTotalSecond) * 3600
            result.mWeightFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "")
        Else
            result.mWeightFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无重量数据，不能计算重量流速")
        End If

        Return result
    End Function
    Public Function avg() As FlowCalcData
        ' A snapshot built from TankData has an mCounter of 0, so avg returns that same instance.
        If (mCounter <= 0) Then
            Return Me
        End If
        Dim result As New FlowCalcData
        ' A Nothing sum, or one with no samples, leaves that average Nothing.
        If (mLevel IsNot Nothing) AndAlso (mLevelCounter > 0) Then
            result.mLevel = mLevel / mLevelCounter
        End If
        If (mVolume IsNot Nothing) AndAlso (mVolumeCounter > 0) Then
            result.mVolume = mVolume / mVolumeCounter
        End If
        If (mWeight IsNot Nothing) AndAlso (mWeightCounter > 0) Then
            result.mWeight = mWeight / mWeightCounter
        End If

        Return result
    End Function
    Public Overrides Function Equals(obj As Object) As Boolean
        If Not (TypeOf obj Is FlowCalcData) Then
            Return False
        End If
        Dim data = CType(obj, FlowCalcData)
        ' Nullable Equals treats two Nothing values as equal, and the counters are not compared.
        If (data.mLevel.Equals(mLevel) AndAlso data.mVolume.Equals(mVolume) AndAlso data.mWeight.Equals(mWeight)) Then
            Return True
        End If
        Return False

    End Function
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies one TankData reading and leaves all counters at 0.
    ''' </summary>
    Public Sub New(pTank As TankData)
        With pTank
            mLevel = .fLevel
            mVolume = .fGTOV
            mWeight = .fWeightInAir
        End With
    End Sub
End Class
