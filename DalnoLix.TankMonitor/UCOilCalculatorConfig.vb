''' <summary>
''' A user control that edits a tank's oil conversion settings: automatic conversion on or off,
''' reference density and volume correction factor (VCF). Setting mTankGID finds the tank in the
''' tank farm, and setProduct then builds a product calculator for it, so the tank must be set
''' first. On load, loadData copies the tank's values into the controls and then sets mLoaded. The
''' change handlers act only while mLoaded is set, so the loading itself raises no changed event.
''' saveData writes the controls back to the tank's config between beginEdit and endEdit.
''' </summary>
Public Class UCOilCalculatorConfig


    Private WithEvents _Tank As TankBase

    Private _TankGID As Guid
    Public Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            ' In design mode, or for an empty GUID, no lookup runs, so _Tank keeps whatever it
            ' held before.
            If Me.DesignMode = False AndAlso _TankGID <> Guid.Empty Then
                searchTank()
            End If
        End Set
    End Property

    Private _productCalculator As ProductCalculator
    Private _productClass As DalnoLix.ShareModule.EnumProductClass
    Private _productRow As DalnoLix.Entity.ProductEntity
    Public Sub setProduct(ByVal pProductClass As DalnoLix.ShareModule.EnumProductClass, ByVal pProductRow As DalnoLix.Entity.ProductEntity)
        _productClass = pProductClass
        _productRow = pProductRow
        If _Tank IsNot Nothing Then
            ' With no tank found yet, the calculator is not rebuilt, and xCalc stays disabled
            ' unless an earlier calculator exists.
            _productCalculator = ProductCalculatorFactory.createCalculator(_Tank, pProductClass, False)
        End If
        checkControl(Me, False)
    End Sub

    Private Sub searchTank()
        Dim tTankDict As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)

        ' An unknown GUID leaves _Tank unchanged rather than clearing it.
        If tTankDict.ContainsKey(_TankGID) Then
            _Tank = tTankDict(_TankGID)
        End If
    End Sub

    Public Event changed As EventHandler

    ''' <summary>
    ''' Neither sender nor pIsChange is read; the enabled states come only from the checkbox and the
    ''' calculator's type.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        If Me.xAutoConvert.Checked Then
            Me.xGroupBoxHand.Enabled = False
        Else
            Me.xGroupBoxHand.Enabled = True
        End If

        If _productCalculator IsNot Nothing AndAlso TypeOf _productCalculator Is OilCalculator Then
            Me.xCalc.Enabled = True
        Else
            Me.xCalc.Enabled = False
        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try

            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            End If
            Return False
        End Try
    End Function

    Public Sub loadData()
        Try
            ' Cleared first so that the assignments below neither raise changed nor mark the
            ' density as edited.
            Me.mLoaded = False
            ' _Tank is used without a Nothing check here; if no tank was found, the exception is
            ' caught and logged below.
            With _Tank.mConfig
                Me.xAutoConvert.Checked = .fAutoConversion
                If _Tank.mData.fRefDensity.HasValue Then
                    ' Clamps the stored value into the control's range, e.g. with Minimum 0.5,
                    ' Maximum 1.1 and a stored 1.25, the control shows 1.1.
                    Me.xRefDensity.Value = Math.Min(Me.xRefDensity.Maximum, Math.Max(Me.xRefDensity.Minimum, _Tank.mData.fRefDensity.Value))
                End If
                If _Tank.mData.fVCF.HasValue Then
                    Me.xVCF.Text = _Tank.mData.fVCF.Value
                End If
            End With

            Me.checkControl(Me, False)
            Me.mLoaded = True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mMutexBaseTank")
        End Try
    End Sub

    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        If Me.checkReady(True) = False Then Exit Sub
        Try
            If _Tank IsNot Nothing Then
                With _Tank.mConfig
                    .beginEdit()
                    Try
                        If .fAutoConversion <> Me.xAutoConvert.Checked Then .fAutoConversion = Me.xAutoConvert.Checked
                        .fCalcByDCF = False

                        ' In automatic mode any manual density is removed. In manual mode, values
                        ' are written only if the density was edited since loading.
                        If .fAutoConversion Then
                            _Tank.mData.fRefDensityStatusX.removeManualValue()
                        Else
                            If _densityChanged Then
                                _Tank.mData.fRefDensityStatusX.setManualValue(_Tank.mData.fRefDensity, Me.xRefDensity.Value, "手工值")
                                ' Convert.ToDecimal throws on non-numeric VCF text; the Finally
                                ' still ends the edit, and the outer Catch logs the error.
                                _Tank.mData.fVCFStatusX.setNormalValue(_Tank.mData.fVCF, Convert.ToDecimal(Me.xVCF.Text))

                                ' The VCF takes its status from the density, so both carry the
                                ' same manual status.
                                _Tank.mData.fVCFStatusX.inheritStatus(_Tank.mData.fRefDensityStatusX)
                            End If
                        End If

                    Finally
                        ' Runs even when a status call throws, so the config is never left in edit
                        ' mode.
                        .endEdit(True)
                    End Try
                End With
            End If

            Me.checkControl(Me, False)

            Me.mLoaded = True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("UCOilCalculatorConfig.saveData", ex, "")
        End Try
    End Sub

    Private Sub xAutoConvert_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xAutoConvert.CheckedChanged
        If Me.mLoaded Then
            ' Sets the temporary flag at once, before saveData commits fAutoConversion.
            _Tank.mConfig.mTempAutoConversion = xAutoConvert.Checked
            Me.checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private _densityChanged As Boolean = False
    Private Sub xRef_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xRefDensity.ValueChanged
        If Me.mLoaded Then
            _densityChanged = True
            Me.checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Marks a change on every key release, because typed text may not yet have been committed to
    ''' Value.
    ''' </summary>
    Private Sub xRef_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xRefDensity.KeyUp
        If Me.mLoaded Then
            _densityChanged = True
            Me.checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub UCOilCalculatorConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = False Then
            loadData()
        End If
    End Sub

    Private _useManualObs As Boolean = False
    Private _obsDensity As Double
    Private _obsTem As Double
    Private Sub xCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCalc.Click
        ' A calculator exists only after setProduct has run with a tank already found.
        If _productCalculator Is Nothing Then
            MsgBox("您没有选择当前罐中产品名称，请选择产品后再计算", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        Dim tFrm As New FrmOilDensityCalculator
        tFrm.setTank(_TankGID)

        tFrm.setProduct(_productClass, _productRow)
        If tFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            _obsDensity = tFrm.mObsDensity
            _obsTem = tFrm.mObsTem
            ' Setting Value fires ValueChanged, which marks the density as edited once the control
            ' is loaded, so the next saveData stores this density and VCF.
            Me.xRefDensity.Value = tFrm.mRefDensity
            Me.xVCF.Text = tFrm.mVCf
            _useManualObs = True
        End If
    End Sub
End Class
