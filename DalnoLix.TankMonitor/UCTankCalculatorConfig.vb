''' <summary>
''' A user control that edits one tank's calculation settings: the product, the mixed-density
''' switch, and four product-class sub-panels (xOil, xLPG, xChemical, xPitch). Setting mTankGID
''' looks up the tank in the tank farm and passes the same GID to every sub-panel. loadData selects
''' the stored product under the base-tank reader lock, which in turn picks the visible sub-panel,
''' then loads all four sub-panels. saveData writes the product back to the base record and to the
''' live tank under separate writer locks, then saves only the visible sub-panel. The changed event
''' is forwarded to the host, mostly only after mLoaded is True.
''' </summary>
Public Class UCTankCalculatorConfig


    Private _TankGID As System.Guid
    Public Property mTankGID As System.Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As System.Guid)
            _TankGID = value
            ' An empty GID is only stored: no lookup runs and the sub-panels are not updated. The
            ' designer also skips the lookup, because the tank farm is not available there.
            If Not Me.DesignMode AndAlso _TankGID <> System.Guid.Empty Then
                searchTank()
                Me.xOil.mTankGID = value
                Me.xLPG.mTankGID = value
                Me.xChemical.mTankGID = value
                Me.xPitch.mTankGID = value
                Me.checkControl(Me, False)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The tank is cached once by searchTank, while the mTank property looks it up again on each
    ''' read.
    ''' </summary>
    Private WithEvents _Tank As TankBase
    Public Event changed As EventHandler

    Private Sub searchTank()

        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(_TankGID) Then
            _Tank = MyHub.mModuleMain.mTankFarm.mTankList(_TankGID)
        End If
    End Sub
    ''' <summary>
    ''' The flow panel is turned off when the tank's protocol reports that calculation is done by
    ''' CIU. Nothing here turns it back on. The mix-density button follows the checkbox on every
    ''' call.
    ''' </summary>
    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

        If _Tank IsNot Nothing AndAlso _Tank.mContextProtocol IsNot Nothing AndAlso _Tank.mContextProtocol.mCommConfig.mExtendProperty.mCalcByCIU Then
            Me.xPanelFlow.Enabled = False
        End If
        Me.xMixConfig.Enabled = Me.xEnableMixDensity.Checked

    End Sub

    ''' <summary>
    ''' Only the first visible sub-panel is checked, in the order Chemical, LPG, Oil, Pitch. Each is
    ''' called with True, so a failure arrives as an exception; pThrowException decides whether it
    ''' is rethrown or becomes False. With no sub-panel visible, the result is True.
    ''' </summary>
    Function checkReady(ByVal pThrowException As Boolean) As Boolean
        Try
            If Me.xChemical.Visible Then
                Me.xChemical.checkReady(True)
            ElseIf Me.xLPG.Visible Then
                Me.xLPG.checkReady(True)
            ElseIf Me.xOil.Visible Then
                Me.xOil.checkReady(True)
            ElseIf Me.xPitch.Visible Then
                Me.xPitch.checkReady(True)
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

    Private ReadOnly Property mTank() As DalnoLix.TankMonitor.TankBase
        Get
            If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(Me.mTankGID) Then
                Return MyHub.mModuleMain.mTankFarm.mTankList(Me.mTankGID)
            End If
            Return Nothing
        End Get
    End Property


    Sub loadData()
        Dim xTank As TankBase = Nothing
        Dim xLGoods As LBase_Tank
        ' The product list has to be filled before the FindStringExact lookup below. Only goods
        ' with Valid status are listed.
        LoadProxy.mOne.LoadGoods(DalnoLix.Contracts.Base.StatusEnum.Valid, Me.xComboBoxProduct)

        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
            xTank = MyHub.mModuleMain.mTankFarm.mTankList(mTankGID)
        End If

        Try
            ' The lock waits up to 1000 ms. A timeout throws, and the outer Catch logs it.
            MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireReaderLock(1000)
            Try
                xLGoods = MyHub.mModuleMain.mTankFarm.mBase_Tank.FirstOrDefault(Function(p) p.fGID = mTankGID)

                If xLGoods Is Nothing Then
                    MsgBox("当前罐的数据已不存在,无法导入参数。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                    Exit Sub
                End If

                ' mLoaded is cleared before the product is selected. The SelectedIndexChanged
                ' handler still sets up the sub-panels but does not raise changed while this is
                ' False.
                Me.mLoaded = False

                With xLGoods
                    ' A stored product name that is not in the list gives -1, which clears the
                    ' selection and leaves the sub-panel visibility as it was.
                    Me.xComboBoxProduct.SelectedIndex = xComboBoxProduct.FindStringExact(.fProductName)
                End With

                If xTank IsNot Nothing Then
                    Me.xEnableMixDensity.Checked = xTank.mExtendProperty.mEnableMixDensity
                End If

            Finally
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseReaderLock()
            End Try
            ' The sub-panels load after the reader lock is released, so their own data access does
            ' not run inside it.
            Me.xChemical.loadData()
            Me.xLPG.loadData()
            Me.xOil.loadData()
            Me.xPitch.loadData()

            Me.mLoaded = True

            ' A second pass is needed because the selection above ran checkControl while the
            ' tank-dependent state was not yet complete.
            Me.checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mMutexBaseTank")
        End Try
    End Sub

    Private _Loaded As Boolean = False
    Property mLoaded As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Sub saveData(ByVal pSaveToStorage As Boolean)
        Dim xLGoods As LBase_Tank
        Dim xTank As TankBase


        Try
            MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireWriterLock(1000)
            Try
                ' The write lock is held only while the base record's product name is updated. If
                ' there is no record, Exit Sub still passes through Finally, so the lock is
                ' released.
                xLGoods = MyHub.mModuleMain.mTankFarm.mBase_Tank.FirstOrDefault(Function(p) p.fGID = mTankGID)

                If xLGoods Is Nothing Then
                    Exit Sub
                End If

                With xLGoods
                    If Me.xComboBoxProduct.SelectedIndex >= 0 Then
                        .fProductName = Me.xComboBoxProduct.SelectedItem.ToString
                    End If
                End With
            Finally
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseWriterLock()
            End Try

            ' The live tank object uses its own lock, taken only after the base-tank lock is
            ' released, so the two locks are never held at the same time.
            MyHub.mModuleMain.mTankFarm.mRWLockDataTank.AcquireWriterLock(1000)
            Try
                xTank = Nothing

                If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
                    xTank = MyHub.mModuleMain.mTankFarm.mTankList(mTankGID)

                    ' With no product selected, neither the product name nor the mix-density flag
                    ' is written to the live tank.
                    If xTank IsNot Nothing AndAlso Me.xComboBoxProduct.SelectedIndex >= 0 Then
                        xTank.mData.ProductName = Me.xComboBoxProduct.SelectedItem.ToString
                        xTank.mExtendProperty.mEnableMixDensity = Me.xEnableMixDensity.Checked
                    End If

                End If
            Finally
                MyHub.mModuleMain.mTankFarm.mRWLockDataTank.ReleaseWriterLock()
            End Try

            ' Only the visible sub-panel is saved; hidden panels keep their settings unsaved.
            If Me.xChemical.Visible Then
                Me.xChemical.saveData(False)
            ElseIf Me.xLPG.Visible Then
                Me.xLPG.saveData(False)
            ElseIf Me.xOil.Visible Then
                Me.xOil.saveData(False)
            ElseIf Me.xPitch.Visible Then
                Me.xPitch.saveData(False)
            End If


            Me.checkControl(Me, False)


        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("UCTankCalculatorConfig.saveData", ex, "")
        End Try

    End Sub

    Private Sub DlgTankConfigDensity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = False Then
            Me.loadData()
            Me.checkControl(sender, False)
        End If
    End Sub

    Private Sub xComboBoxProduct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxProduct.SelectedIndexChanged
        If Me.DesignMode = False Then


            checkProduct()

            Me.checkControl(sender, True)

            If Me.mLoaded Then
                RaiseEvent changed(sender, e)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Every sub-panel receives the product row, visible or not. If no row matches the name,
    ''' visibility is left unchanged.
    ''' </summary>
    Private Sub checkProduct()
        If xComboBoxProduct.SelectedIndex < 0 Then Exit Sub

        Dim strName As String = Convert.ToString(xComboBoxProduct.SelectedItem)
        Dim loadProxy As New CalculatorLoadProxy()
        Dim xRow As DSArcGoodsInfos.ArcGoodsInfosRow = loadProxy.getProductRowByProductName(strName)
        If xRow IsNot Nothing Then
            Dim pClass As DalnoLix.ShareModule.EnumProductClass = xRow.GoodsType
            Me.xOil.setProduct(pClass, xRow)
            Me.xLPG.setProduct(pClass, xRow)
            Me.xChemical.setProduct(pClass, xRow)
            Me.xPitch.setProduct(pClass, xRow)
            showControlByClass(pClass)
        End If
    End Sub

    Private Sub showControlByClass(ByVal pClass As DalnoLix.ShareModule.EnumProductClass)

        ' The class groups do not overlap, so at most one sub-panel is visible. Example: LPG shows
        ' only xLPG; a class in no group hides all four.
        Me.xChemical.Visible = pClass = DalnoLix.ShareModule.EnumProductClass.CF22 OrElse pClass = DalnoLix.ShareModule.EnumProductClass.value
        Me.xLPG.Visible = pClass = DalnoLix.ShareModule.EnumProductClass.LPG
        Me.xOil.Visible = pClass = DalnoLix.ShareModule.EnumProductClass.CrudeOil OrElse pClass = DalnoLix.ShareModule.EnumProductClass.FlpOil OrElse pClass = DalnoLix.ShareModule.EnumProductClass.lightoil

        Me.xPitch.Visible = pClass = DalnoLix.ShareModule.EnumProductClass.AsphaltOil
        ' Panel1 appears only together with the oil sub-panel.
        Me.Panel1.Visible = Me.xOil.Visible
    End Sub
    ''' <summary>
    ''' One handler serves the changed events of all four sub-panels. Events raised while loadData
    ''' is still running are dropped by the mLoaded check.
    ''' </summary>
    Private Sub xChemical_changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xChemical.changed, xLPG.changed, xOil.changed, xPitch.changed
        If Me.mLoaded Then
            Me.checkControl(sender, True)

            RaiseEvent changed(sender, e)
        End If

    End Sub

    Private Sub xTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.mLoaded Then
            Me.checkControl(sender, True)

            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xTC_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.mLoaded Then
            Me.checkControl(sender, True)

            RaiseEvent changed(sender, e)
        End If
    End Sub


    Private Sub xHaveWater_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.DesignMode = False Then

            Me.checkControl(sender, True)

            If Me.mLoaded Then
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub xEnableMixDensity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xEnableMixDensity.CheckedChanged
        If Me.DesignMode = False Then

            Me.checkControl(sender, True)

            If Me.mLoaded Then
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub xMixConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMixConfig.Click
        Dim xTank As TankBase = Me.mTank
        If xTank Is Nothing Then Exit Sub
        Dim xDlg As New FMMixDensityConfig

        ' The dialog is given the tank's extended-property object. On OK, changed is raised even
        ' before mLoaded is set.
        xDlg.mTankExtendProperty = xTank.mExtendProperty

        If xDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
        xDlg.Dispose()
    End Sub
End Class
