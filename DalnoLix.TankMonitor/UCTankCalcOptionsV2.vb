' Edits the calculation options of one tank in a user control: shell correction with its expansion
' coefficient, heat insulation, shell versus ambient temperature, vapour, water and impurity rate.
' Assigning mTankGID looks up the tank object in the tank farm. loadData then fills the controls,
' and checkControl enables the dependent ones. While the controls are being filled mLoaded is
' False, so the change handlers stay silent; after that, each edit re-runs checkControl and raises
' changed. saveData copies the control values back into the tank's mConfig and mData, and
' checkReady checks the coefficient text.
Imports DalnoLix.Base
Imports DalnoLix.Entity
''' <summary>
''' 罐动态参数配置界面
''' </summary>
''' <remarks></remarks>
Public Class UCTankCalcOptionsV2
    Implements DalnoLix.ITankFormPart

#Region " 成员 "
    ''' <summary>
    ''' Tank found by searchTank in the farm dictionary; it is Nothing when the id is not found, and
    ''' then saveData returns without writing anything.
    ''' </summary>
    Private WithEvents _Tank As TankBase

    ''' <summary>
    ''' 对象是否已经加载完毕
    ''' </summary>
    ''' <remarks></remarks>
    Dim _Loaded As Boolean = False
    ''' <summary>
    ''' Raised by the control handlers with the originating control and its event args, but only
    ''' once mLoaded is True and outside design mode.
    ''' </summary>
    Public Event changed As EventHandler Implements DalnoLix.ITankFormPart.Changed
