' Edits the reference density of one tank inside a host dialog. Setting mTankGID resolves the tank
' object from the tank farm's dictionary. On Load, loadData copies the tank's stored density into
' xRefDensity, and while mLoaded is true each key-up or value change raises changed. saveData
' switches off automatic conversion and DCF calculation in the tank configuration and records the
' edited density as a manual value. mTankGID has to be set before the control loads, since both
' loadData and saveData work on the resolved tank.
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports DalnoLix.ShareModuleV201

Public Class UCLPGCalculatorConfig


    Private WithEvents _Tank As TankBase
    Private _TankGID As Guid
    Private _productCalculator As ProductCalculator
    Private _productClass As DalnoLix.ShareModule.EnumProductClass

    Public Event changed As EventHandler

    Private _Loaded As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 设置与获得罐信息
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            ' Skipped in the designer and for Guid.Empty, so in those cases _Tank keeps whatever
            ' it held before.
            If Me.DesignMode = False AndAlso _TankGID <> Guid.Empty Then
                searchTank()
            End If
        End Set
    End Property

    Private Sub searchTank()
        Dim xTanks = mModuleMain.mTankFarm.getTankObjectDict
        ' An unknown GID leaves _Tank unchanged rather than clearing it.
        If xTanks.ContainsKey(_TankGID) = True Then
            _Tank = xTanks(_TankGID)
        End If
    End Sub

    ''' <summary>
    ''' 设置油品
    ''' </summary>
    ''' <param name="pProductRow">油品</param>
    ''' <param name="pProductClass">油品类型</param>
    ''' <remarks></remarks>
    Public Sub setProduct(ByVal pProductClass As DalnoLix.ShareModule.EnumProductClass, ByVal pProductRow As DalnoLix.Entity.ProductEntity)
        _productClass = pProductClass
        ' No calculator is built until the tank is resolved, so mTankGID must be set before this
        ' call.
        If _Tank IsNot Nothing Then
            _productCalculator = ProductCalculatorFactory.createCalculator(_Tank, pProductClass, False)
        End If
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
    End Sub

    ''' <summary>
    ''' 检查数据是否准备好的
    ''' </summary>
    ''' <param name="pThrowException"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            ' A validation failure throws inside the Try and is caught below; it escapes only when
            ' pThrowException is True, and otherwise the result is False.
            If IsNumeric(xRefDensity.Value) = False Then
                Throw New DalnoLix.Entity.FormPartException("请输入合法的标准密度")
            End If
            Return True
        Catch ex As Exception
            If pThrowException = True Then
                Throw ex
            End If
            Return False
        End Try
    End Function

    Public Sub loadData()
        Try
            ' mLoaded stays False while the field is filled, so the ValueChanged raised by this
            ' assignment does not fire changed; if _Tank is Nothing, the error is logged and
            ' mLoaded stays False, so later edits raise no event.
            mLoaded = False
            With _Tank.mData
                xRefDensity.Value = .fRefDensity.Value
            End With
            mLoaded = True
            checkControl(Me, False)
        Catch ex As Exception
            mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 获取或设置是否加载过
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

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Try
            If _Tank IsNot Nothing Then
                With _Tank.mConfig
                    .beginEdit()
                    ' endEdit(True) sits in Finally, so the edit is closed even if setting a flag
                    ' throws.
                    Try
                        .fAutoConversion = False
                        .fCalcByDCF = False
                    Finally
                        .endEdit(True)
                    End Try
                End With
                With _Tank.mData
                    ' The density is stored through its status object as a manual value rather
                    ' than assigned directly.
                    .fRefDensityStatusX.setManualValue(.fRefDensity, xRefDensity.Value)
                End With
            End If
            checkControl(Me, False)
        Catch ex As Exception
            mBase.mDebugLog.writerError("UCLPGCalculatorConfig.saveData", ex)
            ' Unlike loadData, save errors are logged and then rethrown, so the caller sees the
            ' failure.
            Throw
        End Try
    End Sub

    Private Sub UCLPGCalculatorConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = False Then
            loadData()
        End If
    End Sub

    Private Sub xRefDensity_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xRefDensity.KeyUp
        ' One keystroke that changes the value can raise changed from both this handler and
        ' ValueChanged, so subscribers may see it twice.
        If mLoaded = True Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xRefDensity_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xRefDensity.ValueChanged
        If mLoaded = True Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

End Class
