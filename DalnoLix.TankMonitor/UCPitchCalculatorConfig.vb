' A user control that edits a tank's pitch-calculation settings: the reference density and which
' volume-correction table class to use. Setting mTankGID looks the tank up in the tank farm. The
' Load event then fills the inputs through loadData, which sets mLoaded so that later edits raise
' changed. saveData writes the inputs back inside paired beginEdit/endEdit calls on the tank's
' config and data, and always turns VCF calculation on and automatic conversion off. setProduct
' builds a calculator only for a tank that is already resolved, so mTankGID has to be set before
' it.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class UCPitchCalculatorConfig


    ''' <summary>
    ''' Resolved from _TankGID and Nothing until a non-empty GID is set; loadData and saveData skip
    ''' all tank work while it is Nothing.
    ''' </summary>
    Private WithEvents _Tank As TankBase
    '设置或查询对应的罐GID
    Private _TankGID As Guid

    '待计算的产品类型及产品表
    Private _productCalculator As ProductCalculator
    Private _productClass As DalnoLix.ShareModule.EnumProductClass

    ''' <summary>
    ''' 设置或查询对应的罐GID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mTankGID() As Guid
        Set(ByVal value As Guid)
            _TankGID = value
            ' Setting Guid.Empty only stores the GID and leaves whatever tank was resolved before
            ' in _Tank.
            If Not Me.DesignMode AndAlso value <> Guid.Empty Then
                _Tank = MyHub.mModuleMain.mTankFarm.getTank(_TankGID)
            End If
        End Set
        Get
            Return _TankGID
        End Get
    End Property

    ''' <summary>
    ''' Shadows the inherited DesignMode with a constant False, so the guards here and in the Load
    ''' handler always pass.
    ''' </summary>
    Protected ReadOnly Property DesignMode() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' 设置产品的计算器
    ''' </summary>
    ''' <param name="pProductClass"></param>
    ''' <param name="pProductRow"></param>
    ''' <remarks></remarks>
    Public Sub setProduct(ByVal pProductClass As DalnoLix.ShareModule.EnumProductClass, ByVal pProductRow As DalnoLix.Entity.ProductEntity)
        '如果没有改变则不用重新设置
        '不处理，重新设置一下 里面判断了 有机会可以 先恢复再设置 因为filer具备恢复机制 可以完全释放
        _productClass = pProductClass
        '设置计算器
        If _Tank IsNot Nothing Then
            ' When no tank is resolved, _productCalculator keeps its previous value. pProductRow
            ' is not passed to the factory.
            _productCalculator = ProductCalculatorFactory.createCalculator(_Tank, pProductClass, False)
        End If
    End Sub

    ''' <summary>
    ''' 任何改动，标志发生变化
    ''' </summary>
    ''' <remarks></remarks>
    Public Event changed(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' 检查控件属性填写的完善程度，设置相关控件的状态
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="pIsChange">是否控件属性发生变更具有特殊含义时才提示，如能获取焦点时则不需提示，而如果是失去焦点导致影响后续输入则需要提示</param>
    ''' <remarks></remarks>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        '没有控件状态需要控制，因此这里可以不处理
    End Sub

    ''' <summary>
    ''' 检查控件数据是否完整有效
    ''' </summary>
    ''' <param name="pThrowException">是否抛出异常，可选，默认为False</param>
    ''' <returns>如果是False 表示检查不通过，不通过原因在pReason中描述</returns>
    ''' <remarks></remarks>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            ' This numeric check is the only readiness rule. Any exception, including this one, is
            ' rethrown only when pThrowException is True; otherwise the result is False.
            If Not IsNumeric(Me.xRefDensity.Value) Then Throw New DalnoLix.Entity.FormPartException("请输入合法的标准密度")

            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 加载罐属性
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub loadData()
        Try
            If _Tank IsNot Nothing AndAlso _Tank.mData IsNot Nothing Then
                '读取标准密度
                Me.xRefDensity.Value = _Tank.mData.fRefDensity.GetValueOrDefault(1000D)
                '读取体积修正表
                Me.xPitchGBVCF.Checked = _Tank.mConfig.mInnerExtend.mPitchVCFTableClass = 1
                Me.xPitchASTMVCF.Checked = _Tank.mConfig.mInnerExtend.mPitchVCFTableClass = 2
            End If
            ' Set after the inputs are filled, and also when no tank is resolved, so the handlers
            ' below do not raise changed for values that loadData itself writes.
            mLoaded = True
            checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mMutexBaseTank")
        End Try
    End Sub

    Private _Loaded As Boolean = False

    ''' <summary>
    ''' 表示是否已结加载完成
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    ''' <summary>
    ''' 保存罐属性
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Try
            If _Tank IsNot Nothing AndAlso _Tank.mData IsNot Nothing Then
                ' Config and data are both opened before any change, and the Finally closes them
                ' in reverse order even when a setter throws.
                _Tank.mConfig.beginEdit()
                _Tank.mData.beginEdit()
                Try
                    '自动换罐不可用，因为不知道新罐计算参数，因此还是手工措施吧
                    _Tank.mConfig.fAutoConversion = False
                    _Tank.mConfig.fCalcByVCF = True

                    '保存标准密度
                    _Tank.mData.fRefDensityStatusX.setManualValue(_Tank.mData.fRefDensity, Me.xRefDensity.Value, "手工输入")
                    '保存体积修正表
                    If Me.xPitchGBVCF.Checked Then
                        ' The GB choice pairs class 1 with a reference temperature of 20. Any
                        ' other state, including neither option checked, stores class 2 with 15.
                        _Tank.mConfig.mInnerExtend.mPitchVCFTableClass = 1
                        '默认修正温度
                        _Tank.mData.fTrefStatusX.setNormalValue(_Tank.mData.fTref, 20)
                    Else
                        _Tank.mConfig.mInnerExtend.mPitchVCFTableClass = 2
                        '默认修正温度
                        _Tank.mData.fTrefStatusX.setNormalValue(_Tank.mData.fTref, 15)
                    End If
                Finally
                    _Tank.mData.endEdit(True)
                    _Tank.mConfig.endEdit(True)
                End Try
            End If

            Me.checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("UCLPGCalculatorConfig.saveData", ex, "")
            ' The failure is logged and then rethrown so the caller still sees it; checkControl is
            ' skipped.
            Throw
        End Try
    End Sub

    Private Sub UCPitchCalculatorConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = False Then
            '加载罐参数
            Call loadData()
        End If
    End Sub

    Private Sub xRefDensity_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xRefDensity.KeyUp
        ' Pressing Enter raises changed even when the value did not change, but only after
        ' loading.
        If mLoaded AndAlso e.KeyCode = Keys.Enter Then
            '输入标识
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xRefDensity_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xRefDensity.ValueChanged
        If mLoaded Then
            '输入标识
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only the GB option is handled here; a change in it raises changed once loading has finished.
    ''' </summary>
    Private Sub xPitchGBVCF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xPitchGBVCF.CheckedChanged
        If mLoaded Then
            '输入标识
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

End Class
