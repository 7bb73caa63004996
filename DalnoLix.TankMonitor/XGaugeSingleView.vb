' Fills one gauge's read-only display controls from a TM_Gauge_Config row, which setRow copies in
' a single pass. It resolves the tank name through the module's config proxy and shows the linked
' communication config's name. The remaining members give the view a change event, a loaded flag
' and check, load and save entry points.
Imports DalnoLix.Entity
Public Class XGaugeSingleView


    Private _Loaded As Boolean = False

    Public Sub setRow(pRow As TM_Gauge_Config)
        With pRow
            Me.xAddress.Text = .fMeterAddress
            ' The lookup returns a result wrapper, and xTank is only written on success, so a
            ' failed lookup leaves whatever text it held before.
            Dim mTankName = MyHub.mModuleMain.mConfigDataProxy.getTankNameByGID(.fTankGID)
            If mTankName.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                Me.xTank.Text = mTankName.mValue
            End If

            ' Either an empty communication GID or a missing config object counts as not
            ' connected.
            If .fCommGID = Guid.Empty OrElse .mCommunicationConfig Is Nothing Then
                Me.xCOMM.Text = "未连接"
            Else
                Me.xCOMM.Text = .mCommunicationConfig.fName
            End If
            Me.xStatus.Text = DalnoLix.Entity.EnumProvider.getStateText(.fState)
            Me.xType.Text = TMEnumProvider.getGaugeClassText(.fGaugeType)

            ' The address-as-device checkbox only applies to TCP links; an unset nullable value
            ' shows unchecked.
            If .mCommunicationConfig IsNot Nothing AndAlso .mCommunicationConfig.fProtocolType = DalnoLix.Entity.EnumProtocolType.TCP Then
                Me.xAsDeviceAddress.Visible = True
                Me.xAsDeviceAddress.Checked = .mInnerExtend.gaugeAddressAsDeviceAddress.GetValueOrDefault(False)
            Else
                '仪表不使用独立的Ip地址
                Me.xAsDeviceAddress.Visible = False
            End If
            Me.xHide.Checked = .mInnerExtend.mHide.GetValueOrDefault(False)
            Me.xGaugeName.Text = .fGaugeName
            Me.xRemark.Text = .fRemark

            Me.xDuty.Text = DalnoLix.Entity.EnumProvider.getValueDescription(.fGaugeDuty)
        End With
    End Sub

    Public Event changed As EventHandler

    Public Sub checkControl(sender As Object, pIsChange As Boolean)

    End Sub

    Public Sub loadData()

    End Sub

    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean
        Try
            ' Nothing in the Try can fail, so this always reports ready and the catch branch is
            ' never reached.
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            End If
            Return False
        End Try
    End Function

    Public Property mLoaded As Boolean
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean)

    End Sub

    Private Sub XGaugeSingleView_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then

        End If
    End Sub
End Class
