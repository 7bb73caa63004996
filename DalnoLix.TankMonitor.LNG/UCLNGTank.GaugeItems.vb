' Drives the gauge items of the LNG tank control. The show/hide methods switch whole groups of
' items (scale, title, float, state, level, temperature) for each measuring duty. The write-only
' properties push level, product colour and height limits into the bars, scales and safe range.
' The flow methods show the flow direction and size from the tank's data. Items are fetched by
' string key from the gauge's collections, so the keys must match those defined on the gauge. The
' setters do nothing in design mode, and the flow and tank-name code reads _Tank.
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports DevComponents.Instrumentation
Partial Public Class UCLNGTank : Inherits System.Windows.Forms.UserControl : Implements ITankContainer : Implements IUCRun

    ''' <summary>
    ''' Single gauge control that every named scale, range, pointer, text and image in this file is
    ''' looked up from.
    ''' </summary>
    Private WithEvents xGauge As DevComponents.Instrumentation.GaugeControl

    Private WithEvents _myEvent As MyEvent


#Region "Gauge visible"
    ''' <summary>
    ''' The title text is rewritten only when showing and only if the tank has an LTD. In every
    ''' other case the label keeps whatever text it last had.
    ''' </summary>
    Public Sub setAlarmVisible(ByVal pVisible As Boolean)
        mAlarmScale.Visible = pVisible
        xGauge.GaugeItems.Item("xLabAlarmTitle").Visible = pVisible
        xAlertState.Visible = pVisible
        xAlarmLevel.Visible = pVisible
        If pVisible Then
            Dim mTitleItem As DevComponents.Instrumentation.GaugeText = xGauge.GaugeItems.Item("xLabAlarmTitle")
            If MyHub.mBase.mHaveLTD Then
                mTitleItem.Text = (DalnoLix.Entity.EMGaugeDuty.Alarm).getValueDescription
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the alarm title, the main title is reset to the Main duty description every time the
    ''' group is shown, whatever the LTD setting.
    ''' </summary>
    Public Sub setMainVisible(ByVal pVisible As Boolean)
        mMainScale.Visible = pVisible
        xGauge.GaugeItems.Item("xLabMainTitle").Visible = pVisible
        xMainFloat.Visible = pVisible
        xMainState.Visible = pVisible
        xMainLevel.Visible = pVisible
        xMainTem.Visible = pVisible
        If pVisible Then
            Dim mTitleItem As DevComponents.Instrumentation.GaugeText = xGauge.GaugeItems.Item("xLabMainTitle")
            mTitleItem.Text = (DalnoLix.Entity.EMGaugeDuty.Main).getValueDescription
        End If

    End Sub

    ''' <summary>
    ''' Mirrors setMainVisible for the second gauge's items, with the title taken from the second
    ''' duty description.
    ''' </summary>
    Public Sub setSecondVisible(ByVal pVisible As Boolean)
        mSecondScale.Visible = pVisible
        xGauge.GaugeItems.Item("xLabSecondTitle").Visible = pVisible
        xSecondFloat.Visible = pVisible
        xSecondState.Visible = pVisible
        xSecondLevel.Visible = pVisible
        xSecondTem.Visible = pVisible
        If pVisible Then
            Dim mTitleItem As DevComponents.Instrumentation.GaugeText = xGauge.GaugeItems.Item("xLabSecondTitle")
            mTitleItem.Text = (DalnoLix.Entity.EMGaugeDuty.second).getValueDescription
        End If

    End Sub

    ''' <summary>
    ''' Shares every item with setThirdVisible, so whichever of the two runs last decides the title
    ''' and unit. When shown, the title reads ltd with an LTD and Third without one.
    ''' </summary>
    Public Sub setLTDVisible(ByVal pVisible As Boolean)
        mLTDScale.Visible = pVisible
        xGauge.GaugeItems.Item("xLabLTDTitle").Visible = pVisible
        xLTDFloat.Visible = pVisible
        xLTDState.Visible = pVisible
        xLTDTemperatureOrSeroLevel.Visible = pVisible
        ' The unit is changed even when hiding: with LTD the box shows the LTD's current point
        ' temperature (ltdGaugeChanged). Without LTD the previous unit is kept.
        If MyHub.mBase.mHaveLTD Then
            xLTDTemperatureOrSeroLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.temperature
        End If
        xLTDCurrentDensity.Visible = pVisible
        If pVisible Then
            Dim mTitleItem As DevComponents.Instrumentation.GaugeText = xGauge.GaugeItems.Item("xLabLTDTitle")
            If MyHub.mBase.mHaveLTD Then
                mTitleItem.Text = (DalnoLix.Entity.EMGaugeDuty.ltd).getValueDescription
            Else
                mTitleItem.Text = (DalnoLix.Entity.EMGaugeDuty.Third).getValueDescription
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reuses the LTD slot for a third gauge. The unit is forced to temperature whether or not the
    ''' tank has an LTD, unlike setLTDVisible.
    ''' </summary>
    Public Sub setThirdVisible(ByVal pVisible As Boolean)

        mLTDScale.Visible = pVisible
        xGauge.GaugeItems.Item("xLabLTDTitle").Visible = pVisible
        xLTDFloat.Visible = pVisible
        xLTDState.Visible = pVisible
        xLTDTemperatureOrSeroLevel.Visible = pVisible
        xLTDTemperatureOrSeroLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.temperature
        xLTDCurrentDensity.Visible = pVisible
        If pVisible Then
            Dim mTitleItem As DevComponents.Instrumentation.GaugeText = xGauge.GaugeItems.Item("xLabLTDTitle")
            mTitleItem.Text = (DalnoLix.Entity.EMGaugeDuty.Third).getValueDescription
        End If
    End Sub