#End Region
#Region " 构造 "
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub
#End Region
#Region " 属性  "
    ''' <summary>
    ''' Setting a non-empty id at run time runs three steps in order: the tank lookup, the load of
    ''' the controls, and the enable and visibility pass. loadData reads _Tank, so the lookup has to
    ''' come first.
    ''' </summary>
    Public Property mTankGID() As Guid Implements DalnoLix.ITankFormPart.mTankGID
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            ' For a Guid, comparing with Nothing compares with Guid.Empty, so an empty id is only
            ' stored and nothing is loaded.
            If Not DesignMode AndAlso _TankGID <> Nothing Then
                searchTank()
                run()
                checkControl(Me, False)
            End If
        End Set
    End Property
    Private _TankGID As Guid
#End Region
#Region " 设置联机参数  "
    Private Sub searchTank()
        Dim _TankDict As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        ' An unknown id clears _Tank.
        If _TankDict.ContainsKey(_TankGID) Then
            _Tank = _TankDict(_TankGID)
        Else
            _Tank = Nothing
        End If
    End Sub
#End Region
#Region " 外部调用 "
    ''' <summary>
    '动态控制控件是否可用
    ''' </summary>
    ''' <param name="sender">传入的引发控件状态改变的事件控件,为Nothing表示面板所有控件都判断</param>
    ''' <param name="pIsChange"></param>
    ''' <remarks></remarks>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        ' The coefficient box, its label and the correction panel can be used only while shell
        ' correction is checked.
        xTankShellRevise.Enabled = xCalTankShell.Checked
        xTankShellReviseLabel.Enabled = xCalTankShell.Checked
        '罐壁校正
        xPanelShellRevise.Enabled = xCalTankShell.Checked

        xPanelNotHeatInsulation.Enabled = xNotHeatInsulation.Checked

        xShellTemLabel.Enabled = xUseShellTem.Checked
        xShellTem.Enabled = xUseShellTem.Checked
        ' The control's Tag, converted to a string, names the permission checked with the user's
        ' right manager; without that right the whole control is hidden.
        If MyHub.mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Me.Tag)) Then
            Me.Visible = True
        Else
            Me.Visible = False
        End If
    End Sub
    ''' <summary>
    '检查控件的数值是否都正确，可用于检查是否可以执行下一步操作
    ''' </summary>
    ''' <param name="pThrowException"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.ITankFormPart.CheckReady
        ' Returns True whenever shell correction is off, since saveData then does not parse the
        ' coefficient. Otherwise the text must be numeric, e.g. "0.000012" gives True and "abc"
        ' gives False. Exceptions are rethrown only when pThrowException is set.
        Try
            '罐壁校正
            If Not xCalTankShell.Checked Then
                Return True
            End If

            If Not IsNumeric(xTankShellRevise.Text) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function
#End Region
#Region " 数据读取与保存 "
    Public Sub loadData() Implements DalnoLix.ITankFormPart.LoadData
        Try
            ' Shell correction, coefficient, vapour, water and impurity are read from this config
            ' object, while insulation, the temperature choice and the reference temperature come
            ' from _Tank. With no config the controls keep their values and mLoaded is not
            ' touched.
            Dim _ConfigTank As DalnoLix.Entity.Config_Tank = MyHub.mModuleMain.mTankFarm.getTankConfig(Me.mTankGID)
            If _ConfigTank Is Nothing Then Return

            ' Cleared before filling the controls, so the Checked, Text and Value assignments
            ' below are not reported as user edits.
            mLoaded = False
            With _ConfigTank
                xCalTankShell.Checked = .fCalTankShell
                ' Shown with six decimals, e.g. 1.2345678 becomes "1.234568" and 0.000012 stays
                ' "0.000012".
                xTankShellRevise.Text = .fHeatExpansionCoefficient.ToString("F6")

                ' Each pair of options is set to opposite states, so exactly one of insulation or
                ' non-insulation, and one of shell or ambient temperature, ends up checked.
                xNotHeatInsulation.Checked = _Tank.mConfig.fNotHeatInsulation
                xIsHeatInsulation.Checked = Not xNotHeatInsulation.Checked

                xUseShellTem.Checked = _Tank.mConfig.fUseShellTem
                xUseAmbientTem.Checked = Not _Tank.mConfig.fUseShellTem
                ' The reference shell temperature is copied only when it has a value; otherwise
                ' xShellTem keeps what it already showed.
                If _Tank.mData.fTrefShell.HasValue Then
                    xShellTem.Value = _Tank.mData.fTrefShell.Value
                End If

                xCalcVapour.Checked = .fCalcVapour

                xHaveWater.Checked = .fHaveWater
                xImpurityRate.Value = .fImpurityRate
                xCalcImpurityByWeight.Checked = .mInnerExtend.mCalcImpurityByWeight
            End With

            checkControl(Me, False)

            mLoaded = True
        Catch ex As Exception
            ' Any failure here, such as reading _Tank.mConfig while _Tank is Nothing, is logged,
            ' and mLoaded is still set to True so the change handlers work again.
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mMutexBaseTank")
            mLoaded = True
        End Try
    End Sub
    Public Property mLoaded() As Boolean Implements DalnoLix.ITankFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements DalnoLix.ITankFormPart.SaveData
        Try
            If _Tank Is Nothing Then Return

            With _Tank.mConfig
                '罐壁校正
                .fCalTankShell = xCalTankShell.Checked
                ' The coefficient is parsed only when correction is on; when it is off, the stored
                ' coefficient is left as it was.
                If .fCalTankShell Then
                    .fHeatExpansionCoefficient = Decimal.Parse(xTankShellRevise.Text)
                End If

                .fNotHeatInsulation = xNotHeatInsulation.Checked
                .fUseShellTem = xUseShellTem.Checked
                .fCalcVapour = xCalcVapour.Checked

                .fHaveWater = xHaveWater.Checked
                .fImpurityRate = xImpurityRate.Value
                .mInnerExtend.mCalcImpurityByWeight = xCalcImpurityByWeight.Checked
            End With

            ' Written whether shell or ambient temperature is selected.
            _Tank.mData.fTrefShell = xShellTem.Value

        Catch ex As ApplicationException
            MyHub.mBase.mDebugLog.writerError("UCTankCalcOptions.saveData", ex)
        End Try

    End Sub
#End Region
#Region " 事件处理 "

    ''' <summary>
    ''' Shared by the shell correction, vapour and water checkboxes.
    ''' </summary>
    Private Sub xCalTankShell_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCalTankShell.CheckedChanged, xCalcVapour.CheckedChanged, xHaveWater.CheckedChanged
        ' The mLoaded test keeps the updates made by loadData from being reported as changes.
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xTankShellRevise_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTankShellRevise.TextChanged
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

    ''' <summary>
    ''' Reports key releases in the impurity box as well as value changes, so a single edit can
    ''' raise changed more than once.
    ''' </summary>
    Private Sub xImpurityRate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xImpurityRate.KeyUp
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xImpurityRate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xImpurityRate.ValueChanged
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xUseShellTem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xUseShellTem.CheckedChanged
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xIsHeatInsulation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xShellTem_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xNotHeatInsulation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xNotHeatInsulation.CheckedChanged
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xCalcImpurityByWeight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCalcImpurityByWeight.CheckedChanged
        If Not mLoaded OrElse Me.DesignMode Then Return
        checkControl(sender, True)
        '发生变更事件，状态为有修改
        RaiseEvent changed(sender, e)
    End Sub

#End Region

    ''' <summary>
    ''' Sets mLoaded when the control is first loaded, which turns on the change handlers even if no
    ''' tank id was ever assigned.
    ''' </summary>
    Private Sub UCTankCalcOptionsV2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.mLoaded = True
    End Sub
    ''' <summary>
    ''' Called from the mTankGID setter after searchTank, so loadData always sees the tank for the
    ''' new id.
    ''' </summary>
    Private Sub run()
        loadData()
    End Sub
End Class
