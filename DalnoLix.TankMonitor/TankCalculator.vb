' Turns a tank's measured level into volumes, free space and mass for one tank record, working
' from the tank's level-to-volume and level-to-pressure tables loaded from the database. init
' reads the tank configuration, creates the product calculator and loads the tables, so it must
' run before run or calc. calc fills the volume fields on mTank.mData in a fixed order (TOV,
' water, GOV, product, mass, available space), then raises eTankCalcEnd. The inverse entry points
' guess a level from a target volume or mass and call calc again until the result matches. Each
' cached table holds only part of the tank's rows and is reloaded when a requested value falls
' outside it.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Public Class TankCalculator
  Implements IDisposable


  ''' <summary>
  ''' Along with PI and fRefPressure, none of these constants is read by this class's own code.
  ''' </summary>
  Public Const AIRDENSITY As Decimal = 1.1D 'kg/m3
  Public Const PI As Decimal = 3.1415926D
  Public Const fRefPressure As Decimal = 101.325D
  ''' <summary>
  ''' Passed on to ProductCalculatorFactory.createCalculator each time the product calculator is
  ''' rebuilt.
  ''' </summary>
  Public mCreateForCalculator As Boolean
  Public mProductCalculator As ProductCalculator
  Protected _TankName As String
  Public mTank As TankBase
  ''' <summary>
  ''' Overwritten from the tank configuration in init; when False, calcTankShellAmend records a zero
  ''' shell correction.
  ''' </summary>
  Public mCalTankShell As Boolean = True
  Public mCalcVapour As Boolean = False
  Public mTankShellTemRevise As Decimal
  Public mHeatExpansionCoefficient As Decimal
  Public mRefTemperature As Decimal
  ''' <summary>
  ''' Cached level-to-volume rows for the product level; the list may hold only part of the tank's
  ''' rows, and mTankVolumeAllCount is the tank's full row count used to decide whether a reload
  ''' could find more.
  ''' </summary>
  Public mTankVolume As New List(Of DalnoLix.Entity.Config_Tank_H)
  Public mTankVolumeAllCount As Integer
  ''' <summary>
  ''' Rows for the water level, loaded only when a water level exists; mTankVolumeForWaterAllCount
  ''' plays the same role as mTankVolumeAllCount.
  ''' </summary>
  Public mTankVolumeForWater As New List(Of DalnoLix.Entity.Config_Tank_H)
  Public mTankVolumeForWaterAllCount As Integer
  ''' <summary>
  ''' Rows loaded by volume rather than by level, used only when working back from a volume to a
  ''' level.
  ''' </summary>
  Public mTankVolumeForCalcLevel As New List(Of DalnoLix.Entity.Config_Tank_H)
  Public mTankVolumeForCalcLevelAllCount As Integer
  ''' <summary>
  ''' Cached level-to-pressure rows that give the PY volume used for the HY correction;
  ''' mTankPAllCount is the full row count.
  ''' </summary>
  Public mTankPress As New List(Of DalnoLix.Entity.Config_Tank_P)
  Public mTankPAllCount As Integer
  ''' <summary>
  ''' Returned by getVolumeByTable and getWaterVolumeByTable when their table is empty, and used by
  ''' getLevelByVolumeFromTable as the volume at or below which the level is zero.
  ''' </summary>
  Public m_fEmptyVolume As Decimal

  ''' <summary>
  ''' Raised at the end of each successful calc, after every volume field has been filled.
  ''' </summary>
  Public Event eTankCalcEnd As TankCalcEndEventHandler


  ''' <summary>
  ''' Only stores the tank and flag; nothing is read from configuration or the database until init
  ''' runs.
  ''' </summary>
  Public Sub New(ByVal pTank As TankBase, ByVal pCreateForCalculator As Boolean)
    mTank = pTank
    mCreateForCalculator = pCreateForCalculator
  End Sub


  ''' <summary>
  ''' Loads all three level-based tables around the current readings; called from init once the
  ''' configuration values are set.
  ''' </summary>
  Private Sub loadTankVolumeTable()
    Dim itemGID As Guid = mTank.mGID

    MyHub.mBase.mDebugLog.writerDebug("读取罐容表" & mTank.mTankName, "TankCalculator")

    Me.loadTankH()
    Me.loadTankWaterH()
    Me.loadTankP()
  End Sub
  Private Sub loadTankH()
    Using hda As New Base_Tank_HDA
      mTankVolumeAllCount = hda.getCount(mTank.mGID)
      ' The rows fetched depend on the current fLevel, or 0 when there is no level reading.
      mTankVolume = hda.getNear100(mTank.mGID, mTank.mData.fLevel.GetValueOrDefault(0))
    End Using
  End Sub
  Private Sub loadTankWaterH()
    ' With no water reading the previous water rows, possibly empty, are kept.
    If mTank.mData.fWaterLevel.HasValue Then
      Using hda As New Base_Tank_HDA
        mTankVolumeForWaterAllCount = hda.getCount(mTank.mGID)
        mTankVolumeForWater = hda.getNear100(mTank.mGID, CType(mTank.mData.fWaterLevel.Value, Double))
      End Using
    End If
  End Sub
  Private Sub loadTankVolumeForCalcLevelH(ByVal pVolume As Decimal)
    Using hda As New Base_Tank_HDA
      mTankVolumeForCalcLevelAllCount = hda.getCount(mTank.mGID)
      mTankVolumeForCalcLevel = hda.getNear100ByVolume(mTank.mGID, pVolume)
    End Using
  End Sub
  Private Sub loadTankP()
    Dim hda As Base_Tank_PDA
    ' With no level reading the pressure rows are left untouched, so getPYByTable may then find an
    ' empty list and report failure.
    If mTank.mData.fLevel.HasValue Then
      hda = New Base_Tank_PDA
      mTankPAllCount = hda.getCount(mTank.mGID)
      mTankPress = hda.getNear100(mTank.mGID, mTank.mData.fLevel.Value)
    End If
  End Sub

  Public ReadOnly Property WaterVolume As Decimal
    Get
      Return mynWaterVolume
    End Get
  End Property

  ''' <summary>
  ''' Table volume at a level plus the HY correction, with the correction added only when
  ''' calcPYVolume reports full success; its do-nothing results (no density, zero PY volume) leave
  ''' the raw table volume. calcPYVolume also overwrites fHYCorrectionVol on mTank.mData, so calling
  ''' this for a trial level changes that field.
  ''' </summary>
  Protected Overridable Function getTOV(ByVal pLevel As Decimal) As Decimal
    Dim vol As Decimal = getVolumeByTable(pLevel)
    If calcPYVolume(pLevel).mResult = EMSuccessFail.resultSuccess Then
      getTOV = vol + mTank.mData.fHYCorrectionVol.GetValueOrDefault(0.0D)
      getTOV = Math.Round(getTOV, 3)
    Else
      getTOV = vol
    End If
  End Function


  ''' <summary>
  ''' Fills fGTOV from the table, then fTOV as fGTOV plus the HY correction (skipped for the Ship
  ''' product class) plus the shell correction fCTSh. Statuses are inherited from the inputs at each
  ''' step, so a bad level status carries through to fTOV.
  ''' </summary>
  Protected Overridable Sub calcTOVByTable()
    If mTank.mData.fLevel.HasValue Then
      mTank.mData.fGTOV = Math.Round(getVolumeByTable(mTank.mData.fLevel.Value), 3)
      mTank.mData.fGTOVStatusX.inheritStatus(True, mTank.mData.fLevelStatusX)
    Else
      mTank.mData.fGTOV = Nothing
      mTank.mData.fGTOVStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无液位数据,无法计算")
      Exit Sub
    End If

    ' Run even when fGTOV already exists, so fHYCorrectionVol and its status are refreshed before
    ' they are read below.
    calcPYVolume(mTank.mData.fLevel.Value)
    If mTank.mData.fGTOV Is Nothing Then
      mTank.mData.fTOV = Nothing
      mTank.mData.fTOVStatusX.inheritStatus(True, mTank.mData.fGTOVStatusX)
      Exit Sub
    Else
      If Not mProductCalculator Is Nothing AndAlso Not mProductCalculator.mProductConfig Is Nothing AndAlso mProductCalculator.mProductClass = DalnoLix.ShareModule.EnumProductClass.Ship Then
        mTank.mData.fTOV = mTank.mData.fGTOV
        mTank.mData.fTOVStatusX.inheritStatus(True, mTank.mData.fGTOVStatusX)
      Else
        mTank.mData.fTOV = mTank.mData.fGTOV + mTank.mData.fHYCorrectionVol.GetValueOrDefault(0.0D)
        mTank.mData.fTOVStatusX.inheritStatus(True, mTank.mData.fGTOVStatusX, mTank.mData.fHYCorrectionVolStatusX)
      End If
    End If

    If Not mTank.mData.fTOV Is Nothing Then
      ' Uses the TOV that already includes the HY correction, so the shell correction scales the
      ' corrected volume.
      calcTankShellAmend(mTank.mData.fTOV.Value)
      If Not mTank.mData.fCTSh Is Nothing AndAlso mTank.mData.fCTSh.GetValueOrDefault(0.0D) <> 0.0D Then
        mTank.mData.fTOV += mTank.mData.fCTSh.GetValueOrDefault(0.0D)
        mTank.mData.fTOVStatusX.inheritStatus(mTank.mData.fCTShStatusX)
      End If
    End If
    mTank.mData.fTOV = Math.Round(mTank.mData.fTOV.Value, 4)
  End Sub


  ''' <summary>
  ''' Turns the PY table value into fHYCorrectionVol as observed density / 1000 times PY volume,
  ''' e.g. density 850 and PY volume 2 give 1.7. Returns a fail result for a missing table, a
  ''' do-nothing result for a missing density or a zero PY volume, and success otherwise; getTOV
  ''' relies on telling these results apart.
  ''' </summary>
  Protected Function calcPYVolume(ByVal pLevel As Decimal) As SuccessFailResult
    Dim PYVolume As Decimal = 0
    Dim PYRst = getPYByTable(pLevel)
    If PYRst.mResult = EMSuccessFail.resultFail Then
      mTank.mData.fHYCorrectionVol = Nothing
      mTank.mData.fHYCorrectionVolStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, PYRst.mInfo)
      Return PYRst.toSuccessFailResult
    Else
      PYVolume = PYRst.mValue
    End If
    PYRst = Nothing
    If mTank.mData.fObsDensity Is Nothing Then
      mTank.mData.fHYCorrectionVol = Nothing
      Dim noDensityRst = SuccessFailResult.createDoNothingResult("无视密度,无法计算静压修正体积")
      mTank.mData.fHYCorrectionVolStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无视密度,无法计算静压修正体积")
      Return noDensityRst.getSelf
    End If

    ' A zero PY volume, which includes every level at or below zero, stores a correction of 0 with
    ' a common status instead of computing anything.
    If PYVolume = 0 Then
      mTank.mData.fHYCorrectionVol = 0
      Dim zeroRst = SuccessFailResult.createDoNothingResult("")
      mTank.mData.fHYCorrectionVolStatusX.setCommonStatusAndMessage("")
      Return zeroRst.getSelf
    End If

    mTank.mData.fHYCorrectionVol = Math.Round(mTank.mData.fObsDensity.Value / 1000D * PYVolume, 3)
    mTank.mData.fHYCorrectionVolStatusX.inheritStatus(True, mTank.mData.fLevelStatusX, mTank.mData.fObsDensityStatusX)
    Return SuccessFailResult.mSuccessResult
  End Function
  Protected Overridable Sub calcTOV()
    calcTOVByTable()
  End Sub
  ''' <summary>
  ''' Looks up the PY volume for a level in the pressure table with linear interpolation. Levels at
  ''' or below zero give 0, levels below the first row scale its volume in proportion from the
  ''' origin, and levels above the last row return the last row's volume unchanged.
  ''' </summary>
  Public Function getPYByTable(ByVal pLevel As Decimal) As SuccessFailResult(Of Decimal)
    If pLevel <= 0 Then Return SuccessFailResult(Of Decimal).createSuccessResult(0)
    ' Loads the table on first use and fails only if it is still empty afterwards.
    If mTankPress.Count = 0 Then
      Me.loadTankP()
    End If
    If mTankPress.Count = 0 Then Return SuccessFailResult(Of Decimal).createFailResult("无有效静压表数据")
    ' An out-of-range level only triggers a reload when the cached list is smaller than the full
    ' table; the reload is keyed on the current fLevel, not on pLevel.
    If pLevel < mTankPress(0).fHeight OrElse pLevel > mTankPress(mTankPress.Count - 1).fHeight Then
      If mTankPress.Count < mTankPAllCount Then
        Me.loadTankP()
      End If
    End If
    If mTankPress(0).fHeight = pLevel Then Return SuccessFailResult(Of Decimal).createSuccessResult(mTankPress(0).fVolume)
    If mTankPress(0).fHeight > pLevel Then
      Return SuccessFailResult(Of Decimal).createSuccessResult(mTankPress(0).fVolume * (pLevel / mTankPress(0).fHeight))
      '小于第二项的，插入计算
    End If
    If (mTankPress(mTankPress.Count - 1).fHeight < pLevel) Then
      Return SuccessFailResult(Of Decimal).createSuccessResult(mTankPress(mTankPress.Count - 1).fVolume)
    End If
    Dim result As Decimal = 0
    ' Walks adjacent pairs, returning an exact match at either end or interpolating inside the
    ' pair; if no pair brackets the level, result stays 0.
    For index = 0 To mTankPress.Count - 2
      If mTankPress(index).fHeight = pLevel Then
        Return SuccessFailResult(Of Decimal).createSuccessResult(mTankPress(index).fVolume)
      End If
      If mTankPress(index + 1).fHeight = pLevel Then
        Return SuccessFailResult(Of Decimal).createSuccessResult(mTankPress(index + 1).fVolume)
      End If
      If mTankPress(index).fHeight < pLevel AndAlso pLevel < mTankPress(index + 1).fHeight Then
        Dim fH1 As Decimal = mTankPress(index).fHeight
        Dim fH2 As Decimal = mTankPress(index + 1).fHeight
        Dim fV1 As Decimal = mTankPress(index).fVolume
        Dim fV2 As Decimal = mTankPress(index + 1).fVolume
        result = (pLevel - fH1) / (fH2 - fH1) * (fV2 - fV1) + fV1
        Exit For
      End If
    Next
    Return SuccessFailResult(Of Decimal).createSuccessResult(result)
  End Function
  ''' <summary>
  ''' Product volume at a level by linear interpolation over mTankVolume. For rows (100, 50) and
  ''' (200, 90), level 150 gives (150-100)/(200-100)*(90-50)+50 = 70; level 40, below the first row,
  ''' gives 50*(40/100) = 20; anything above the last row returns the last volume.
  ''' </summary>
  Public Function getVolumeByTable(ByVal pLevel As Decimal) As Decimal
    If mTankVolume.Count = 0 Then Return m_fEmptyVolume
    If (pLevel < mTankVolume(0).fHeight) OrElse (pLevel > mTankVolume(mTankVolume.Count - 1).fHeight) Then
      If mTankVolume.Count < mTankVolumeAllCount Then
        Using hda As New Base_Tank_HDA
          ' Unlike the water and pressure lookups, this reload is keyed on the requested level, so
          ' later calls reuse rows around the last level asked for.
          mTankVolume = hda.getNear100(mTank.mGID, pLevel)
        End Using
      End If
    End If
    If (mTankVolume(0).fHeight = pLevel) Then Return mTankVolume(0).fVolume
    If (mTankVolume(0).fHeight > pLevel) Then
      Return mTankVolume(0).fVolume * (pLevel / mTankVolume(0).fHeight)
      '小于第二项的，插入计算
    End If
    If (mTankVolume(mTankVolume.Count - 1).fHeight < pLevel) Then
      Return mTankVolume(mTankVolume.Count - 1).fVolume
    End If
    Dim result As Decimal = 0
    For index = 0 To mTankVolume.Count - 2
      If (mTankVolume(index).fHeight = pLevel) Then
        Return (mTankVolume(index).fVolume)
      End If
      If (mTankVolume(index + 1).fHeight = pLevel) Then
        Return (mTankVolume(index + 1).fVolume)
      End If
      If (mTankVolume(index).fHeight < pLevel) AndAlso (pLevel < mTankVolume(index + 1).fHeight) Then
        Dim fH1 As Decimal = mTankVolume(index).fHeight
        Dim fH2 As Decimal = mTankVolume(index + 1).fHeight
        Dim fV1 As Decimal = mTankVolume(index).fVolume
        Dim fV2 As Decimal = mTankVolume(index + 1).fVolume
        result = ((pLevel - fH1) / (fH2 - fH1)) * (fV2 - fV1) + fV1
        Exit For
      End If
    Next
    Return result
  End Function
  ''' <summary>
  ''' Same interpolation as getVolumeByTable but over the water rows, and a reload is keyed on the
  ''' current water reading rather than on pLevel.
  ''' </summary>
  Public Function getWaterVolumeByTable(ByVal pLevel As Decimal) As Decimal
    If mTankVolumeForWater.Count = 0 Then Return m_fEmptyVolume
    If pLevel < mTankVolumeForWater(0).fHeight OrElse pLevel > mTankVolumeForWater(mTankVolumeForWater.Count - 1).fHeight Then
      If mTankVolumeForWater.Count < mTankVolumeForWaterAllCount Then
        Me.loadTankWaterH()
      End If
    End If
    If mTankVolumeForWater(0).fHeight = pLevel Then Return mTankVolumeForWater(0).fVolume
    If mTankVolumeForWater(0).fHeight > pLevel Then
      Return mTankVolumeForWater(0).fVolume * (pLevel / mTankVolumeForWater(0).fHeight)
      '小于第二项的，插入计算
    End If
    If mTankVolumeForWater(mTankVolumeForWater.Count - 1).fHeight < pLevel Then
      Return mTankVolumeForWater(mTankVolumeForWater.Count - 1).fVolume
    End If
    Dim result As Decimal = 0
    For index = 0 To mTankVolumeForWater.Count - 2
      If mTankVolumeForWater(index).fHeight = pLevel Then
        Return (mTankVolumeForWater(index).fVolume)
      End If
      If mTankVolumeForWater(index + 1).fHeight = pLevel Then
        Return (mTankVolumeForWater(index + 1).fVolume)
      End If
      If (mTankVolumeForWater(index).fHeight < pLevel) AndAlso (pLevel < mTankVolumeForWater(index + 1).fHeight) Then
        Dim fH1 As Decimal = mTankVolumeForWater(index).fHeight
        Dim fH2 As Decimal = mTankVolumeForWater(index + 1).fHeight
        Dim fV1 As Decimal = mTankVolumeForWater(index).fVolume
        Dim fV2 As Decimal = mTankVolumeForWater(index + 1).fVolume
        result = (pLevel - fH1) / (fH2 - fH1) * (fV2 - fV1) + fV1
        Exit For
      End If
    Next
    Return result
  End Function
  ''' <summary>
  ''' Computes the shell correction fCTSh as TOV * (shell temperature - reference temperature) *
  ''' coefficient. Insulated tanks use three times the expansion coefficient and the product
  ''' temperature; non-insulated tanks use twice the coefficient with either the mean of product and
  ''' shell temperatures or (7 * product + ambient) / 8. Example: TOV 1000, 30 degrees, reference
  ''' 20, coefficient 0.000012 on an insulated tank gives 1000*10*0.000036 = 0.36.
  ''' </summary>
  Protected Sub calcTankShellAmend(ByVal pTOV As Decimal)
    With mTank.mData
      ' Cleared first so every early exit below leaves no correction, and calcTOVByTable then adds
      ' nothing.
      .fCTSh = Nothing
      If .fTrefShell Is Nothing Then
        .fCTShStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "罐壁温度不存在,无法计算罐壁修正")
        Exit Sub
      End If
      If .fTemperature Is Nothing Then
        .fCTShStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "产品温度不存在,无法计算罐壁修正")
        Exit Sub
      End If
      ' Checked after the temperature checks, so a disabled correction with missing temperatures
      ' still reports an exception status instead of a zero value.
      If mCalTankShell = False Then
        .fCTSh = 0.0D
        .fCTShStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "不计算罐壁修正")
        Exit Sub
      End If
      Dim coeff As Decimal = 3 * mHeatExpansionCoefficient
      Dim tem As Decimal = mTank.mData.fTemperature.Value
      If mTank.mConfig.fNotHeatInsulation Then
        coeff = 2 * mHeatExpansionCoefficient
        If mTank.mConfig.fUseShellTem Then
          '三三罐壁温度=（产品温度+罐壁温度)/2
          tem = (mTank.mData.fTemperature.Value + mTank.mData.fTrefShell.Value) / 2D
          .fCTShStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "使用罐壁温度修正")
        Else
          '三三的非保温罐没有下面的4的公式
          '4罐壁温度=（7*产品温度+环境大气温度)/8
          If .fTambient Is Nothing Then
            .fCTShStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "环境大气温度无值")
            Exit Sub
          End If
          ' Example: product 30 and ambient 14 give (210 + 14) / 8 = 28.
          tem = (mTank.mData.fTemperature.Value * 7 + mTank.mData.fTambient.Value) / 8D
          .fCTShStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "使用环境大气温度修正")
        End If
      Else
        .fCTShStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "按保温罐修正")
      End If
      .fCTSh = Math.Round(pTOV * (tem - mRefTemperature) * coeff, 3)
      .fCTShStatusX.inheritStatus(.fTemperatureStatusX, .fTOVStatusX)
    End With
  End Sub
  Protected Function calcWaterVolume(ByVal pLevel As Decimal) As Decimal
    Return Me.getWaterVolumeByTable(pLevel)
  End Function
  Protected mynWaterVolume As Decimal
  ''' <summary>
  ''' Copies configuration values into fields, builds the product calculator, loads the tables and
  ''' clears the halt flag; the order matters because loading the tables reads the tank's current
  ''' data, and the cleared halt flag is what lets calc run. If reading the configuration throws,
  ''' the empty volume and shell temperature fields are reset and loading still continues.
  ''' </summary>
  Public Overridable Function init() As HandleResult
    Try
      With mTank.mConfig
        m_fEmptyVolume = .fEmptyVolume
        mTankShellTemRevise = .fGuanBiTemperatureRevise
        mHeatExpansionCoefficient = .fHeatExpansionCoefficient
        ' The tank's own reference temperature wins; the module-wide value is used only when the
        ' tank has none.
        mRefTemperature = mTank.mData.fTref.GetValueOrDefault(MyHub.mModuleMain.mProperty.mRefTemperature)
        mCalTankShell = .fCalTankShell
        mCalcVapour = .fCalcVapour
      End With
    Catch ex As Exception
      m_fEmptyVolume = Nothing
      mTankShellTemRevise = Nothing
      MyHub.mBase.mDebugLog.writerTrace("mRWLockBaseTank锁超时，无法读取罐参数。", "System")
    End Try
    initProductCalculator()
    Me.loadTankVolumeTable()
    _Halt = False
    Return HandleResult.mOKResult
  End Function
  ''' <summary>
  ''' Rebuilds the product calculator, e.g. after the tank's product class changes; the tables are
  ''' kept.
  ''' </summary>
  Public Sub changeProductCalculator()
    initProductCalculator()
  End Sub

  ''' <summary>
  ''' Disposes any previous calculator before replacing it, so each TankCalculator keeps at most
  ''' one.
  ''' </summary>
  Protected Sub initProductCalculator()
    If mProductCalculator IsNot Nothing Then
      mProductCalculator.Dispose()
      mProductCalculator = Nothing
    End If
    mProductCalculator = ProductCalculatorFactory.createCalculator(mTank, mTank.mProductClass, mCreateForCalculator)
  End Sub
  ''' <summary>
  ''' Sets the level that matches a target TOV, recalculates, then writes the target back into fTOV
  ''' so the caller sees exactly the value asked for.
  ''' </summary>
  Public Function calcByVolumeChanged(ByVal pTOV As Decimal) As Boolean

    mTank.mData.fLevel = getLevelByTOV(pTOV)
    calc()
    mTank.mData.fTOV = pTOV
  End Function
  ''' <summary>
  ''' Finds the level that yields a target vacuum mass. It first estimates a volume as mass /
  ''' (reference density / 1000) scaled by TOV/TGSV, turns that into a level, and runs calc. If the
  ''' result misses by more than 2, it steps the level by 1 in the needed direction and recalculates
  ''' until the mass crosses the target.
  ''' </summary>
  Public Function calcByTotalMassChaned(ByVal pMass As Decimal) As Boolean
    Dim tgsv As Decimal, Level As Decimal

    tgsv = mTank.mData.fTOV.Value / mTank.mData.fTGSV.Value
    Level = pMass / (mTank.mData.fRefDensity.Value / 1000D) * tgsv

    mTank.mData.fLevel = getLevelByTOV(Level)
    calc()
    If mTank.mData.fTotalWeight Is Nothing Then
      Throw New CalculatorException("质量不存在,无法计算体积和液位")
    End If
    ' The upward search also stops when the mass stops rising, which ends the loop once the level
    ' passes the top of the table.
    If mTank.mData.fTotalWeight < pMass AndAlso Math.Abs(mTank.mData.fTotalWeight.Value - pMass) > 2.0 Then
      Dim prevWeight As Decimal?
      Do
        prevWeight = mTank.mData.fTotalWeight
        mTank.mData.fLevel = mTank.mData.fLevel + 1
        calc()
      Loop Until mTank.mData.fTotalWeight Is Nothing OrElse mTank.mData.fTotalWeight.Value >= pMass OrElse mTank.mData.fTotalWeight.Value <= prevWeight.Value

    ElseIf mTank.mData.fTotalWeight > pMass AndAlso Math.Abs(mTank.mData.fTotalWeight.Value - pMass) > 2.0 Then
      Do
        mTank.mData.fLevel = mTank.mData.fLevel - 1
        calc()
      Loop Until mTank.mData.fTotalWeight Is Nothing OrElse mTank.mData.fTotalWeight.Value <= pMass
    Else
      '相同的，不用计算
      mTank.mData.fTotalWeight = pMass
    End If
  End Function
  ''' <summary>
  ''' Inverse of getTOV. The target volume is scaled by the current GTOV/TOV ratio into table terms,
  ''' the table gives a height and the local height-per-volume slope, and the height is then nudged
  ''' by the gap between the target and getTOV at that height times the slope. Returns 0 when the
  ''' current GTOV or TOV is missing.
  ''' </summary>
  Protected Function getLevelByTOV(ByVal pVolume As Decimal) As Decimal
    If mTank.mData.fGTOV Is Nothing OrElse mTank.mData.fTOV Is Nothing Then
      Return 0.0D
    End If
    Dim gTov As Decimal = 1D
    ' A zero TOV keeps the ratio at 1 so the division is avoided.
    If mTank.mData.fTOV.Value <> 0D Then gTov = mTank.mData.fGTOV.Value / mTank.mData.fTOV.Value
    Dim pvol As Decimal = pVolume * gTov
    Me.loadTankVolumeForCalcLevelH(pvol)
    Dim heightOnVolume As Decimal, height As Decimal
    height = getLevelByVolumeFromTable(pvol, heightOnVolume)
    Dim tempVolue = getTOV(height)
    Return height + (pVolume - tempVolue) * heightOnVolume
  End Function
  ''' <summary>
  ''' Looks up a height for a volume by interpolating over mTankVolumeForCalcLevel and returns the
  ''' segment's height-per-volume through pHeightOnVolume. That slope is only set when the volume
  ''' falls strictly inside a segment; exact matches and out-of-range volumes leave the caller's
  ''' value as it was, which is 0 in getLevelByTOV.
  ''' </summary>
  Protected Function getLevelByVolumeFromTable(ByVal pVolume As Decimal, ByRef pHeightOnVolume As Decimal) As Decimal
    If mTankVolumeForCalcLevel.Count = 0 Then
      Return 0.0D
    End If
    If pVolume <= m_fEmptyVolume Then Return 0.0D
    If (pVolume < mTankVolumeForCalcLevel(0).fVolume) OrElse (pVolume > mTankVolumeForCalcLevel(mTankVolumeForCalcLevel.Count - 1).fVolume) Then
      If mTankVolumeForCalcLevel.Count < mTankVolumeForCalcLevelAllCount Then
        Me.loadTankVolumeForCalcLevelH(pVolume)
      End If
    End If
    If (mTankVolumeForCalcLevel(0).fVolume = pVolume) Then Return (mTankVolumeForCalcLevel(0).fHeight)
    If (mTankVolumeForCalcLevel(0).fVolume > pVolume) Then
      Return mTankVolumeForCalcLevel(0).fHeight * (pVolume / mTankVolumeForCalcLevel(0).fVolume)
      '小于第二项的，插入计算
    End If
    If (mTankVolumeForCalcLevel(mTankVolumeForCalcLevel.Count - 1).fVolume < pVolume) Then
      Return (mTankVolumeForCalcLevel(mTankVolumeForCalcLevel.Count - 1).fHeight)
    End If
    Dim result As Decimal = 0
    For index = 0 To mTankVolumeForCalcLevel.Count - 2
      If (mTankVolumeForCalcLevel(index).fVolume = pVolume) Then
        Return (mTankVolumeForCalcLevel(index).fHeight)
      End If
      If (mTankVolumeForCalcLevel(index + 1).fVolume = pVolume) Then
        Return (mTankVolumeForCalcLevel(index + 1).fHeight)
      End If
      If (mTankVolumeForCalcLevel(index).fVolume < pVolume) AndAlso (pVolume < mTankVolumeForCalcLevel(index + 1).fVolume) Then
        Dim fH1 As Decimal = mTankVolumeForCalcLevel(index).fHeight
        Dim fH2 As Decimal = mTankVolumeForCalcLevel(index + 1).fHeight
        Dim fV1 As Decimal = mTankVolumeForCalcLevel(index).fVolume
        Dim fV2 As Decimal = mTankVolumeForCalcLevel(index + 1).fVolume
        result = (pVolume - fV1) / (fV2 - fV1) * (fH2 - fH1) + fH1
        pHeightOnVolume = (fH2 - fH1) / (fV2 - fV1)
        Exit For
      End If
    Next
    Return result
  End Function
  ''' <summary>
  ''' Public entry for one calculation pass. The _lock flag makes a call that arrives during another
  ''' pass return Cancel instead of starting a second one, and the Finally block clears it even when
  ''' calc throws.
  ''' </summary>
  Public Function run() As HandleResult
    If _lock Then Return HandleResult.mCancelResult
    If mHalt OrElse mTank Is Nothing Then Return HandleResult.mCancelResult
    Try
      _lock = True
      If calc() Then Return HandleResult.mOKResult
      Return HandleResult.mFailResult
    Finally
      _lock = False
    End Try
  End Function
  ''' <summary>
  ''' Performs the full pass over mTank.mData, returning False when halted, with no product
  ''' calculator, no level, or on any exception (which is logged). The product calculator is
  ''' re-initialized on each pass, and its run comes after GOV is known so it can use the volumes
  ''' set here.
  ''' </summary>
  Protected Function calc() As Boolean
    If _Halt Then Return False
    If mProductCalculator Is Nothing OrElse mProductCalculator.mHalt Then Return False
    If mTank Is Nothing Then Return False
    With mTank.mData
      .fGOVStatusX.removeAllStatus()
      .fTOVStatusX.removeAllStatus()
      Try
        If mProductCalculator Is Nothing OrElse mProductCalculator.mHalt Then Return False
        mProductCalculator.init()
        With mTank.mData
          If (.fLevel Is Nothing) Then
            .fGTOVStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无液位,不计算体积")
            .fTOVStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无液位,不计算体积")
            Return False
          End If
          .fCalcTime = Date.Now
          Me.calcTOV()

          If mTank.mHaveWater Then
            If mTank.mData.fWaterLevel IsNot Nothing Then
              mTank.mData.fWaterVolume = Math.Round(calcWaterVolume(mTank.mData.fWaterLevel.Value), 3)
              mTank.mData.fWaterVolumeStatusX.inheritStatus(mTank.mData.fWaterLevelStatusX)
            Else
              mTank.mData.fWaterVolume = Nothing
              mTank.mData.fWaterVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无水位数据,无法计算")
            End If
          Else
            mTank.mData.fWaterVolume = 0.0D
            mTank.mData.fWaterVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "配置水计算关闭")
          End If
          If mTank.mHaveWater AndAlso .fWaterVolume IsNot Nothing AndAlso .fTOV IsNot Nothing Then
            ' GOV is TOV minus water, clamped at zero so a water volume larger than TOV cannot
            ' make it negative.
            .fGOV = Math.Max(0.0D, .fTOV.GetValueOrDefault(0.0D) - .fWaterVolume.Value)
            .fGOVStatusX.inheritStatus(.fWaterVolumeStatusX)
          Else
            .fGOV = .fTOV.GetValueOrDefault(0.0D)
            .fGOVStatusX.inheritStatus(.fTOVStatusX)
          End If
          .fAllEmptyRoom = mTank.mTankVolume - .fGOV
          If mProductCalculator Is Nothing OrElse mProductCalculator.mHalt Then Return False
          mProductCalculator.run()
          correctMass()

          ' Available product: all of GOV when water alone exceeds the minimum safe volume, all of
          ' TOV when no minimum is set, otherwise TOV minus the minimum. Example: TOV 500, water
          ' 10, minimum 50 gives 450.
          If (.fWaterVolume.GetValueOrDefault(0.0D) > mTank.mConfig.fMinSafeVolume) Then
            .fAvaiableProduct = .fGOV.GetValueOrDefault(0.0D)
            .fAvaiableProductStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "水体积大于最小安全容量")
          ElseIf mTank.mConfig.fMinSafeVolume <= 0 Then
            .fAvaiableProduct = .fTOV.GetValueOrDefault(0.0D)
            .fAvaiableProductStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "")
          Else
            .fAvaiableProduct = .fTOV.GetValueOrDefault(0.0D) - mTank.mConfig.fMinSafeVolume
            .fAvaiableProductStatusX.inheritStatus(True, .fTOVStatusX)
          End If

          ' Available room is the maximum safe volume minus TOV, 0 once TOV exceeds it, and no
          ' value when no maximum is configured.
          If mTank.mConfig.fMaxSafeVolume <= 0.0D Then
            '不设置，不计算
            .fAvaiableRoom = Nothing
            .fAvaiableRoomStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "未设置最大安全容量")
          ElseIf (mTank.mConfig.fMaxSafeVolume < .fTOV) Then
            .fAvaiableRoom = 0.0D
            .fAvaiableRoomStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "总体积超过最大安全容量")
          Else
            .fAvaiableRoom = mTank.mConfig.fMaxSafeVolume - .fTOV.GetValueOrDefault(0.0D)
            .fAvaiableRoomStatusX.inheritStatus(True, .fTOVStatusX)
          End If
        End With
        RaiseEvent eTankCalcEnd(Me, EventArgs.Empty)
        Return True
      Catch ex As Exception
        MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankCalculator.run", "TankCalculator.run" & ex.Message)
        Return False
      End Try
    End With
  End Function

  ''' <summary>
  ''' Runs the air-mass and total-mass hooks first so the weights they produce are in place, then
  ''' records the mandatory weight minus either the vacuum weight or the weight in air, depending on
  ''' the module setting.
  ''' </summary>
  Protected Overridable Sub correctMass()
    correctAirMass()
    correctTotalMass()

    With mTank.mData
      If .fMandatoryWeight IsNot Nothing Then
        Dim lFromWeight As Decimal?
        If MyHub.mModuleMain.mProperty.mVacuumMassIsMain Then
          lFromWeight = .fTotalWeight
        Else
          lFromWeight = .fWeightInAir
        End If
        If lFromWeight IsNot Nothing Then
          Dim cf As Decimal = .fMandatoryWeight.Value - lFromWeight.Value
          .fMassCorrectionStatusX.setActiveAndValue(.fWeightCorrection, cf)
        Else
          .fMassCorrectionStatusX.setStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "重量数据为空")
        End If
      Else
        .fMassCorrectionStatusX.setStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "帐面核对量数据为空")
      End If
    End With
  End Sub
  ''' <summary>
  ''' Empty hook for subclasses; correctMass calls it before correctTotalMass.
  ''' </summary>
  Protected Overridable Sub correctAirMass()

  End Sub
  Protected Overridable Sub correctTotalMass()
  End Sub

