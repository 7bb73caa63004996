' Tank calculator form that works on three copies of one tank picked in xTankSelect1: _Tank1 is
' the starting state, _Tank3 the end state, and _Tank2 the field-by-field difference Tank3 minus
' Tank1. setTank builds the three copies from clones of the chosen tank's data and gives each its
' own virtual gauge, then binds each copy to its xTank view. Pressing Enter in a Tank1 or Tank3
' box updates that tank, runs its calculator, then calls calcTank2 to redo the differences. A
' value typed in a Tank2 box is taken as a change: Tank3 becomes Tank1 plus that change, and Tank3
' is recalculated, which rebuilds Tank2. No calculation happens until setTank has built the tanks.
Imports DalnoLix.Entity

Public Class FrmTankCalculator


    '用于保存显示的罐实例
    Dim WithEvents _Tank1 As TankBase
    ''' <summary>
    ''' _Tank2 holds the change from _Tank1 to _Tank3; calcTank2 keeps its fields in step, except
    ''' the flow, which is typed directly in xFlow2.
    ''' </summary>
    Dim WithEvents _Tank2 As TankBase
    ''' <summary>
    ''' _Tank3 is the end state; edits on the Tank2 page are turned into _Tank3 values before
    ''' anything is recalculated.
    ''' </summary>
    Dim WithEvents _Tank3 As TankBase

    ''' <summary>
    ''' Builds a separate gauge for one calculator tank: the main gauge's data is cloned and passed,
    ''' with the main gauge's config and protocol, to the tank farm's getNewGauge, so each
    ''' calculator tank gets its own gauge data object. A tank with no main gauge raises
    ''' TMException, which setTank logs and rethrows and the tank selector shows in a message box.
    ''' </summary>
    Private Function createVirtualGauge(ByVal pTank As TankBase) As GaugeBase
        If pTank.mMainGauge Is Nothing Then
            Throw New TMException("此罐未配置主仪表，无法打开计算窗体。")
        End If
        Dim vMainGauge As GaugeBase = pTank.mMainGauge
        '克隆仪表值对象
        Dim vVirtualData As GaugeData = CType(vMainGauge.mData.Clone, GaugeData)
        Return MyHub.mModuleMain.mTankFarm.getNewGauge(vMainGauge.mConfig, vMainGauge.mContextProtocol, vVirtualData)
    End Function

    ''' <summary>
    ''' Builds the three calculator tanks from the selected tank, each from its own clone of
    ''' pTank.mData and its own virtual gauge, binds each to its xTank view, then fills the three
    ''' panels. Tank1 and Tank3 start from the current readings; Tank2 starts with its quantities at
    ''' 0 and its ref density and VCF at 1, and those values stay on screen until the first
    ''' calcTank2 replaces them with differences.
    ''' </summary>
    Private Sub setTank(ByVal pTank As TankBase)
        Try
            Dim vTankData As TankData

            vTankData = CType(pTank.mData.Clone, TankData)
            Me._Tank1 = New TankBase(pTank.mConfig, vTankData)
            Me._Tank1.init(True)
            Me._Tank1.addGauge(createVirtualGauge(pTank))

            Me.xTank1.mTank = Me._Tank1
            Me.xTank1.hideForCalcultor()
            Me.xTank1.run()

            Dim vTank2Data As TankData
            vTank2Data = CType(pTank.mData.Clone, TankData)

            Me._Tank2 = New TankBase(pTank.mConfig, vTank2Data)
            ' Copied from Tank1 after Tank1.init has run, so Tank2 uses the same tank height as
            ' Tank1.
            Me._Tank2.mTankHeight = Me._Tank1.mTankHeight
            Me._Tank2.mData.fLevel = 0
            Me._Tank2.mData.fTOV = 0
            Me._Tank2.mData.fWaterLevel = 0
            Me._Tank2.mData.fWaterVolume = 0
            Me._Tank2.mData.fTemperature = 0
            Me._Tank2.mData.fGOV = 0
            Me._Tank2.mData.fVolumeFlow = 0
            ''流速为零，没有到限时间 
            Me._Tank2.mData.fTimeToFillEmpty = 0
            Me._Tank2.mData.fRefDensity = 1
            Me._Tank2.mData.fVCF = 1
            Me._Tank2.mData.fTGSV = 0
            Me._Tank2.mData.fTotalWeight = 0
            Me._Tank2.mData.fWeightInAir = 0
            Me._Tank2.init()
            Me._Tank2.addGauge(createVirtualGauge(pTank))
            Me.xTank2.mTank = Me._Tank2
            Me.xTank2.hideForCalcultor()
            Me.xTank2.run()

            Dim vTank3Data As TankData
            vTank3Data = CType(pTank.mData.Clone, TankData)

            Me._Tank3 = New TankBase(pTank.mConfig, vTank3Data)

            Me._Tank3.init()
            Me._Tank3.addGauge(createVirtualGauge(pTank))
            Me.xTank3.mTank = Me._Tank3
            Me.xTank3.hideForCalcultor()
            Me.xTank3.run()

            Me.showTank1()
            Me.showTank2()
            Me.showTank3()

        Catch ex As Exception
            ' If any step fails, the error is logged and all three fields are set back to Nothing,
            ' so the handlers treat the form as having no tank; the exception then goes back to
            ' the caller.
            MyHub.mBase.mDebugLog.writerError(Me, ex, "FrmTankCalculator.setTank")
            Me._Tank1 = Nothing
            Me._Tank2 = Nothing
            Me._Tank3 = Nothing
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes Tank1's values into its boxes. A missing value shows 0, except observed and ref
    ''' density, which show 1000, and observed and ambient temperature, which show 20. Levels use no
    ''' decimals, TOV, volumes and masses three, temperatures two, densities one.
    ''' </summary>
    Private Sub showTank1()

        xProductName.Text = _Tank1.mProductName
        xLevel1.Text = _Tank1.mData.fLevel.GetValueOrDefault(0).ToString("f0")
        xTOV1.Text = _Tank1.mData.fTOV.GetValueOrDefault(0).ToString("f3")
        xWaterLevel1.Text = _Tank1.mData.fWaterLevel.GetValueOrDefault(0).ToString("f0")
        xWaterVolume1.Text = _Tank1.mData.fWaterVolume.GetValueOrDefault(0).ToString("f3")
        xProductTem1.Text = _Tank1.mData.fTemperature.GetValueOrDefault(0).ToString("f2")
        xGOV1.Text = _Tank1.mData.fGOV.GetValueOrDefault(0).ToString("f3")
        xObsDensity1.Text = _Tank1.mData.fObsDensity.GetValueOrDefault(1000).ToString("f1")
        xObsTem1.Text = _Tank1.mData.fObsTemperature.GetValueOrDefault(20).ToString("f2")
        xRefDensity1.Text = _Tank1.mData.fRefDensity.GetValueOrDefault(1000).ToString("f1")
        ' VCF and the shell temperature revision go through Decimal instead of a fixed format
        ' string, so they are not cut to a set number of decimals.
        xVCF1.Text = CStr(Convert.ToDecimal(_Tank1.mData.fVCF.GetValueOrDefault(0)))
        xSurroundingsTem1.Text = _Tank1.mData.fTambient.GetValueOrDefault(20).ToString("f2")
        xTankTemRevise1.Text = CStr(Convert.ToDecimal(_Tank1.mCalculator.mTankShellTemRevise))
        xAvailableProduct1.Text = _Tank1.mData.fAvaiableProduct.GetValueOrDefault(0).ToString("f3")
        xAvailableSpace1.Text = _Tank1.mData.fAvaiableRoom.GetValueOrDefault(0).ToString("f3")
        xTGSV1.Text = _Tank1.mData.fTGSV.GetValueOrDefault(0).ToString("f3")
        xTotalMass1.Text = _Tank1.mData.fTotalWeight.GetValueOrDefault(0).ToString("f3")
        xAirMass1.Text = _Tank1.mData.fWeightInAir.GetValueOrDefault(0).ToString("f3")
        Me.xTank1.refreshMe()
    End Sub

    ''' <summary>
    ''' Fills Tank2's panel and derives the two time texts from the flow typed in xFlow2. Both times
    ''' appear only when the flow is non-zero and Tank2 has a TOV; in every other case both boxes
    ''' are cleared.
    ''' </summary>
    Private Sub showTank2()

        xLevel2.Text = _Tank2.mData.fLevel.GetValueOrDefault(0).ToString("f0")
        xTOV2.Text = _Tank2.mData.fTOV.GetValueOrDefault(0).ToString("f3")
        xWaterLevel2.Text = _Tank2.mData.fWaterLevel.GetValueOrDefault(0).ToString("f0")
        xWaterVolume2.Text = _Tank2.mData.fWaterVolume.GetValueOrDefault(0).ToString("f3")
        xProductTem2.Text = _Tank2.mData.fTemperature.GetValueOrDefault(0).ToString("f2")
        xGOV2.Text = _Tank2.mData.fGOV.GetValueOrDefault(0).ToString("f3")
        xRefDensity2.Text = _Tank2.mData.fRefDensity.GetValueOrDefault(0).ToString("f1")
        xVCF2.Text = CStr(Convert.ToDecimal(_Tank2.mData.fVCF.GetValueOrDefault(0)))
        xFlow2.Text = _Tank2.mData.fVolumeFlow.GetValueOrDefault(0).ToString("f3")
        If System.Math.Abs(_Tank2.mData.fVolumeFlow.GetValueOrDefault) > 0 Then
            If _Tank2.mData.fTOV.HasValue Then
                ' The TOV change divided by the flow is taken as hours. Example: a TOV change of
                ' 120 and a flow of 40 give 3, shown as 0天3小时0分0秒.
                Dim vTime As Double = Math.Abs(_Tank2.mData.fTOV.Value / CDec(_Tank2.mData.fVolumeFlow))
                If vTime > 0 Then
                    Dim vRangeTime As TimeSpan = TimeSpan.FromHours(vTime)
                    xNeedTime2.Text = vRangeTime.Days & "天" & vRangeTime.Hours & "小时" & vRangeTime.Minutes & "分" & vRangeTime.Seconds & "秒"
                Else
                    xNeedTime2.Text = String.Empty
                End If

                ' Time to the safe limit, in seconds. When Tank2's TOV is positive it uses the
                ' room left from Tank1's TOV up to fMaxSafeVolume; when negative, the amount Tank1
                ' holds above fMinSafeVolume. Each is divided by the absolute flow and multiplied
                ' by 3600. Example: a max of 1000, a Tank1 TOV of 800 and a flow of 50 give 200 /
                ' 50 × 3600 = 14400 seconds, shown as 0天4小时0分0秒.
                If _Tank2.mData.fTOV.GetValueOrDefault(0) > 0 Then
                    _Tank2.mData.fTimeToFillEmpty = (_Tank1.mConfig.fMaxSafeVolume - _Tank1.mData.fTOV.GetValueOrDefault(0)) / System.Math.Abs(_Tank2.mData.fVolumeFlow.GetValueOrDefault) * 3600
                ElseIf _Tank2.mData.fTOV.GetValueOrDefault(0) < 0 Then
                    ' Tank1's fTOV is used here as a nullable value, so if it is missing the
                    ' result is Nothing; the > 0 test below then fails, and the limit box is
                    ' cleared.
                    _Tank2.mData.fTimeToFillEmpty = ((_Tank1.mData.fTOV - _Tank1.mConfig.fMinSafeVolume) / System.Math.Abs(_Tank2.mData.fVolumeFlow.GetValueOrDefault)) * 3600
                Else
                    _Tank2.mData.fTimeToFillEmpty = 0
                End If

                ' The result is stored in Tank2's fTimeToFillEmpty. It is only shown when it is
                ' above 0, so a zero TOV change leaves the box empty.
                If _Tank2.mData.fTimeToFillEmpty > 0 Then
                    Dim vTime2 As TimeSpan = TimeSpan.FromSeconds(_Tank2.mData.fTimeToFillEmpty)
                    xNeedLimitTime2.Text = vTime2.Days & "天" & vTime2.Hours & "小时" & vTime2.Minutes & "分" & vTime2.Seconds & "秒"
                Else
                    xNeedLimitTime2.Text = String.Empty
                End If

            Else
                xNeedTime2.Text = String.Empty
                xNeedLimitTime2.Text = String.Empty
            End If

        Else
            xNeedTime2.Text = String.Empty
            xNeedLimitTime2.Text = String.Empty
        End If
        xTGSV2.Text = _Tank2.mData.fTGSV.GetValueOrDefault(0).ToString("f3")
        xTotalMass2.Text = _Tank2.mData.fTotalWeight.GetValueOrDefault(0).ToString("f3")
        xAirMass2.Text = _Tank2.mData.fWeightInAir.GetValueOrDefault(0).ToString("f3")

        Me.xTank2.refreshMe()
    End Sub

    ''' <summary>
    ''' Same as showTank1 but for Tank3. There is no product name box, and a missing ambient
    ''' temperature shows 0.
    ''' </summary>
    Private Sub showTank3()

        xLevel3.Text = _Tank3.mData.fLevel.GetValueOrDefault(0).ToString("f0")
        xTOV3.Text = _Tank3.mData.fTOV.GetValueOrDefault(0).ToString("f3")
        xWaterLevel3.Text = _Tank3.mData.fWaterLevel.GetValueOrDefault(0).ToString("f0")
        xWaterVolume3.Text = _Tank3.mData.fWaterVolume.GetValueOrDefault(0).ToString("f3")
        xProductTem3.Text = _Tank3.mData.fTemperature.GetValueOrDefault(0).ToString("f2")
        xGOV3.Text = _Tank3.mData.fGOV.GetValueOrDefault(0).ToString("f3")
        xObsDensity3.Text = _Tank3.mData.fObsDensity.GetValueOrDefault(1000).ToString("f1")
        xObsTem3.Text = _Tank3.mData.fObsTemperature.GetValueOrDefault(20).ToString("f2")
        xRefDensity3.Text = _Tank3.mData.fRefDensity.GetValueOrDefault(1000).ToString("f1")
        xVCF3.Text = CStr(Convert.ToDecimal(_Tank3.mData.fVCF.GetValueOrDefault(0)))
        xSurroundingsTem3.Text = _Tank3.mData.fTambient.GetValueOrDefault(0).ToString("f2")
        xTankTemRevise3.Text = CStr(Convert.ToDecimal(_Tank3.mCalculator.mTankShellTemRevise))
        xAvailableProduct3.Text = _Tank3.mData.fAvaiableProduct.GetValueOrDefault(0).ToString("f3")
        xAvailableSpace3.Text = _Tank3.mData.fAvaiableRoom.GetValueOrDefault(0).ToString("f3")
        xTGSV3.Text = _Tank3.mData.fTGSV.GetValueOrDefault(0).ToString("f3")
        xTotalMass3.Text = _Tank3.mData.fTotalWeight.GetValueOrDefault(0).ToString("f3")
        xAirMass3.Text = _Tank3.mData.fWeightInAir.GetValueOrDefault(0).ToString("f3")
        Me.xTank3.refreshMe()
    End Sub

    ''' <summary>
    ''' Recalculates Tank1 after one of its inputs changed. calcTank2 runs before showTank1, so the
    ''' difference panel is rebuilt from the new Tank1 values.
    ''' </summary>
    Private Sub calcTank1()
        If _Tank1 Is Nothing Then Return
        _Tank1.mCalculator.run()
        Me.calcTank2()
        Me.showTank1()
    End Sub
    ''' <summary>
    ''' Hands a typed TOV to Tank1's calculator through calcByVolumeChanged, then refreshes the
    ''' differences and Tank1's panel.
    ''' </summary>
    Private Sub calcTank1ByVolume(ByVal pTOV As Double)
        If _Tank1 Is Nothing Then Return
        _Tank1.mCalculator.calcByVolumeChanged(pTOV)
        Me.calcTank2()
        Me.showTank1()
    End Sub


    ''' <summary>
    ''' Same sequence as calcTank1, but for the end tank.
    ''' </summary>
    Private Sub calcTank3()
        If _Tank3 Is Nothing Then Return
        _Tank3.mCalculator.run()
        Me.calcTank2()
        Me.showTank3()
    End Sub

    ''' <summary>
    ''' Volume-driven counterpart of calcTank3, used when a TOV is typed on the Tank3 page.
    ''' </summary>
    Private Sub calcTank3ByVolume(ByVal pTOV As Double)
        If _Tank3 Is Nothing Then Return
        _Tank3.mCalculator.calcByVolumeChanged(pTOV)
        Me.calcTank2()
        Me.showTank3()
    End Sub
    ''' <summary>
    ''' Turns a typed TOV change into an end TOV: Tank1's TOV plus pTOV goes to Tank3's calculator,
    ''' then Tank2 is rebuilt from the new Tank3. Example: a Tank1 TOV of 500 and a typed 120 give
    ''' Tank3 620.
    ''' </summary>
    Private Sub calcTank2ByVolume(ByVal pTOV As Double)
        'TabPage2
        If _Tank2 Is Nothing Then Return
        _Tank3.mCalculator.calcByVolumeChanged(_Tank1.mData.fTOV + pTOV)
        Me.calcTank2()
        Me.showTank3()
    End Sub
    ''' <summary>
    ''' 根据Tank1,Tank3计算Tank2,只计算增量
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub calcTank2()
        ' Each field is Tank3 minus Tank1, with missing values counted as 0; for example, levels
        ' of 7000 and 5000 give 2000. Level and water level are also written into Tank2's main
        ' gauge data, so its gauge shows the same numbers. Ref density and VCF become differences
        ' too, replacing the 1 set in setTank.
        _Tank2.mData.fLevel = _Tank3.mData.fLevel.GetValueOrDefault(0) - _Tank1.mData.fLevel.GetValueOrDefault(0)
        _Tank2.mMainGauge.mData.fLevel = _Tank2.mData.fLevel

        _Tank2.mData.fTOV = _Tank3.mData.fTOV.GetValueOrDefault(0) - _Tank1.mData.fTOV.GetValueOrDefault(0)
        _Tank2.mData.fWaterLevel = _Tank3.mData.fWaterLevel.GetValueOrDefault(0) - _Tank1.mData.fWaterLevel.GetValueOrDefault(0)
        _Tank2.mMainGauge.mData.fWaterLevel = _Tank2.mData.fWaterLevel

        _Tank2.mData.fWaterVolume = _Tank3.mData.fWaterVolume.GetValueOrDefault(0) - _Tank1.mData.fWaterVolume.GetValueOrDefault(0)
        _Tank2.mData.fTemperature = _Tank3.mData.fTemperature.GetValueOrDefault(0) - _Tank1.mData.fTemperature.GetValueOrDefault(0)
        _Tank2.mData.fGOV = _Tank3.mData.fGOV.GetValueOrDefault(0) - _Tank1.mData.fGOV.GetValueOrDefault(0)
        _Tank2.mData.fRefDensity = _Tank3.mData.fRefDensity.GetValueOrDefault(0) - _Tank1.mData.fRefDensity.GetValueOrDefault(0)
        _Tank2.mData.fVCF = _Tank3.mData.fVCF.GetValueOrDefault(0) - _Tank1.mData.fVCF.GetValueOrDefault(0)

        _Tank2.mData.fTGSV = _Tank3.mData.fTGSV.GetValueOrDefault(0) - _Tank1.mData.fTGSV.GetValueOrDefault(0)
        _Tank2.mData.fTotalWeight = _Tank3.mData.fTotalWeight.GetValueOrDefault(0) - _Tank1.mData.fTotalWeight.GetValueOrDefault(0)
        _Tank2.mData.fWeightInAir = _Tank3.mData.fWeightInAir.GetValueOrDefault(0) - _Tank1.mData.fWeightInAir.GetValueOrDefault(0)
        ' The flow keeps whatever xFlow2 last stored; it is not derived from Tank1 and Tank3.
        _Tank2.mData.fVolumeFlow = _Tank2.mData.fVolumeFlow

        Me.showTank2()

    End Sub
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' Switches the calculator to another tank. An empty selection does nothing. The old Tank1 is
    ''' disposed, and the calculator is rebuilt only if the tank farm's dictionary holds the chosen
    ''' GUID. Failures from setTank, such as a tank without a main gauge, are shown to the user
    ''' instead of leaving the event.
    ''' </summary>
    Private Sub xTankSelect1_SelectedIndexChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTankSelect1.SelectedIndexChange
        If xTankSelect1.mTankGID = Guid.Empty Then Return
        If _Tank1 IsNot Nothing Then
            _Tank1.Dispose()
        End If
        Dim vMod As DalnoLix.TankMonitor.TankFarm = MyHub.mModuleMain.mTankFarm
        Dim vDict As Dictionary(Of Guid, TankBase) = vMod.getTankObjectDict(False)
        If vDict.ContainsKey(xTankSelect1.mTankGID) Then
            Try
                Me.setTank(vDict(xTankSelect1.mTankGID))
            Catch ex As Exception
                MsgBox(ex.Message, , MyHub.mBase.appTitle)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Inputs act only on Enter. Val reads the leading number of the text, so a box holding no
    ''' number gives 0. The level is copied into the main gauge data as well before calcTank1,
    ''' matching what calcTank2 does for Tank2.
    ''' </summary>
    Private Sub xLevel1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xLevel1.KeyUp
        If e.KeyCode = Keys.Enter Then
            If _Tank1 Is Nothing Then Return
            Me._Tank1.mData.fLevel = Val(xLevel1.Text)
            Me._Tank1.mMainGauge.mData.fLevel = Me._Tank1.mData.fLevel
            Me.calcTank1()
        End If
    End Sub

    Private Sub xWaterLevel1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xWaterLevel1.KeyUp
        If e.KeyCode = Keys.Enter Then
            If _Tank1 Is Nothing Then Return
            Me._Tank1.mData.fWaterLevel = Val(xWaterLevel1.Text)
            Me._Tank1.mMainGauge.mData.fWaterLevel = Me._Tank1.mData.fWaterLevel
            Me.calcTank1()
        End If
    End Sub

    ''' <summary>
    ''' Temperature, like ref density in the next handler, goes to the tank data only, not to the
    ''' gauge.
    ''' </summary>
    Private Sub xProductTem1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xProductTem1.KeyUp
        If e.KeyCode = Keys.Enter Then
            If _Tank1 Is Nothing Then Return
            Me._Tank1.mData.fTemperature = Val(xProductTem1.Text)
            Me.calcTank1()
        End If
    End Sub

    Private Sub xRefDensity1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xRefDensity1.KeyUp
        If e.KeyCode = Keys.Enter Then
            If _Tank1 Is Nothing Then Return
            Me._Tank1.mData.fRefDensity = Val(xRefDensity1.Text)
            Me.calcTank1()
        End If
    End Sub

    ''' <summary>
    ''' Tank2 inputs are changes. Tank3's level becomes Tank1's level plus the typed change, then
    ''' calcTank3 recalculates Tank3 and, through calcTank2, rebuilds Tank2. Example: a Tank1 level
    ''' of 3000 and a typed 500 put Tank3 at 3500.
    ''' </summary>
    Private Sub xLevel2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xLevel2.KeyUp
        If e.KeyCode = Keys.Enter Then
            If _Tank2 Is Nothing Then Return
            Me._Tank2.mData.fLevel = Val(xLevel2.Text)
            Me._Tank2.mMainGauge.mData.fLevel = _Tank2.mData.fLevel.GetValueOrDefault(0)
            Me._Tank3.mData.fLevel = _Tank1.mData.fLevel.GetValueOrDefault(0) + _Tank2.mData.fLevel.GetValueOrDefault(0)
            Me._Tank3.mMainGauge.mData.fLevel = _Tank3.mData.fLevel
            Me.calcTank3()
        End If
    End Sub


    ''' <summary>
    ''' Same pattern for water level: Tank1's water level plus the typed change becomes Tank3's,
    ''' mirrored into Tank3's gauge.
    ''' </summary>
    Private Sub xWaterLevel2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xWaterLevel2.KeyUp
        'TabPage2
        If e.KeyCode = Keys.Enter Then
            If _Tank2 Is Nothing Then Return
            Me._Tank2.mData.fWaterLevel = Val(xWaterLevel2.Text)
            Me._Tank2.mMainGauge.mData.fWaterLevel = _Tank2.mData.fWaterLevel.GetValueOrDefault(0)
            Me._Tank3.mData.fWaterLevel = _Tank1.mData.fWaterLevel.GetValueOrDefault(0) + _Tank2.mData.fWaterLevel.GetValueOrDefault(0)
            Me._Tank3.mMainGauge.mData.fWaterLevel = _Tank3.mData.fWaterLevel
            Me.calcTank3()
        End If
    End Sub

    ''' <summary>
    ''' Tank3's temperature becomes Tank1's temperature plus the typed change, converted to Decimal
    ''' before it is stored.
    ''' </summary>
    Private Sub xProductTem2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xProductTem2.KeyUp
        'TabPage2
        If e.KeyCode = Keys.Enter Then
            If _Tank3 Is Nothing Then Return
            Me._Tank3.mData.fTemperature = CDec(_Tank1.mData.fTemperature.GetValueOrDefault(0) + Val(xProductTem2.Text))
            Me.calcTank3()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for ref density: Tank1's value plus the typed change becomes Tank3's.
    ''' </summary>
    Private Sub xRefDensity2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xRefDensity2.KeyUp
        'TabPage2
        If e.KeyCode = Keys.Enter Then
            If _Tank3 Is Nothing Then Return
            Me._Tank3.mData.fRefDensity = CDec(_Tank1.mData.fRefDensity.GetValueOrDefault(0) + Val(xRefDensity2.Text))
            Me.calcTank3()
        End If
    End Sub

    ''' <summary>
    ''' The flow is only stored on Tank2 and read by showTank2 for the two time boxes; no tank is
    ''' recalculated.
    ''' </summary>
    Private Sub xFlow2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xFlow2.KeyUp
        'TabPage2
        If e.KeyCode = Keys.Enter Then
            If _Tank2 Is Nothing Then Return
            Me._Tank2.mData.fVolumeFlow = Val(xFlow2.Text)
            Me.showTank2()
        End If
    End Sub

    ''' <summary>
    ''' Tank3 inputs are absolute end values. The level is mirrored into Tank3's gauge data before
    ''' calcTank3.
    ''' </summary>
    Private Sub xLevel3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xLevel3.KeyUp
        'TabPage3
        If e.KeyCode = Keys.Enter Then
            If _Tank3 Is Nothing Then Return
            Me._Tank3.mData.fLevel = Val(xLevel3.Text)
            Me._Tank3.mMainGauge.mData.fLevel = _Tank3.mData.fLevel
            Me.calcTank3()
        End If
    End Sub

    Private Sub xWaterLevel3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xWaterLevel3.KeyUp
        'TabPage3
        If e.KeyCode = Keys.Enter Then
            If _Tank3 Is Nothing Then Return
            Me._Tank3.mData.fWaterLevel = Val(xWaterLevel3.Text)
            Me._Tank3.mMainGauge.mData.fWaterLevel = _Tank3.mData.fWaterLevel
            Me.calcTank3()
        End If
    End Sub

    ''' <summary>
    ''' Absolute end temperature for Tank3, stored as Decimal; ref density in the next handler is
    ''' handled the same way.
    ''' </summary>
    Private Sub xProductTem3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xProductTem3.KeyUp
        'TabPage3
        If e.KeyCode = Keys.Enter Then
            If _Tank3 Is Nothing Then Return
            Me._Tank3.mData.fTemperature = CDec(Val(xProductTem3.Text))
            Me.calcTank3()
        End If
    End Sub

    Private Sub xRefDensity3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xRefDensity3.KeyUp
        'TabPage3
        If e.KeyCode = Keys.Enter Then
            If _Tank3 Is Nothing Then Return
            Me._Tank3.mData.fRefDensity = CDec(Val(xRefDensity3.Text))
            Me.calcTank3()
        End If
    End Sub

    ''' <summary>
    ''' Gives the box the alert colour while its number is above Tank1's fMaxSafeVolume. TextChanged
    ''' also fires when showTank1 writes the box, so computed values are flagged as well.
    ''' </summary>
    Private Sub xTOV1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTOV1.TextChanged
        If _Tank1 Is Nothing Then Return
        If Val(xTOV1.Text) > _Tank1.mConfig.fMaxSafeVolume Then
            xTOV1.BackColor = TankBase.sDefaultAlertColor
        Else
            xTOV1.BackColor = Color.FromKnownColor(KnownColor.Window)
        End If

    End Sub

    ''' <summary>
    ''' calcTank3ByVolume checks _Tank3 itself, so this handler needs no check of its own.
    ''' </summary>
    Private Sub xTOV3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xTOV3.KeyUp
        'TabPage3
        If e.KeyCode = Keys.Enter Then
            Me.calcTank3ByVolume(Val(xTOV3.Text))
        End If
    End Sub

    ''' <summary>
    ''' Same alert colouring for Tank3, against Tank3's own max safe volume.
    ''' </summary>
    Private Sub xTOV3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTOV3.TextChanged
        If _Tank3 Is Nothing Then Return
        If Val(xTOV3.Text) > _Tank3.mConfig.fMaxSafeVolume Then
            xTOV3.BackColor = TankBase.sDefaultAlertColor
        Else
            xTOV3.BackColor = Color.FromKnownColor(KnownColor.Window)
        End If

    End Sub

    Private Sub xTOV1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xTOV1.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.calcTank1ByVolume(Val(xTOV1.Text))
        End If
    End Sub

    ''' <summary>
    ''' The typed value is a TOV change, which calcTank2ByVolume turns into Tank3's TOV.
    ''' </summary>
    Private Sub xTOV2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xTOV2.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.calcTank2ByVolume(Val(xTOV2.Text))
        End If
    End Sub


    ''' <summary>
    ''' Derives Tank1 from a typed total mass through the calculator. A calculator error is shown in
    ''' a message box, and both panels are refreshed anyway.
    ''' </summary>
    Private Sub xTotalMass1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xTotalMass1.KeyUp
        If e.KeyCode = Keys.Enter Then

            If _Tank1 Is Nothing Then Return
            Try
                _Tank1.mCalculator.calcByTotalMassChaned(Val(xTotalMass1.Text))
            Catch ex As Exception
                MsgBox(ex.Message, , MyHub.mBase.appTitle)
            End Try
            Me.showTank1()
            Me.calcTank2()
        End If
    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same as the Tank1 mass handler, but for Tank3.
    ''' </summary>
    Private Sub xTotalMass3_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xTotalMass3.KeyUp
        If e.KeyCode = Keys.Enter Then

            If _Tank3 Is Nothing Then Return
            Try
                _Tank3.mCalculator.calcByTotalMassChaned(Val(xTotalMass3.Text))
            Catch ex As Exception
                MsgBox(ex.Message, , MyHub.mBase.appTitle)
            End Try
            Me.showTank3()
            Me.calcTank2()
        End If
    End Sub

    ''' <summary>
    ''' The typed mass change plus Tank1's total weight becomes Tank3's total mass before the
    ''' calculation; calcTank2 afterwards rebuilds Tank2.
    ''' </summary>
    Private Sub xTotalMass2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xTotalMass2.KeyUp
        'TabPage2
        If e.KeyCode = Keys.Enter Then
            If _Tank3 Is Nothing Then Return

            Try
                _Tank3.mCalculator.calcByTotalMassChaned(Val(xTotalMass2.Text) + _Tank1.mData.fTotalWeight)

            Catch ex As Exception
                MsgBox(ex.Message, , MyHub.mBase.appTitle)
            End Try
            Me.showTank3()
            Me.calcTank2()

        End If
    End Sub

End Class