#End Region

#Region " Set Gauge Gaugeitem "

    ''' <summary>
    ''' Each of these accessors looks the item up by key on every access rather than caching it, so
    ''' renaming a key on the gauge breaks only the matching accessor.
    ''' </summary>
    Private ReadOnly Property mTemScale() As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleTem")
        End Get

    End Property

    Private ReadOnly Property mSafeScale() As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleCommon")
        End Get
    End Property

    ''' <summary>
    ''' Band on the common scale whose bounds are set by mHeightSafeMinValue and
    ''' mHeightSafeMaxValue.
    ''' </summary>
    Private ReadOnly Property mLevelSafeRange() As GaugeRange
        Get
            Return xGauge.LinearScales.Item("ScaleCommon").Ranges.Item("RangeSafe")
        End Get
    End Property

    ''' <summary>
    ''' Pointer named BarWater on the main scale.
    ''' </summary>
    Private ReadOnly Property mWaterBar() As GaugePointer
        Get
            Return xGauge.LinearScales.Item("ScaleMain").Pointers.Item("BarWater")
        End Get
    End Property

    ''' <summary>
    ''' Moves only the main level bar; the second, LTD and alarm bars are not updated here.
    ''' </summary>
    Public WriteOnly Property mLevel() As Double
        Set(ByVal value As Double)
            If Not Me.DesignMode Then
                mMainLevelBar.Value = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting both gradient colours to the same value gives a solid fill. The colour goes to all
    ''' four level bars so every gauge shows the product alike.
    ''' </summary>
    Public WriteOnly Property mProductColor() As System.Drawing.Color
        Set(ByVal value As Color)
            If Not Me.DesignMode Then
                mMainLevelBar.FillColor.Color1 = value
                mMainLevelBar.FillColor.Color2 = value
                mLTDLevelBar.FillColor.Color1 = value
                mLTDLevelBar.FillColor.Color2 = value
                mSecondLevelBar.FillColor.Color1 = value
                mSecondLevelBar.FillColor.Color2 = value
                mAlarmLevelBar.FillColor.Color1 = value
                mAlarmLevelBar.FillColor.Color2 = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' The main, second, LTD and alarm scales and their back bars all get the same top, so the bars
    ''' line up at one height.
    ''' </summary>
    Public WriteOnly Property mHeightMaxValue() As Double
        Set(ByVal value As Double)


            If Not Me.DesignMode Then
                mMainBackBar.EndValue = value
                mMainScale.MaxValue = value
                mSecondScale.MaxValue = value
                mSecondBackBar.EndValue = value

                mLTDScale.MaxValue = value
                mLTDBackBar.EndValue = value
                mAlarmScale.MaxValue = value
                mAlarmBackBar.EndValue = value
            End If

        End Set
    End Property

    ''' <summary>
    ''' The alarm scale ignores the given minimum and starts at 75 % of the tank height. For a 40 m
    ''' tank it starts at 30, so only the top quarter is shown. mTank must already be set when this
    ''' runs.
    ''' </summary>
    Public WriteOnly Property mHeightMinValue() As Double
        Set(ByVal value As Double)

            If Not Me.DesignMode Then
                mMainBackBar.StartValue = value
                mMainScale.MinValue = value
                mSecondScale.MinValue = value
                mSecondBackBar.StartValue = value
                mLTDScale.MinValue = value
                mLTDBackBar.StartValue = value
                mAlarmScale.MinValue = mTank.mTankHeight * 0.75
                mAlarmBackBar.StartValue = mTank.mTankHeight * 0.75

            End If

        End Set
    End Property


    ''' <summary>
    ''' Upper bound of the safe band on the common scale, in the same height units as the scales.
    ''' </summary>
    Public WriteOnly Property mHeightSafeMaxValue() As Double
        Set(ByVal value As Double)
            If Not Me.DesignMode Then
                mLevelSafeRange.EndValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lower bound of the same safe band.
    ''' </summary>
    Public WriteOnly Property mHeightSafeMinValue() As Double
        Set(ByVal value As Double)
            If Not Me.DesignMode Then
                mLevelSafeRange.StartValue = value
            End If
        End Set
    End Property


#End Region
    ''' <summary>
    ''' The getter reads the configured name and returns an empty string when the tank or its config
    ''' is missing. The setter writes only the xTankName label, so reading back does not return the
    ''' value just set.
    ''' </summary>
    Public Property mTankName() As String
        Get
            If _Tank Is Nothing Then Return ""
            If _Tank.mConfig Is Nothing Then Return ""
            Return _Tank.mConfig.fTankName
        End Get
        Set(ByVal value As String)
            If Not Me.DesignMode Then
                xTankName.Text = value
            End If
        End Set
    End Property

    Private ReadOnly Property mTankNameItem() As GaugeText
        Get
            Return xGauge.GaugeItems.Item("xLabTankName")
        End Get
    End Property

    ''' <summary>
    ''' Public so callers can change the gauge access message directly.
    ''' </summary>
    Public ReadOnly Property mGaugeAccessMessage() As GaugeText
        Get
            Return xGauge.GaugeItems.Item("xLabGaugeAccess")
        End Get
    End Property
    Private ReadOnly Property mAlertImageItem() As GaugeImage
        Get
            Return xGauge.GaugeItems.Item("xImageAlert")
        End Get
    End Property


    Private ReadOnly Property mFlowImageItem() As GaugeImage
        Get
            Return xGauge.GaugeItems.Item("xFlowDirection")
        End Get
    End Property

    Private ReadOnly Property mFlowNumber() As GaugeIndicator
        Get
            Return xGauge.GaugeItems.Item("xFlowNumber")
        End Get
    End Property
    ''' <summary>
    ''' Communication state indicator for the tank connection.
    ''' </summary>
    Private ReadOnly Property mTankConnectionItem() As StateIndicator
        Get
            Return xGauge.GaugeItems.Item("xGaugeCommState")
        End Get
    End Property

    Private ReadOnly Property mProductName() As GaugeText
        Get
            Return xGauge.GaugeItems.Item("xLabProduct")
        End Get
    End Property

    ''' <summary>
    ''' Uses the alternate image while the tank status is invalid. The number is the absolute volume
    ''' flow, with a missing value read as 0. It shows only when strictly above the configured
    ''' minimum: a flow of -12 with a minimum of 5 shows 12, while a flow of exactly 5 is hidden.
    ''' </summary>
    Public Sub showIn()

        If _Tank.isInvalidStatus Then
            mFlowImageItem.Image = My.Resources.rIn_48_2
        Else
            mFlowImageItem.Image = My.Resources.rIn_48
        End If
        mFlowImageItem.Visible = True
        mFlowNumber.Value = Math.Abs(_Tank.mData.fVolumeFlow.GetValueOrDefault(0))
        If mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow Then
            mFlowNumber.Visible = True
        Else
            mFlowNumber.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as showIn with the outflow images. The sign is dropped from the number, so only
    ''' the image tells the direction.
    ''' </summary>
    Public Sub showOut()

        If _Tank.isInvalidStatus Then
            mFlowImageItem.Image = My.Resources.rOut_48_2
        Else
            mFlowImageItem.Image = My.Resources.rOut_48
        End If
        mFlowImageItem.Visible = True
        mFlowNumber.Value = Math.Abs(_Tank.mData.fVolumeFlow.GetValueOrDefault(0))
        If mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow Then
            mFlowNumber.Visible = True
        Else
            mFlowNumber.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Also resets the value to 0, so a later show method starts from fresh data rather than a
    ''' stale reading.
    ''' </summary>
    Public Sub hideFlow()
        mFlowImageItem.Visible = False
        mFlowNumber.Visible = False
        mFlowNumber.Value = 0
    End Sub

    ''' <summary>
    ''' Background frame of the gauge.
    ''' </summary>
    Private ReadOnly Property mBgFrame() As GaugeFrame
        Get
            Return xGauge.Frame
        End Get
    End Property
End Class