#Region "IDisposable Support"
  Private disposedValue As Boolean = False        ' 检测冗余的调用

  ' IDisposable
  Protected Overridable Sub Dispose(disposing As Boolean)
    ' Setting _Halt first makes any later calc return False immediately.
    If Not Me.disposedValue Then
      _Halt = True
      If disposing Then
        If mProductCalculator IsNot Nothing Then mProductCalculator.Dispose()
        _TankName = String.Empty
        If mTankVolume IsNot Nothing Then
          mTankVolume.Clear()
        End If
        If mTankVolumeForWater IsNot Nothing Then
          mTankVolumeForWater.Clear()
        End If
        If mTankVolumeForCalcLevel IsNot Nothing Then
          mTankVolumeForCalcLevel.Clear()
        End If
        If mTankPress IsNot Nothing Then
          mTankPress.Clear()
        End If
        m_fEmptyVolume = Nothing
      End If

      ' References are dropped even when disposing is False, so the calculator cannot be used
      ' again after either path.
      mTankVolume = Nothing
      mTankVolumeForWater = Nothing
      mTankVolumeForCalcLevel = Nothing
      mTank = Nothing
      mTankPress = Nothing
      mProductCalculator = Nothing
      mProductCalculator = Nothing
    End If
    Me.disposedValue = True
  End Sub

  ' 添加此代码正确实现可处置模式。
  Public Sub Dispose() Implements IDisposable.Dispose
    ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#Region "类属性"
  ''' <summary>
  ''' Re-entry flag used only by run; calc called directly does not check it.
  ''' </summary>
  Private _lock As Boolean = False
  Private _Halt As Boolean = False
  Public Property mHalt As Boolean
    Get
      Return _Halt
    End Get
    Set(value As Boolean)
      _Halt = value
    End Set
  End Property
  Private _mInitOK As Boolean
  Public Property mInitOK As Boolean
    Get
      Return _mInitOK
    End Get
    Set(value As Boolean)
      _mInitOK = value
    End Set
  End Property
#End Region
End Class
