''' <summary>
''' Carries one set of flow rates for level, volume and weight, each paired with a DataStatusManage
''' for its status. A positive volume rate counts as inflow and a negative one as outflow.
''' FlowCalculator accumulates these with add and avg, merges raw and averaged rates through
''' fitFlow, and calls denoising before raising them. Clone copies the rates together with their
''' status managers' clones, and Equals compares only the three rates.
''' </summary>
Public Class FlowEventArgs : Inherits System.EventArgs : Implements ICloneable
    ''' <summary>
    ''' Only the volume rate is set here; the level and weight rates stay 0.
    ''' </summary>
    Sub New(ByVal pVolumeFlow As Double)
        Me.mVolumeFlow = pVolumeFlow
    End Sub

    Sub New(ByVal pLevelFlow As Double, ByVal pVolumeFlow As Double, ByVal pWeightFlow As Double)
        Me.mLevelFlow = pLevelFlow
        Me.mVolumeFlow = pVolumeFlow
        Me.mWeightFlow = pWeightFlow
    End Sub

    Sub New()

    End Sub

    Public mLevelFlow As Double
    ''' <summary>
    ''' A zero volume rate counts as neither in nor out.
    ''' </summary>
    Public ReadOnly Property mIn() As Boolean
        Get
            If mVolumeFlow > 0 Then Return True
            Return False
        End Get
    End Property
    Public ReadOnly Property mOut() As Boolean
        Get
            If mVolumeFlow < 0 Then Return True
            Return False
        End Get
    End Property

    Public mLevelFlowStatusX As New DalnoLix.ShareModule.DataStatusManage
    Public mVolumeFlow As Double
    Public mVolumeFlowStatusX As New DalnoLix.ShareModule.DataStatusManage
    Public mWeightFlow As Double
    Public mWeightFlowStatusX As New DalnoLix.ShareModule.DataStatusManage


    ''' <summary>
    ''' Each rate is handled on its own. NaN or infinity becomes 0 and gets an out-of-range status.
    ''' Otherwise small magnitudes are zeroed silently: below 0.5 for level, and below 10 for volume
    ''' and weight. For example, -8 becomes 0, but exactly 10 is kept.
    ''' </summary>
    Public Sub denoising()
        If Double.IsNaN(Me.mLevelFlow) OrElse Double.IsInfinity(Me.mLevelFlow) Then
            Me.mLevelFlow = 0
            Me.mLevelFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "异常液位流速")
        Else
            If Math.Abs(Me.mLevelFlow) < 0.5 Then
                Me.mLevelFlow = 0
            End If
        End If

        If Double.IsNaN(Me.mVolumeFlow) OrElse Double.IsInfinity(Me.mVolumeFlow) Then
            Me.mVolumeFlow = 0
            Me.mVolumeFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "异常体积流速")
        Else
            If Math.Abs(Me.mVolumeFlow) < 10 Then
                Me.mVolumeFlow = 0
            End If
        End If

        If Double.IsNaN(Me.mWeightFlow) OrElse Double.IsInfinity(Me.mWeightFlow) Then
            Me.mWeightFlow = 0
            Me.mWeightFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "异常重量流速")
        Else
            If Math.Abs(Me.mWeightFlow) < 10 Then
                Me.mWeightFlow = 0.0!
            End If
        End If
    End Sub

    Public ReadOnly Property hasFlow() As Boolean
        Get
            ' The test is a strict > 10, so a volume rate of exactly 10 survives denoising yet
            ' reports no flow.
            If Math.Abs(Me.mVolumeFlow) > 10 Then Return True

            Return False
        End Get
    End Property


    Public Sub avg(ByVal pCount As Integer)
        ' A count of zero or below leaves the sums undivided. Zero fields are skipped because they
        ' stay zero anyway. Sums of 600 over 3 become 200.
        If pCount > 0 Then
            If Me.mLevelFlow <> 0 Then Me.mLevelFlow /= pCount
            If Me.mVolumeFlow <> 0 Then Me.mVolumeFlow /= pCount
            If Me.mWeightFlow <> 0 Then Me.mWeightFlow /= pCount
        End If
    End Sub

    Public Sub add(ByVal pLevelFlow As Double, ByVal pVolumeFlow As Double, ByVal pWeightFlow As Double)
        ' Sums build up from the zeros of a new instance until avg divides them.
        Me.mLevelFlow += pLevelFlow
        Me.mVolumeFlow += pVolumeFlow
        Me.mWeightFlow += pWeightFlow
    End Sub


    Public Shared Function fitFlow(ByVal pFlowAvg As FlowEventArgs, ByVal pFlowReal As FlowEventArgs, ByVal StaticRate As Boolean, ByVal pAvgRate As Double, ByVal pRealRate As Double) As FlowEventArgs
        Dim res As New FlowEventArgs
        ' In fixed-rate mode, a zero pAvgRate uses the real flow alone and a zero pRealRate uses
        ' the average alone. Otherwise the two are weighted as percentages that are not
        ' normalised: average 100 at 40 and real 200 at 60 give 40 + 120 = 160.
        If StaticRate Then
            If pAvgRate = 0 Then
                res.mLevelFlow = pFlowReal.mLevelFlow

                res.mVolumeFlow = pFlowReal.mVolumeFlow

                res.mWeightFlow = pFlowReal.mWeightFlow
            Else
                If pRealRate = 0 Then
                    res.mLevelFlow = pFlowAvg.mLevelFlow
                    res.mVolumeFlow = pFlowAvg.mVolumeFlow
                    res.mWeightFlow = pFlowAvg.mWeightFlow
                Else
                    res.mLevelFlow = pFlowAvg.mLevelFlow * (pAvgRate / 100) + pFlowReal.mLevelFlow * (pRealRate / 100)
                    res.mVolumeFlow = pFlowAvg.mVolumeFlow * (pAvgRate / 100) + pFlowReal.mVolumeFlow * (pRealRate / 100)
                    res.mWeightFlow = pFlowAvg.mWeightFlow * (pAvgRate / 100) + pFlowReal.mWeightFlow * (pRealRate / 100)
                End If
            End If
        Else
            '根据大小来分请
            If pFlowReal.mLevelFlow = 0 AndAlso pFlowAvg.mLevelFlow = 0 Then
                res.mLevelFlow = 0
            ElseIf pFlowReal.mLevelFlow = 0 Then
                ' This applies to each channel: a lone average keeps 30% of its value and a lone
                ' real value keeps 70%.
                res.mLevelFlow = pFlowAvg.mLevelFlow * 0.3
            ElseIf pFlowAvg.mLevelFlow = 0 Then
                res.mLevelFlow = pFlowReal.mLevelFlow * 0.7
            Else
                Dim tempRate As Double
                ' Both values are non-zero here, so the denominator is positive. The average's
                ' weight is the real value's share of the total, which pulls the result toward the
                ' smaller one. For example, real 300 and average 100 give 0.75, and 100 * 0.75 +
                ' 300 * 0.25 = 150.
                tempRate = Math.Abs(pFlowReal.mLevelFlow) / (Math.Abs(pFlowReal.mLevelFlow) + Math.Abs(pFlowAvg.mLevelFlow))
                res.mLevelFlow = pFlowAvg.mLevelFlow * tempRate + pFlowReal.mLevelFlow * (1 - tempRate)
            End If

            If pFlowReal.mVolumeFlow = 0 AndAlso pFlowAvg.mVolumeFlow = 0 Then
                res.mVolumeFlow = 0
            ElseIf pFlowReal.mVolumeFlow = 0 Then
                res.mVolumeFlow = pFlowAvg.mVolumeFlow * 0.3
            ElseIf pFlowAvg.mVolumeFlow = 0 Then
                res.mVolumeFlow = pFlowReal.mVolumeFlow * 0.7
            Else
                Dim tempRate As Double
                tempRate = Math.Abs(pFlowReal.mVolumeFlow) / (Math.Abs(pFlowReal.mVolumeFlow) + Math.Abs(pFlowAvg.mVolumeFlow))
                res.mVolumeFlow = pFlowAvg.mVolumeFlow * tempRate + pFlowReal.mVolumeFlow * (1 - tempRate)
            End If

            If pFlowReal.mWeightFlow = 0 AndAlso pFlowAvg.mWeightFlow = 0 Then
                res.mWeightFlow = 0
            ElseIf pFlowReal.mWeightFlow = 0 Then
                res.mWeightFlow = pFlowAvg.mWeightFlow * 0.3
            ElseIf pFlowAvg.mWeightFlow = 0 Then
                res.mWeightFlow = pFlowReal.mWeightFlow * 0.7
            Else
                Dim tempRate As Double
                tempRate = Math.Abs(pFlowReal.mWeightFlow) / (Math.Abs(pFlowReal.mWeightFlow) + Math.Abs(pFlowAvg.mWeightFlow))
                res.mWeightFlow = pFlowAvg.mWeightFlow * tempRate + pFlowReal.mWeightFlow * (1 - tempRate)
            End If
        End If

        '传通道异常值
        res.mLevelFlowStatusX.inheritStatus(pFlowReal.mLevelFlowStatusX)
        res.mVolumeFlowStatusX.inheritStatus(pFlowReal.mVolumeFlowStatusX)
        res.mWeightFlowStatusX.inheritStatus(pFlowReal.mWeightFlowStatusX)
        ' The result carries only pFlowReal's statuses; pFlowAvg's statuses are not passed on.
        Return res
    End Function

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim res As New FlowEventArgs
        res.mLevelFlow = Me.mLevelFlow
        res.mLevelFlowStatusX = Me.mLevelFlowStatusX.Clone
        res.mVolumeFlow = Me.mVolumeFlow
        res.mVolumeFlowStatusX = Me.mVolumeFlowStatusX.Clone
        res.mWeightFlow = Me.mWeightFlow
        res.mWeightFlowStatusX = Me.mWeightFlowStatusX.Clone
        Return res
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If TypeOf obj Is FlowEventArgs Then
            Dim tempObj As FlowEventArgs = obj
            ' Statuses are ignored here. Unequal rates fall back to the base Equals, which is true
            ' only for the same instance.
            If tempObj.mLevelFlow = Me.mLevelFlow AndAlso tempObj.mVolumeFlow = Me.mVolumeFlow AndAlso tempObj.mWeightFlow = Me.mWeightFlow Then
                Return True
            End If
        End If
        Return MyBase.Equals(obj)
    End Function
End Class
