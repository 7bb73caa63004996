' Edits a communication configuration: it copies flags and a remark from mCommunication into check
' boxes and a text box, enables each option according to media type and protocol type, and writes
' the values back on save. mCommunication must be assigned before loadData, checkReady or
' protocolTypeChanged is called. The _loaded flag stays false while loadData fills the controls,
' so the changed event is raised only for edits made after loading.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor
Public Class UCPortBaseConfig



    Public mModule As ExtendModuleEnum = MyHub.mModuleMain.getExtendKey()

    Public mCommunication As DalnoLix.Entity.Config_Communication
    Public Event changed As EventHandler

    ''' <summary>
    ''' Only the hide-gauge option follows the stored protocol type here; the other options follow
    ''' pProtocolType.
    ''' </summary>
    Public Sub protocolTypeChanged(pProtocolType As DalnoLix.Entity.EnumProtocolType)
        checkControlByProtocolType(pProtocolType)
    End Sub

    ''' <summary>
    ''' Refreshes the enabled states from the stored protocol type and then always reports success.
    ''' </summary>
    Public Function checkReady() As HandleResult(Of String)
        checkControlByProtocolType(mCommunication.fProtocolType)
        Return New HandleResult(Of String)(EMHandleResult.handleOK)
    End Function

    Private _loaded As Boolean = False
    Public Sub loadData()
        _loaded = False
        Me.xCalcByCIU.Checked = mCommunication.mCalcByCIU
        xSkipBX.Checked = mCommunication.mSkipBX
        Me.xSlaveMode.Checked = mCommunication.mSlaveMode
        Me.xPause.Checked = mCommunication.fPause

        ' The rollback flag is kept as a text value that defaults to the text of False.
        ' Convert.ToBoolean throws on any text other than true or false.
        Dim pOuterFilterRollbackStr = mCommunication.getOuterValue("mFilterRollbackCommand", Boolean.FalseString)
        Me.xFilterRollback.Checked = Convert.ToBoolean(pOuterFilterRollbackStr)

        Me.xRemark.Text = mCommunication.mRemark
        checkControlByProtocolType(mCommunication.fProtocolType)
        ' Enabling runs first, so the stored hide-gauge value is shown only when the stored
        ' protocol is OldParker. Otherwise the box keeps its previous state.
        If Me.xHideGauge.Enabled Then
            Me.xHideGauge.Checked = mCommunication.mHideGauge
        End If
        _loaded = True
    End Sub

    Private Sub checkControlByProtocolType(pProtocolType As DalnoLix.Entity.EnumProtocolType)
        ' Rollback filtering starts disabled and is re-enabled only for CIUBUS over Connection or
        ' SerialPort media.
        Me.xFilterRollback.Enabled = False
        If mCommunication.fMediaType = DalnoLix.Entity.EMMediaType.Connection OrElse
            mCommunication.fMediaType = DalnoLix.Entity.EMMediaType.SerialPort Then
            ' Example: SerialPort with USC5_USC6 enables CIU calculation and disables skip and
            ' slave mode. Any other media disables all three.
            If pProtocolType = DalnoLix.Entity.EnumProtocolType.CIUBUS OrElse
            pProtocolType = DalnoLix.Entity.EnumProtocolType.USC5_USC6 Then
                xCalcByCIU.Enabled = True
                xSkipBX.Enabled = False
                If pProtocolType = DalnoLix.Entity.EnumProtocolType.CIUBUS Then
                    Me.xSlaveMode.Enabled = True
                    Me.xFilterRollback.Enabled = True
                Else
                    Me.xSlaveMode.Enabled = False
                End If
            Else
                xCalcByCIU.Enabled = False
                xSkipBX.Enabled = True
                Me.xSlaveMode.Enabled = False
            End If
        Else
            Me.xCalcByCIU.Enabled = False
            Me.xSkipBX.Enabled = False
            Me.xSlaveMode.Enabled = False
        End If
        If mCommunication.fProtocolType = DalnoLix.Entity.EnumProtocolType.OldParker Then
            Me.xHideGauge.Enabled = True
        Else
            Me.xHideGauge.Enabled = False
        End If
        ' Runs last so that this check can still disable and uncheck the two boxes after the
        ' protocol rules enabled them.
        MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(Me.xCalcByCIU)
        MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(Me.xSlaveMode)
    End Sub

    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean)
        With Me.mCommunication
            ' Written only when enabled, so other protocols keep their stored hide-gauge value.
            If Me.xHideGauge.Enabled Then
                .mHideGauge = Me.xHideGauge.Checked
            End If
            Me.mCommunication.fPause = Me.xPause.Checked
            Me.mCommunication.mCalcByCIU = Me.xCalcByCIU.Checked
            mCommunication.mSkipBX = xSkipBX.Checked
            Me.mCommunication.mSlaveMode = Me.xSlaveMode.Checked
            Me.mCommunication.mRemark = Me.xRemark.Text.Trim()
            ' Saved as True or False text, which loadData converts back.
            mCommunication.setOuterValue("mFilterRollbackCommand", Convert.ToString(Me.xFilterRollback.Checked))

        End With
        mCommunication.autoChangeRowState()
    End Sub

    Private Sub x_CheckedChanged(sender As Object, e As EventArgs)
        If _loaded Then
            RaiseEvent changed(sender, e)
        End If
    End Sub


    Private Sub xRemark_TextChanged(sender As Object, e As EventArgs) Handles xRemark.TextChanged
        If _loaded Then
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Handles all six check boxes. Changes made while loadData fills them are not reported.
    ''' </summary>
    Private Sub CheckBoxItem_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xCalcByCIU.CheckedChanged, xHideGauge.CheckedChanged, xPause.CheckedChanged, xSkipBX.CheckedChanged, xSlaveMode.CheckedChanged, xFilterRollback.CheckedChanged
        If _loaded Then
            RaiseEvent changed(sender, e)
        End If
    End Sub
End Class
