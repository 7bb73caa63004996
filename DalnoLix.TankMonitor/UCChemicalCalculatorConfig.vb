' Edits one tank's volume-correction settings: whether DCF or VCF is used, the factor value, auto
' conversion and the reference density. Assigning mTankGID looks the tank up in the tank farm's
' object dictionary, and the control's Load event then calls loadData, which reads from that tank,
' so the GID must be set before the control loads. mLoaded stays False while the controls are
' filled, so the change handlers raise changed only for later edits. saveData validates through
' checkReady, looks the tank up again by GID and writes the values between beginEdit and endEdit
' on its config.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.ShareModuleV201

Public Class UCChemicalCalculatorConfig : Implements DalnoLix.IFormPart


    Private WithEvents _Tank As TankBase
    Private _TankGID As Guid
    Private _productCalculator As ProductCalculator
    Private _productClass As DalnoLix.ShareModule.EnumProductClass

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' 对罐的引用
    ''' </summary>
    Public Property mTankGID As Guid
        Get
            Return _TankGID
        End Get
        Set(value As Guid)
            _TankGID = value
            ' The lookup is skipped in the designer and for an empty GID; if the GID is not in the
            ' dictionary, _Tank keeps whatever it held before.
            If Not DesignMode AndAlso _TankGID <> Guid.Empty Then
                searchTank()
            End If
        End Set
    End Property

    ''' <summary>
    ''' 搜索罐
    ''' </summary>
    Private Sub searchTank()
        Dim mDict As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        If mDict.ContainsKey(_TankGID) Then
            _Tank = mDict(_TankGID)
        End If

    End Sub

    Public Sub setProduct(pProductClass As DalnoLix.ShareModule.EnumProductClass, pProductRow As Entity.ProductEntity)
        _productClass = pProductClass
        ' A calculator is built only once a tank has been resolved; otherwise _productCalculator
        ' keeps its previous value.
        If _Tank IsNot Nothing Then
            _productCalculator = ProductCalculatorFactory.createCalculator(_Tank, pProductClass, False)
        End If
    End Sub


    Public Event changed As EventHandler Implements DalnoLix.IFormPart.changed

    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        ' Each factor box is editable only while its own option is checked, and the reference
        ' panel only while auto conversion is off.
        xDCF.Enabled = xForDCF.Checked
        xVCF.Enabled = xForVCF.Checked
        xPanelRef.Enabled = Not xAutoConvert.Checked
    End Sub

    Public Sub loadData() Implements DalnoLix.IFormPart.loadData
        Try

            Dim mDataRow As Entity.Config_Tank = MyHub.mModuleMain.mTankFarm.getTankConfig(mTankGID)
            If mDataRow Is Nothing Then
                MsgBox("当前罐的数据已不存在,无法导入参数。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If

            ' Cleared so that the Checked, Text and Value assignments below do not raise changed
            ' or mark the density as user input.
            mLoaded = False

            xAutoConvert.Checked = _Tank.mConfig.fAutoConversion
            xForDCF.Checked = _Tank.mConfig.fCalcByDCF
            ' Both options come from the same flag, so exactly one of them starts checked.
            xForVCF.Checked = Not _Tank.mConfig.fCalcByDCF

            If _Tank.mData.fDCF.HasValue Then
                ' DCF is shown with five decimals and VCF with four; a missing value leaves the
                ' box as it is.
                xDCF.Text = _Tank.mData.fDCF.Value.ToString("F5")
            End If

            If _Tank.mData.fVCF.HasValue Then
                xVCF.Text = _Tank.mData.fVCF.Value.ToString("F4")
            End If

            If _Tank.mData.fRefDensity.HasValue Then
                xRefDensity.Value = _Tank.mData.fRefDensity.Value
            End If

            mLoaded = True
            checkControl(Me, False)

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mRWLockBaseTank")
        End Try
    End Sub

    ''' <summary>
    ''' 是否完成加载
    ''' </summary>
    Private _Loaded As Boolean = False
    Public Property mLoaded As Boolean Implements DalnoLix.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.IFormPart.saveData
        ' With True, checkReady throws on invalid input instead of returning False, so the failure
        ' reaches the caller as an exception.
        If Not checkReady(True) Then Return
        Dim mTank As TankBase = Nothing
        ' The tank is looked up again by GID rather than reusing _Tank.
        Dim mDict As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        If mDict.ContainsKey(mTankGID) Then
            mTank = mDict(mTankGID)
        End If
        Try
            If mTank Is Nothing Then
                MsgBox("罐对像丢失，无法保存", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
            With mTank.mConfig
                .beginEdit()
                Try

                    ' Only the factor for the selected mode is written; the old value comes from
                    ' _Tank and the new one is parsed with Val from text that checkReady has
                    ' already accepted.
                    .fCalcByDCF = Not xForVCF.Checked
                    If Not .fCalcByDCF Then
                        mTank.mData.fVCFStatusX.setManualValue(_Tank.mData.fVCF, Val(xVCF.Text), "手工VCF")
                    Else
                        mTank.mData.fDCFStatusX.setManualValue(_Tank.mData.fDCF, Val(xDCF.Text), "手工DCF")
                    End If

                    .fAutoConversion = xAutoConvert.Checked

                    .fAutoConversion = xAutoConvert.Checked
                    ' Tag is set only by the density handlers after loading, so the density is
                    ' written only if the user changed it.
                    If xRefDensity.Tag IsNot Nothing Then
                        mTank.mData.fRefDensityStatusX.setManualValue(_Tank.mData.fRefDensity, CDbl(xRefDensity.Value), "手工标准密度")
                    End If
                Finally
                    ' Runs in Finally so the edit is closed even when a setter throws.
                    .endEdit(True)
                End Try
            End With

            checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.saveData", ex, "mMutexBaseTank")
            ' Rethrown after logging so the caller knows the save failed.
            Throw
        End Try
    End Sub


    Private Sub xAutoConvert_CheckedChanged(sender As Object, e As EventArgs) Handles xAutoConvert.CheckedChanged
        If mLoaded Then
            ' The temporary flag follows the checkbox at once, while fAutoConversion changes only
            ' on save.
            _Tank.mConfig.mTempAutoConversion = xAutoConvert.Checked
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If

    End Sub

    Private Sub xRefDensity_ValueChanged(sender As Object, e As EventArgs) Handles xRefDensity.ValueChanged
        If mLoaded Then
            xRefDensity.Tag = "input"
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xRefDensity_KeyUp(sender As Object, e As KeyEventArgs) Handles xRefDensity.KeyUp
        If mLoaded Then
            ' Key presses also mark the density as input, not just value changes.
            xRefDensity.Tag = "input"
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub
    Private Sub UCChemicalCalculatorConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            loadData()
        End If
    End Sub

    Private Sub xForDCF_CheckedChanged(sender As Object, e As EventArgs) Handles xForDCF.CheckedChanged
        If Not DesignMode Then
            If mLoaded Then
                checkControl(sender, True)
                RaiseEvent changed(sender, e)
            End If
        End If

    End Sub

    Private Sub x_TextChanged(sender As Object, e As EventArgs) Handles xDCF.TextChanged, xVCF.TextChanged

        If Not DesignMode Then
            If mLoaded Then
                checkControl(sender, True)
                RaiseEvent changed(sender, e)
            End If
        End If

    End Sub

    Private Sub x_KeyUp(sender As Object, e As KeyEventArgs) Handles xDCF.KeyUp, xVCF.KeyUp
        If Not DesignMode Then
            If mLoaded Then
                checkControl(sender, True)
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the text box for the selected mode is checked. For example, with VCF selected and "abc"
    ''' in xVCF, this returns False, or throws when pThrowException is True.
    ''' </summary>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements DalnoLix.IFormPart.checkReady
        Try
            If (xForVCF.Checked) Then
                If Not CheckAgent.isFloatString(xVCF.Text) Then Throw New DalnoLix.Entity.FormPartException("请输入合法的体积修正系数")
            Else
                If Not CheckAgent.isFloatString(xDCF.Text) Then Throw New DalnoLix.Entity.FormPartException("3")
            End If

            Return True
        Catch ex As Exception
            If pThrowException = True Then Throw ex
            Return False
        End Try
    End Function

    Private Sub xAutoConvert_Click(sender As Object, e As EventArgs) Handles xAutoConvert.Click
        ' This runs even before loading, unlike CheckedChanged, so the enabled states still follow
        ' a click.
        checkControl(sender, True)
    End Sub
End Class
